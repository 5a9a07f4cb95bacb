<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandReadRSS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandReadRSS))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optATOM = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkSave2File = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picRSSoutput = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelCustom = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtIDtag = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIDtag = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkStripNamespace = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picRootPath = New System.Windows.Forms.PictureBox()
        Me.txtRSSoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optCustom = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optStandard = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtFeedAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIconLarge = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picFeedAddress = New System.Windows.Forms.PictureBox()
        Me.panelHandle = New System.Windows.Forms.Panel()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkSave2Handle = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picRSSoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelCustom.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCustom.Panel.SuspendLayout()
        Me.panelCustom.SuspendLayout()
        CType(Me.picIDtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeedAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelHandle.SuspendLayout()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.optATOM)
        Me.KryptonPanel.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel.Controls.Add(Me.chkSave2File)
        Me.KryptonPanel.Controls.Add(Me.picRSSoutput)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseFile)
        Me.KryptonPanel.Controls.Add(Me.panelCustom)
        Me.KryptonPanel.Controls.Add(Me.txtRSSoutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.optCustom)
        Me.KryptonPanel.Controls.Add(Me.optStandard)
        Me.KryptonPanel.Controls.Add(Me.txtFeedAddress)
        Me.KryptonPanel.Controls.Add(Me.picIconLarge)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picFeedAddress)
        Me.KryptonPanel.Controls.Add(Me.panelHandle)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(457, 387)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(38, 60)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(72, 26)
        Me.KryptonLabel4.TabIndex = 175
        Me.KryptonLabel4.Values.Text = "Feed Type"
        '
        'optATOM
        '
        Me.optATOM.Location = New System.Drawing.Point(116, 92)
        Me.optATOM.Name = "optATOM"
        Me.optATOM.Size = New System.Drawing.Size(53, 20)
        Me.optATOM.TabIndex = 3
        Me.optATOM.Values.Text = "Atom"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(420, 60)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.KryptonButton1, "Export list to XML")
        Me.KryptonButton1.Values.Image = CType(resources.GetObject("KryptonButton1.Values.Image"), System.Drawing.Image)
        Me.KryptonButton1.Values.Text = ""
        '
        'chkSave2File
        '
        Me.chkSave2File.Location = New System.Drawing.Point(38, 316)
        Me.chkSave2File.Name = "chkSave2File"
        Me.chkSave2File.Size = New System.Drawing.Size(89, 20)
        Me.chkSave2File.TabIndex = 10
        Me.chkSave2File.Values.Text = "Save to file :"
        '
        'picRSSoutput
        '
        Me.picRSSoutput.BackColor = System.Drawing.Color.Transparent
        Me.picRSSoutput.Enabled = False
        Me.picRSSoutput.Image = My.Resources.Resources.pin_blue
        Me.picRSSoutput.Location = New System.Drawing.Point(151, 318)
        Me.picRSSoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRSSoutput.Name = "picRSSoutput"
        Me.picRSSoutput.Size = New System.Drawing.Size(16, 16)
        Me.picRSSoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRSSoutput.TabIndex = 169
        Me.picRSSoutput.TabStop = False
        '
        'cmdBrowseFile
        '
        Me.cmdBrowseFile.AutoSize = True
        Me.cmdBrowseFile.Enabled = False
        Me.cmdBrowseFile.Location = New System.Drawing.Point(403, 312)
        Me.cmdBrowseFile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseFile.Name = "cmdBrowseFile"
        Me.cmdBrowseFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseFile.TabIndex = 12
        Me.cmdBrowseFile.Values.Image = CType(resources.GetObject("cmdBrowseFile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseFile.Values.Text = ""
        '
        'panelCustom
        '
        Me.panelCustom.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.panelCustom.Enabled = False
        Me.panelCustom.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelCustom.Location = New System.Drawing.Point(38, 119)
        Me.panelCustom.Name = "panelCustom"
        '
        'panelCustom.Panel
        '
        Me.panelCustom.Panel.Controls.Add(Me.KryptonLabel3)
        Me.panelCustom.Panel.Controls.Add(Me.txtIDtag)
        Me.panelCustom.Panel.Controls.Add(Me.picIDtag)
        Me.panelCustom.Panel.Controls.Add(Me.KryptonLabel1)
        Me.panelCustom.Panel.Controls.Add(Me.chkStripNamespace)
        Me.panelCustom.Panel.Controls.Add(Me.txtRootPath)
        Me.panelCustom.Panel.Controls.Add(Me.picRootPath)
        Me.panelCustom.Size = New System.Drawing.Size(407, 153)
        Me.panelCustom.TabIndex = 173
        Me.panelCustom.Values.Heading = "Custom Configuration"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 51)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(50, 20)
        Me.KryptonLabel3.TabIndex = 142
        Me.KryptonLabel3.Values.Text = "ID tag :"
        '
        'txtIDtag
        '
        Me.txtIDtag.Location = New System.Drawing.Point(34, 73)
        Me.txtIDtag.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtIDtag.Name = "txtIDtag"
        Me.txtIDtag.Size = New System.Drawing.Size(354, 20)
        Me.txtIDtag.TabIndex = 6
        '
        'picIDtag
        '
        Me.picIDtag.BackColor = System.Drawing.Color.Transparent
        Me.picIDtag.Image = My.Resources.Resources.pin_blue
        Me.picIDtag.Location = New System.Drawing.Point(12, 75)
        Me.picIDtag.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIDtag.Name = "picIDtag"
        Me.picIDtag.Size = New System.Drawing.Size(16, 16)
        Me.picIDtag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIDtag.TabIndex = 141
        Me.picIDtag.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(30, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(101, 20)
        Me.KryptonLabel1.TabIndex = 139
        Me.KryptonLabel1.Values.Text = "Items root path :"
        '
        'chkStripNamespace
        '
        Me.chkStripNamespace.Location = New System.Drawing.Point(34, 99)
        Me.chkStripNamespace.Name = "chkStripNamespace"
        Me.chkStripNamespace.Size = New System.Drawing.Size(135, 20)
        Me.chkStripNamespace.TabIndex = 7
        Me.chkStripNamespace.Values.Text = "Remove Namespace"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(34, 25)
        Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(354, 20)
        Me.txtRootPath.TabIndex = 5
        '
        'picRootPath
        '
        Me.picRootPath.BackColor = System.Drawing.Color.Transparent
        Me.picRootPath.Image = My.Resources.Resources.pin_blue
        Me.picRootPath.Location = New System.Drawing.Point(12, 27)
        Me.picRootPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRootPath.Name = "picRootPath"
        Me.picRootPath.Size = New System.Drawing.Size(16, 16)
        Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRootPath.TabIndex = 138
        Me.picRootPath.TabStop = False
        '
        'txtRSSoutput
        '
        Me.txtRSSoutput.Enabled = False
        Me.txtRSSoutput.Location = New System.Drawing.Point(173, 316)
        Me.txtRSSoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRSSoutput.Name = "txtRSSoutput"
        Me.txtRSSoutput.Size = New System.Drawing.Size(224, 20)
        Me.txtRSSoutput.TabIndex = 11
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(34, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(88, 20)
        Me.KryptonLabel2.TabIndex = 136
        Me.KryptonLabel2.Values.Text = "Feed address :"
        '
        'optCustom
        '
        Me.optCustom.Location = New System.Drawing.Point(175, 92)
        Me.optCustom.Name = "optCustom"
        Me.optCustom.Size = New System.Drawing.Size(64, 20)
        Me.optCustom.TabIndex = 4
        Me.optCustom.Values.Text = "Custom"
        '
        'optStandard
        '
        Me.optStandard.Checked = True
        Me.optStandard.Location = New System.Drawing.Point(67, 92)
        Me.optStandard.Name = "optStandard"
        Me.optStandard.Size = New System.Drawing.Size(43, 20)
        Me.optStandard.TabIndex = 2
        Me.optStandard.Values.Text = "RSS"
        '
        'txtFeedAddress
        '
        Me.txtFeedAddress.Location = New System.Drawing.Point(38, 34)
        Me.txtFeedAddress.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFeedAddress.Name = "txtFeedAddress"
        Me.txtFeedAddress.Size = New System.Drawing.Size(407, 20)
        Me.txtFeedAddress.TabIndex = 0
        '
        'picIconLarge
        '
        Me.picIconLarge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconLarge.BackColor = System.Drawing.Color.Transparent
        Me.picIconLarge.Image = CType(resources.GetObject("picIconLarge.Image"), System.Drawing.Image)
        Me.picIconLarge.Location = New System.Drawing.Point(12, 343)
        Me.picIconLarge.Name = "picIconLarge"
        Me.picIconLarge.Size = New System.Drawing.Size(32, 32)
        Me.picIconLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconLarge.TabIndex = 132
        Me.picIconLarge.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 350)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(280, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(334, 350)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picFeedAddress
        '
        Me.picFeedAddress.BackColor = System.Drawing.Color.Transparent
        Me.picFeedAddress.Image = My.Resources.Resources.pin_blue
        Me.picFeedAddress.Location = New System.Drawing.Point(16, 36)
        Me.picFeedAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFeedAddress.Name = "picFeedAddress"
        Me.picFeedAddress.Size = New System.Drawing.Size(16, 16)
        Me.picFeedAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFeedAddress.TabIndex = 135
        Me.picFeedAddress.TabStop = False
        '
        'panelHandle
        '
        Me.panelHandle.BackColor = System.Drawing.Color.Transparent
        Me.panelHandle.Controls.Add(Me.cmbHandle)
        Me.panelHandle.Controls.Add(Me.chkSave2Handle)
        Me.panelHandle.Controls.Add(Me.picHandle)
        Me.panelHandle.Location = New System.Drawing.Point(4, 277)
        Me.panelHandle.Name = "panelHandle"
        Me.panelHandle.Size = New System.Drawing.Size(450, 30)
        Me.panelHandle.TabIndex = 174
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Enabled = False
        Me.cmbHandle.Location = New System.Drawing.Point(169, 5)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(255, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 9
        '
        'chkSave2Handle
        '
        Me.chkSave2Handle.Location = New System.Drawing.Point(34, 6)
        Me.chkSave2Handle.Name = "chkSave2Handle"
        Me.chkSave2Handle.Size = New System.Drawing.Size(110, 20)
        Me.chkSave2Handle.TabIndex = 8
        Me.chkSave2Handle.Values.Text = "Save to handle :"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Enabled = False
        Me.picHandle.Image = My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(147, 8)
        Me.picHandle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 165
        Me.picHandle.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandReadRSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(457, 387)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandReadRSS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReadRSS Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picRSSoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelCustom.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCustom.Panel.ResumeLayout(False)
        Me.panelCustom.Panel.PerformLayout()
        CType(Me.panelCustom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCustom.ResumeLayout(False)
        CType(Me.picIDtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeedAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHandle.ResumeLayout(False)
        Me.panelHandle.PerformLayout()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFeedAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFeedAddress As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIconLarge As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents txtRSSoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRSSoutput As System.Windows.Forms.PictureBox
    Friend WithEvents chkSave2File As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSave2Handle As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents panelCustom As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optCustom As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optStandard As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkStripNamespace As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtIDtag As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picIDtag As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents panelHandle As System.Windows.Forms.Panel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents optATOM As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
