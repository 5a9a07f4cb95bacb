<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTriggerEventLog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerEventLog))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmdReset = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbLogName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbEventType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbData = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbSourceName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbUserName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkApplication = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSecurity = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSystem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTypeInformation = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTypeWarning = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTypeError = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTypeAuditSuccess = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTypeAuditFailure = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSourceName = New System.Windows.Forms.PictureBox()
        Me.txtSourceName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.cmbLogName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEventType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSourceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUserName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picSourceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(507, 443)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(13, 223)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmdReset)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbLogName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbEventType)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbData)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbSourceName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbUserName)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(483, 176)
        Me.KryptonGroupBox2.TabIndex = 209
        Me.KryptonGroupBox2.Values.Heading = "Save Entry Information"
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(408, 113)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(61, 25)
        Me.cmdReset.TabIndex = 15
        Me.cmdReset.Values.Text = "reset"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(48, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel5.TabIndex = 199
        Me.KryptonLabel5.Values.Text = "Log Name :"
        '
        'cmbLogName
        '
        Me.cmbLogName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogName.DropDownWidth = 299
        Me.cmbLogName.Location = New System.Drawing.Point(124, 9)
        Me.cmbLogName.Name = "cmbLogName"
        Me.cmbLogName.Size = New System.Drawing.Size(259, 21)
        Me.cmbLogName.TabIndex = 10
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(57, 118)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel9.TabIndex = 207
        Me.KryptonLabel9.Values.Text = "Message :"
        '
        'cmbEventType
        '
        Me.cmbEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEventType.DropDownWidth = 299
        Me.cmbEventType.Location = New System.Drawing.Point(124, 36)
        Me.cmbEventType.Name = "cmbEventType"
        Me.cmbEventType.Size = New System.Drawing.Size(259, 21)
        Me.cmbEventType.TabIndex = 11
        '
        'cmbData
        '
        Me.cmbData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbData.DropDownWidth = 299
        Me.cmbData.Location = New System.Drawing.Point(124, 117)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(259, 21)
        Me.cmbData.TabIndex = 14
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(45, 37)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel6.TabIndex = 201
        Me.KryptonLabel6.Values.Text = "Event Type :"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(44, 91)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel8.TabIndex = 205
        Me.KryptonLabel8.Values.Text = "User Name :"
        '
        'cmbSourceName
        '
        Me.cmbSourceName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSourceName.DropDownWidth = 299
        Me.cmbSourceName.Location = New System.Drawing.Point(124, 63)
        Me.cmbSourceName.Name = "cmbSourceName"
        Me.cmbSourceName.Size = New System.Drawing.Size(259, 21)
        Me.cmbSourceName.TabIndex = 12
        '
        'cmbUserName
        '
        Me.cmbUserName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUserName.DropDownWidth = 299
        Me.cmbUserName.Location = New System.Drawing.Point(124, 90)
        Me.cmbUserName.Name = "cmbUserName"
        Me.cmbUserName.Size = New System.Drawing.Size(259, 21)
        Me.cmbUserName.TabIndex = 13
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(31, 64)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel7.TabIndex = 203
        Me.KryptonLabel7.Values.Text = "Source Name :"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(13, 3)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkApplication)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkSecurity)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkSystem)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkTypeInformation)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkTypeWarning)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkTypeError)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkTypeAuditSuccess)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.chkTypeAuditFailure)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picSourceName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtSourceName)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(483, 214)
        Me.KryptonGroupBox1.TabIndex = 208
        Me.KryptonGroupBox1.Values.Heading = "Trigger Condition"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.AlternateShortText
        Me.KryptonLabel4.Location = New System.Drawing.Point(408, 126)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(61, 22)
        Me.KryptonLabel4.TabIndex = 198
        Me.KryptonLabel4.Values.Text = "(optional)"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(12, 5)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(72, 26)
        Me.KryptonLabel1.TabIndex = 187
        Me.KryptonLabel1.Values.Text = "Log Name"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel3.Location = New System.Drawing.Point(12, 70)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(76, 26)
        Me.KryptonLabel3.TabIndex = 185
        Me.KryptonLabel3.Values.Text = "Event Type"
        '
        'chkApplication
        '
        Me.chkApplication.Location = New System.Drawing.Point(42, 37)
        Me.chkApplication.Name = "chkApplication"
        Me.chkApplication.Size = New System.Drawing.Size(85, 20)
        Me.chkApplication.TabIndex = 1
        Me.chkApplication.Values.Text = "Application"
        '
        'chkSecurity
        '
        Me.chkSecurity.Location = New System.Drawing.Point(133, 37)
        Me.chkSecurity.Name = "chkSecurity"
        Me.chkSecurity.Size = New System.Drawing.Size(67, 20)
        Me.chkSecurity.TabIndex = 2
        Me.chkSecurity.Values.Text = "Security"
        '
        'chkSystem
        '
        Me.chkSystem.Location = New System.Drawing.Point(206, 37)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(63, 20)
        Me.chkSystem.TabIndex = 3
        Me.chkSystem.Values.Text = "System"
        '
        'chkTypeInformation
        '
        Me.chkTypeInformation.Location = New System.Drawing.Point(42, 102)
        Me.chkTypeInformation.Name = "chkTypeInformation"
        Me.chkTypeInformation.Size = New System.Drawing.Size(88, 20)
        Me.chkTypeInformation.TabIndex = 4
        Me.chkTypeInformation.Values.Text = "Information"
        '
        'chkTypeWarning
        '
        Me.chkTypeWarning.Location = New System.Drawing.Point(42, 128)
        Me.chkTypeWarning.Name = "chkTypeWarning"
        Me.chkTypeWarning.Size = New System.Drawing.Size(70, 20)
        Me.chkTypeWarning.TabIndex = 5
        Me.chkTypeWarning.Values.Text = "Warning"
        '
        'chkTypeError
        '
        Me.chkTypeError.Location = New System.Drawing.Point(42, 154)
        Me.chkTypeError.Name = "chkTypeError"
        Me.chkTypeError.Size = New System.Drawing.Size(50, 20)
        Me.chkTypeError.TabIndex = 6
        Me.chkTypeError.Values.Text = "Error"
        '
        'chkTypeAuditSuccess
        '
        Me.chkTypeAuditSuccess.Location = New System.Drawing.Point(136, 102)
        Me.chkTypeAuditSuccess.Name = "chkTypeAuditSuccess"
        Me.chkTypeAuditSuccess.Size = New System.Drawing.Size(98, 20)
        Me.chkTypeAuditSuccess.TabIndex = 7
        Me.chkTypeAuditSuccess.Values.Text = "Audit Success"
        '
        'chkTypeAuditFailure
        '
        Me.chkTypeAuditFailure.Location = New System.Drawing.Point(136, 128)
        Me.chkTypeAuditFailure.Name = "chkTypeAuditFailure"
        Me.chkTypeAuditFailure.Size = New System.Drawing.Size(92, 20)
        Me.chkTypeAuditFailure.TabIndex = 8
        Me.chkTypeAuditFailure.Values.Text = "Audit Failure"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel2.Location = New System.Drawing.Point(262, 70)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(90, 26)
        Me.KryptonLabel2.TabIndex = 195
        Me.KryptonLabel2.Values.Text = "Source Name"
        '
        'picSourceName
        '
        Me.picSourceName.BackColor = System.Drawing.Color.Transparent
        Me.picSourceName.Image = My.Resources.Resources.pin_green
        Me.picSourceName.Location = New System.Drawing.Point(281, 104)
        Me.picSourceName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSourceName.Name = "picSourceName"
        Me.picSourceName.Size = New System.Drawing.Size(16, 16)
        Me.picSourceName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSourceName.TabIndex = 197
        Me.picSourceName.TabStop = False
        '
        'txtSourceName
        '
        Me.txtSourceName.Location = New System.Drawing.Point(303, 102)
        Me.txtSourceName.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.txtSourceName.Name = "txtSourceName"
        Me.txtSourceName.Size = New System.Drawing.Size(166, 20)
        Me.txtSourceName.TabIndex = 9
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(5, 408)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 125
        Me.picIcon.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(65, 393)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 126
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(43, 415)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(308, 25)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(357, 415)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(147, 25)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'frmTriggerEventLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerEventLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EventLog Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.cmbLogName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEventType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSourceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUserName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picSourceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourceName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSourceName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkTypeAuditFailure As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTypeAuditSuccess As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTypeError As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTypeWarning As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTypeInformation As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSystem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSecurity As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkApplication As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbSourceName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbEventType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbLogName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbData As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbUserName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdReset As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
