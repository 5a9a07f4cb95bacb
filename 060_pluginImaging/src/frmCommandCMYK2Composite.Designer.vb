<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandCMYK2Composite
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
        Me.optResize = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPercentage = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optUnchanged = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutput = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseBlack = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBlack = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBlack = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseYellow = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtYellow = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picYellow = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseMagenta = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMagenta = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMagenta = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseCyan = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCyan = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCyan = New System.Windows.Forms.PictureBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.panelPercentage = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbPercentage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelResize = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picHeight = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHeight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picWidth = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWidth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBlack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMagenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCyan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPercentage.SuspendLayout()
        CType(Me.cmbPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelResize.SuspendLayout()
        CType(Me.picHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.optResize)
        Me.KryptonPanel.Controls.Add(Me.optPercentage)
        Me.KryptonPanel.Controls.Add(Me.optUnchanged)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.txtOutput)
        Me.KryptonPanel.Controls.Add(Me.picOutput)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseBlack)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtBlack)
        Me.KryptonPanel.Controls.Add(Me.picBlack)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseYellow)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtYellow)
        Me.KryptonPanel.Controls.Add(Me.picYellow)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseMagenta)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtMagenta)
        Me.KryptonPanel.Controls.Add(Me.picMagenta)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseCyan)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtCyan)
        Me.KryptonPanel.Controls.Add(Me.picCyan)
        Me.KryptonPanel.Controls.Add(Me.picIconSmall)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.panelPercentage)
        Me.KryptonPanel.Controls.Add(Me.panelResize)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 416)
        Me.KryptonPanel.TabIndex = 0
        '
        'optResize
        '
        Me.optResize.Location = New System.Drawing.Point(33, 316)
        Me.optResize.Name = "optResize"
        Me.optResize.Size = New System.Drawing.Size(57, 20)
        Me.optResize.TabIndex = 14
        Me.optResize.Values.Text = "Resize"
        '
        'optPercentage
        '
        Me.optPercentage.Location = New System.Drawing.Point(33, 285)
        Me.optPercentage.Name = "optPercentage"
        Me.optPercentage.Size = New System.Drawing.Size(57, 20)
        Me.optPercentage.TabIndex = 12
        Me.optPercentage.Values.Text = "Resize"
        '
        'optUnchanged
        '
        Me.optUnchanged.Checked = True
        Me.optUnchanged.Location = New System.Drawing.Point(33, 256)
        Me.optUnchanged.Name = "optUnchanged"
        Me.optUnchanged.Size = New System.Drawing.Size(109, 20)
        Me.optUnchanged.TabIndex = 11
        Me.optUnchanged.Values.Text = "Unchanged size"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(375, 222)
        Me.cmdBrowseOutput.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 10
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 204)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(112, 20)
        Me.KryptonLabel5.TabIndex = 184
        Me.KryptonLabel5.Values.Text = "Output image file :"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(33, 226)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(336, 20)
        Me.txtOutput.TabIndex = 9
        '
        'picOutput
        '
        Me.picOutput.BackColor = System.Drawing.Color.Transparent
        Me.picOutput.Image = My.Resources.Resources.pin_blue
        Me.picOutput.Location = New System.Drawing.Point(11, 228)
        Me.picOutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(16, 16)
        Me.picOutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput.TabIndex = 183
        Me.picOutput.TabStop = False
        '
        'cmdBrowseBlack
        '
        Me.cmdBrowseBlack.AutoSize = True
        Me.cmdBrowseBlack.Location = New System.Drawing.Point(375, 174)
        Me.cmdBrowseBlack.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseBlack.Name = "cmdBrowseBlack"
        Me.cmdBrowseBlack.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseBlack.TabIndex = 8
        Me.cmdBrowseBlack.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseBlack.Values.Text = ""
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 156)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(107, 20)
        Me.KryptonLabel4.TabIndex = 180
        Me.KryptonLabel4.Values.Text = "Black bitmap file :"
        '
        'txtBlack
        '
        Me.txtBlack.Location = New System.Drawing.Point(33, 178)
        Me.txtBlack.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBlack.Name = "txtBlack"
        Me.txtBlack.Size = New System.Drawing.Size(336, 20)
        Me.txtBlack.TabIndex = 7
        '
        'picBlack
        '
        Me.picBlack.BackColor = System.Drawing.Color.Transparent
        Me.picBlack.Image = My.Resources.Resources.pin_blue
        Me.picBlack.Location = New System.Drawing.Point(11, 180)
        Me.picBlack.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBlack.Name = "picBlack"
        Me.picBlack.Size = New System.Drawing.Size(16, 16)
        Me.picBlack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBlack.TabIndex = 179
        Me.picBlack.TabStop = False
        '
        'cmdBrowseYellow
        '
        Me.cmdBrowseYellow.AutoSize = True
        Me.cmdBrowseYellow.Location = New System.Drawing.Point(375, 126)
        Me.cmdBrowseYellow.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseYellow.Name = "cmdBrowseYellow"
        Me.cmdBrowseYellow.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseYellow.TabIndex = 6
        Me.cmdBrowseYellow.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseYellow.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 108)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(114, 20)
        Me.KryptonLabel3.TabIndex = 176
        Me.KryptonLabel3.Values.Text = "Yellow bitmap file :"
        '
        'txtYellow
        '
        Me.txtYellow.Location = New System.Drawing.Point(33, 130)
        Me.txtYellow.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtYellow.Name = "txtYellow"
        Me.txtYellow.Size = New System.Drawing.Size(336, 20)
        Me.txtYellow.TabIndex = 5
        '
        'picYellow
        '
        Me.picYellow.BackColor = System.Drawing.Color.Transparent
        Me.picYellow.Image = My.Resources.Resources.pin_blue
        Me.picYellow.Location = New System.Drawing.Point(11, 132)
        Me.picYellow.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picYellow.Name = "picYellow"
        Me.picYellow.Size = New System.Drawing.Size(16, 16)
        Me.picYellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picYellow.TabIndex = 175
        Me.picYellow.TabStop = False
        '
        'cmdBrowseMagenta
        '
        Me.cmdBrowseMagenta.AutoSize = True
        Me.cmdBrowseMagenta.Location = New System.Drawing.Point(375, 78)
        Me.cmdBrowseMagenta.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseMagenta.Name = "cmdBrowseMagenta"
        Me.cmdBrowseMagenta.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseMagenta.TabIndex = 4
        Me.cmdBrowseMagenta.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseMagenta.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 60)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel2.TabIndex = 172
        Me.KryptonLabel2.Values.Text = "Magenta bitmap file :"
        '
        'txtMagenta
        '
        Me.txtMagenta.Location = New System.Drawing.Point(33, 82)
        Me.txtMagenta.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMagenta.Name = "txtMagenta"
        Me.txtMagenta.Size = New System.Drawing.Size(336, 20)
        Me.txtMagenta.TabIndex = 3
        '
        'picMagenta
        '
        Me.picMagenta.BackColor = System.Drawing.Color.Transparent
        Me.picMagenta.Image = My.Resources.Resources.pin_blue
        Me.picMagenta.Location = New System.Drawing.Point(11, 84)
        Me.picMagenta.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMagenta.Name = "picMagenta"
        Me.picMagenta.Size = New System.Drawing.Size(16, 16)
        Me.picMagenta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMagenta.TabIndex = 171
        Me.picMagenta.TabStop = False
        '
        'cmdBrowseCyan
        '
        Me.cmdBrowseCyan.AutoSize = True
        Me.cmdBrowseCyan.Location = New System.Drawing.Point(375, 30)
        Me.cmdBrowseCyan.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseCyan.Name = "cmdBrowseCyan"
        Me.cmdBrowseCyan.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseCyan.TabIndex = 2
        Me.cmdBrowseCyan.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseCyan.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel1.TabIndex = 168
        Me.KryptonLabel1.Values.Text = "Cyan bitmap file :"
        '
        'txtCyan
        '
        Me.txtCyan.Location = New System.Drawing.Point(33, 34)
        Me.txtCyan.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCyan.Name = "txtCyan"
        Me.txtCyan.Size = New System.Drawing.Size(336, 20)
        Me.txtCyan.TabIndex = 1
        '
        'picCyan
        '
        Me.picCyan.BackColor = System.Drawing.Color.Transparent
        Me.picCyan.Image = My.Resources.Resources.pin_blue
        Me.picCyan.Location = New System.Drawing.Point(11, 36)
        Me.picCyan.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCyan.Name = "picCyan"
        Me.picCyan.Size = New System.Drawing.Size(16, 16)
        Me.picCyan.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCyan.TabIndex = 167
        Me.picCyan.TabStop = False
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = My.Resources.Resources.photo_scenery1
        Me.picIconSmall.Location = New System.Drawing.Point(50, 372)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 164
        Me.picIconSmall.TabStop = False
        Me.picIconSmall.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 379)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 379)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(233, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.photo_scenery
        Me.picIcon.Location = New System.Drawing.Point(12, 372)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 163
        Me.picIcon.TabStop = False
        '
        'panelPercentage
        '
        Me.panelPercentage.Controls.Add(Me.cmbPercentage)
        Me.panelPercentage.Controls.Add(Me.KryptonLabel6)
        Me.panelPercentage.Enabled = False
        Me.panelPercentage.Location = New System.Drawing.Point(111, 282)
        Me.panelPercentage.Name = "panelPercentage"
        Me.panelPercentage.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelPercentage.Size = New System.Drawing.Size(117, 28)
        Me.panelPercentage.TabIndex = 188
        '
        'cmbPercentage
        '
        Me.cmbPercentage.DropDownWidth = 62
        Me.cmbPercentage.Items.AddRange(New Object() {"5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60", "65", "70", "75", "80", "85", "90", "95", "105", "110", "115", "125", "150", "200"})
        Me.cmbPercentage.Location = New System.Drawing.Point(3, 3)
        Me.cmbPercentage.Name = "cmbPercentage"
        Me.cmbPercentage.Size = New System.Drawing.Size(62, 21)
        Me.cmbPercentage.TabIndex = 13
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(71, 4)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(21, 20)
        Me.KryptonLabel6.TabIndex = 185
        Me.KryptonLabel6.Values.Text = "%"
        '
        'panelResize
        '
        Me.panelResize.Controls.Add(Me.picHeight)
        Me.panelResize.Controls.Add(Me.KryptonLabel9)
        Me.panelResize.Controls.Add(Me.txtHeight)
        Me.panelResize.Controls.Add(Me.KryptonLabel10)
        Me.panelResize.Controls.Add(Me.picWidth)
        Me.panelResize.Controls.Add(Me.KryptonLabel8)
        Me.panelResize.Controls.Add(Me.txtWidth)
        Me.panelResize.Controls.Add(Me.KryptonLabel7)
        Me.panelResize.Enabled = False
        Me.panelResize.Location = New System.Drawing.Point(111, 313)
        Me.panelResize.Name = "panelResize"
        Me.panelResize.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelResize.Size = New System.Drawing.Size(236, 53)
        Me.panelResize.TabIndex = 189
        '
        'picHeight
        '
        Me.picHeight.BackColor = System.Drawing.Color.Transparent
        Me.picHeight.Image = My.Resources.Resources.pin_blue
        Me.picHeight.Location = New System.Drawing.Point(61, 32)
        Me.picHeight.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHeight.Name = "picHeight"
        Me.picHeight.Size = New System.Drawing.Size(16, 16)
        Me.picHeight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHeight.TabIndex = 191
        Me.picHeight.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(187, 30)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel9.TabIndex = 190
        Me.KryptonLabel9.Values.Text = "pixels"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(83, 30)
        Me.txtHeight.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(98, 20)
        Me.txtHeight.TabIndex = 16
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(3, 30)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(53, 20)
        Me.KryptonLabel10.TabIndex = 188
        Me.KryptonLabel10.Values.Text = "Height :"
        '
        'picWidth
        '
        Me.picWidth.BackColor = System.Drawing.Color.Transparent
        Me.picWidth.Image = My.Resources.Resources.pin_blue
        Me.picWidth.Location = New System.Drawing.Point(61, 5)
        Me.picWidth.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWidth.Name = "picWidth"
        Me.picWidth.Size = New System.Drawing.Size(16, 16)
        Me.picWidth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWidth.TabIndex = 187
        Me.picWidth.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(187, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel8.TabIndex = 186
        Me.KryptonLabel8.Values.Text = "pixels"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(83, 3)
        Me.txtWidth.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(98, 20)
        Me.txtWidth.TabIndex = 15
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(50, 20)
        Me.KryptonLabel7.TabIndex = 181
        Me.KryptonLabel7.Values.Text = "Width :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandCMYK2Composite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandCMYK2Composite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CMYK2Composite Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBlack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMagenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCyan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelPercentage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPercentage.ResumeLayout(False)
        Me.panelPercentage.PerformLayout()
        CType(Me.cmbPercentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelResize.ResumeLayout(False)
        Me.panelResize.PerformLayout()
        CType(Me.picHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSmall As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseCyan As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCyan As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCyan As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseBlack As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBlack As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBlack As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseYellow As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtYellow As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picYellow As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseMagenta As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMagenta As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMagenta As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutput As System.Windows.Forms.PictureBox
    Friend WithEvents optResize As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPercentage As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optUnchanged As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelPercentage As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmbPercentage As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelResize As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents picHeight As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHeight As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picWidth As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtWidth As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
