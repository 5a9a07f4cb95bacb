<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandReadEXIF
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkReadAll = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbEXIFproperty = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picProperty = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseImagefile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtImagefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picImagefile = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEXIFproperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPanel.Controls.Add(Me.chkReadAll)
        Me.KryptonPanel.Controls.Add(Me.cmbVarName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmbEXIFproperty)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picProperty)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseImagefile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtImagefile)
        Me.KryptonPanel.Controls.Add(Me.picImagefile)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 219)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(435, 138)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 182
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'chkReadAll
        '
        Me.chkReadAll.Location = New System.Drawing.Point(361, 85)
        Me.chkReadAll.Name = "chkReadAll"
        Me.chkReadAll.Size = New System.Drawing.Size(68, 20)
        Me.chkReadAll.TabIndex = 4
        Me.chkReadAll.Values.Text = "Read All"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(36, 140)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(393, 21)
        Me.cmbVarName.TabIndex = 5
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(34, 118)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel3.TabIndex = 124
        Me.KryptonLabel3.Values.Text = "Save to Variable :"
        '
        'cmbEXIFproperty
        '
        Me.cmbEXIFproperty.DropDownWidth = 197
        Me.cmbEXIFproperty.Items.AddRange(New Object() {"Aperture", "Author", "Copyright", "DateTimeDigitized", "DateTimeLastModified", "DateTimeOriginal", "Description", "EquipmentMaker", "EquipmentModel", "ExposureMeteringMode", "ExposureProgram", "ExposureTime", "FlashMode", "FocalLength", "Height", "ISO", "LightSource", "Orientation", "ResolutionX", "ResolutionY", "Software", "SubjectDistance", "Title", "UserComment", "Width"})
        Me.cmbEXIFproperty.Location = New System.Drawing.Point(36, 84)
        Me.cmbEXIFproperty.Name = "cmbEXIFproperty"
        Me.cmbEXIFproperty.Size = New System.Drawing.Size(319, 21)
        Me.cmbEXIFproperty.Sorted = True
        Me.cmbEXIFproperty.TabIndex = 3
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 63)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel2.TabIndex = 123
        Me.KryptonLabel2.Values.Text = "EXIF Property :"
        '
        'picProperty
        '
        Me.picProperty.BackColor = System.Drawing.Color.Transparent
        Me.picProperty.Image = My.Resources.Resources.pin_blue
        Me.picProperty.Location = New System.Drawing.Point(14, 87)
        Me.picProperty.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProperty.Name = "picProperty"
        Me.picProperty.Size = New System.Drawing.Size(16, 16)
        Me.picProperty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProperty.TabIndex = 122
        Me.picProperty.TabStop = False
        '
        'cmdBrowseImagefile
        '
        Me.cmdBrowseImagefile.AutoSize = True
        Me.cmdBrowseImagefile.Location = New System.Drawing.Point(435, 28)
        Me.cmdBrowseImagefile.Name = "cmdBrowseImagefile"
        Me.cmdBrowseImagefile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseImagefile.TabIndex = 2
        Me.cmdBrowseImagefile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseImagefile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel1.TabIndex = 120
        Me.KryptonLabel1.Values.Text = "Imagefile :"
        '
        'txtImagefile
        '
        Me.txtImagefile.Location = New System.Drawing.Point(36, 32)
        Me.txtImagefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtImagefile.Name = "txtImagefile"
        Me.txtImagefile.Size = New System.Drawing.Size(393, 20)
        Me.txtImagefile.TabIndex = 1
        '
        'picImagefile
        '
        Me.picImagefile.BackColor = System.Drawing.Color.Transparent
        Me.picImagefile.Image = My.Resources.Resources.pin_blue
        Me.picImagefile.Location = New System.Drawing.Point(14, 34)
        Me.picImagefile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picImagefile.Name = "picImagefile"
        Me.picImagefile.Size = New System.Drawing.Size(16, 16)
        Me.picImagefile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picImagefile.TabIndex = 119
        Me.picImagefile.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ReadEXIF
        Me.PictureBox1.Location = New System.Drawing.Point(48, 175)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 116
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 182)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 182)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(294, 25)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ReadEXIF
        Me.picIcon.Location = New System.Drawing.Point(12, 175)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 115
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandReadEXIF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandReadEXIF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReadEXIF Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEXIFproperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseImagefile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtImagefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picImagefile As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbEXIFproperty As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picProperty As System.Windows.Forms.PictureBox
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkReadAll As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As ToolTip
End Class
