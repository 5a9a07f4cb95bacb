<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandReadIPTC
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdLoadFromFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.chkReadAll = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbIPTCtag = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIPTCtag = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseImagefile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtImagefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picImagefile = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIPTCtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIPTCtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPanel.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel.Controls.Add(Me.cmdLoadFromFile)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.chkReadAll)
        Me.KryptonPanel.Controls.Add(Me.cmbVarName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmbIPTCtag)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picIPTCtag)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseImagefile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtImagefile)
        Me.KryptonPanel.Controls.Add(Me.picImagefile)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 224)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(435, 141)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 182
        Me.ToolTip1.SetToolTip(Me.cmdReloadVariables, "refresh variables")
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(330, 84)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.KryptonButton1, "Load IPTC Tag List")
        Me.KryptonButton1.Values.Image = My.Resources.Resources.refresh
        Me.KryptonButton1.Values.Text = ""
        '
        'cmdLoadFromFile
        '
        Me.cmdLoadFromFile.AutoSize = True
        Me.cmdLoadFromFile.Location = New System.Drawing.Point(361, 84)
        Me.cmdLoadFromFile.Name = "cmdLoadFromFile"
        Me.cmdLoadFromFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdLoadFromFile.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdLoadFromFile, "Import Tags From File")
        Me.cmdLoadFromFile.Values.Image = My.Resources.Resources.document_down
        Me.cmdLoadFromFile.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ReadIPTC
        Me.PictureBox1.Location = New System.Drawing.Point(48, 180)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 180
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ReadIPTC
        Me.picIcon.Location = New System.Drawing.Point(12, 180)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 179
        Me.picIcon.TabStop = False
        '
        'chkReadAll
        '
        Me.chkReadAll.Location = New System.Drawing.Point(392, 88)
        Me.chkReadAll.Name = "chkReadAll"
        Me.chkReadAll.Size = New System.Drawing.Size(68, 20)
        Me.chkReadAll.TabIndex = 5
        Me.chkReadAll.Values.Text = "Read All"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(36, 143)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(393, 21)
        Me.cmbVarName.TabIndex = 6
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(34, 121)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel3.TabIndex = 178
        Me.KryptonLabel3.Values.Text = "Save to Variable :"
        '
        'cmbIPTCtag
        '
        Me.cmbIPTCtag.DropDownWidth = 197
        Me.cmbIPTCtag.Location = New System.Drawing.Point(36, 87)
        Me.cmbIPTCtag.Name = "cmbIPTCtag"
        Me.cmbIPTCtag.Size = New System.Drawing.Size(288, 21)
        Me.cmbIPTCtag.Sorted = True
        Me.cmbIPTCtag.TabIndex = 2
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 66)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel2.TabIndex = 177
        Me.KryptonLabel2.Values.Text = "Tag name :"
        '
        'picIPTCtag
        '
        Me.picIPTCtag.BackColor = System.Drawing.Color.Transparent
        Me.picIPTCtag.Image = My.Resources.Resources.pin_blue
        Me.picIPTCtag.Location = New System.Drawing.Point(14, 90)
        Me.picIPTCtag.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIPTCtag.Name = "picIPTCtag"
        Me.picIPTCtag.Size = New System.Drawing.Size(16, 16)
        Me.picIPTCtag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIPTCtag.TabIndex = 176
        Me.picIPTCtag.TabStop = False
        '
        'cmdBrowseImagefile
        '
        Me.cmdBrowseImagefile.AutoSize = True
        Me.cmdBrowseImagefile.Location = New System.Drawing.Point(435, 31)
        Me.cmdBrowseImagefile.Name = "cmdBrowseImagefile"
        Me.cmdBrowseImagefile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseImagefile.TabIndex = 1
        Me.cmdBrowseImagefile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseImagefile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 13)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel1.TabIndex = 175
        Me.KryptonLabel1.Values.Text = "Imagefile :"
        '
        'txtImagefile
        '
        Me.txtImagefile.Location = New System.Drawing.Point(36, 35)
        Me.txtImagefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtImagefile.Name = "txtImagefile"
        Me.txtImagefile.Size = New System.Drawing.Size(393, 20)
        Me.txtImagefile.TabIndex = 0
        '
        'picImagefile
        '
        Me.picImagefile.BackColor = System.Drawing.Color.Transparent
        Me.picImagefile.Image = My.Resources.Resources.pin_blue
        Me.picImagefile.Location = New System.Drawing.Point(14, 37)
        Me.picImagefile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picImagefile.Name = "picImagefile"
        Me.picImagefile.Size = New System.Drawing.Size(16, 16)
        Me.picImagefile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picImagefile.TabIndex = 174
        Me.picImagefile.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 187)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 187)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(293, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandReadIPTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandReadIPTC"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReadIPTC Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIPTCtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIPTCtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkReadAll As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbIPTCtag As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picIPTCtag As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseImagefile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtImagefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picImagefile As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLoadFromFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
