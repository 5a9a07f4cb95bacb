<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPDFCropPage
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
        Me.cmdGetDimensions = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelCustom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBottom = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.picBottom = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picRight = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTop = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picTop = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtLeft = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picLeft = New System.Windows.Forms.PictureBox()
        Me.cmbPageBox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbOutputOption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbSplitOption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPageno = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPageno = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutput = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.panelCustom.SuspendLayout()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOutputOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSplitOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPageno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdGetDimensions)
        Me.KryptonPanel.Controls.Add(Me.panelCustom)
        Me.KryptonPanel.Controls.Add(Me.cmbPageBox)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.cmbOutputOption)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.cmbSplitOption)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtPageno)
        Me.KryptonPanel.Controls.Add(Me.picPageno)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtOutput)
        Me.KryptonPanel.Controls.Add(Me.picOutput)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(538, 270)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdGetDimensions
        '
        Me.cmdGetDimensions.AutoSize = True
        Me.cmdGetDimensions.Location = New System.Drawing.Point(501, 28)
        Me.cmdGetDimensions.Name = "cmdGetDimensions"
        Me.cmdGetDimensions.Size = New System.Drawing.Size(25, 24)
        Me.cmdGetDimensions.TabIndex = 148
        Me.ToolTip1.SetToolTip(Me.cmdGetDimensions, "Get Dimensions From PDF")
        Me.cmdGetDimensions.Values.Image = My.Resources.Resources.refresh
        Me.cmdGetDimensions.Values.Text = ""
        '
        'panelCustom
        '
        Me.panelCustom.BackColor = System.Drawing.Color.Transparent
        Me.panelCustom.Controls.Add(Me.Label4)
        Me.panelCustom.Controls.Add(Me.KryptonLabel10)
        Me.panelCustom.Controls.Add(Me.Label3)
        Me.panelCustom.Controls.Add(Me.txtBottom)
        Me.panelCustom.Controls.Add(Me.Panel5)
        Me.panelCustom.Controls.Add(Me.picBottom)
        Me.panelCustom.Controls.Add(Me.Panel4)
        Me.panelCustom.Controls.Add(Me.KryptonLabel9)
        Me.panelCustom.Controls.Add(Me.Label2)
        Me.panelCustom.Controls.Add(Me.txtRight)
        Me.panelCustom.Controls.Add(Me.Label1)
        Me.panelCustom.Controls.Add(Me.picRight)
        Me.panelCustom.Controls.Add(Me.Panel3)
        Me.panelCustom.Controls.Add(Me.KryptonLabel8)
        Me.panelCustom.Controls.Add(Me.Panel2)
        Me.panelCustom.Controls.Add(Me.txtTop)
        Me.panelCustom.Controls.Add(Me.Panel1)
        Me.panelCustom.Controls.Add(Me.picTop)
        Me.panelCustom.Controls.Add(Me.KryptonLabel7)
        Me.panelCustom.Controls.Add(Me.txtLeft)
        Me.panelCustom.Controls.Add(Me.picLeft)
        Me.panelCustom.Enabled = False
        Me.panelCustom.Location = New System.Drawing.Point(240, 106)
        Me.panelCustom.Name = "panelCustom"
        Me.panelCustom.Size = New System.Drawing.Size(295, 121)
        Me.panelCustom.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(206, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 158
        Me.Label4.Text = "B"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(9, 93)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel10.TabIndex = 148
        Me.KryptonLabel10.Values.Text = "Bottom :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(206, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "T"
        '
        'txtBottom
        '
        Me.txtBottom.Location = New System.Drawing.Point(96, 93)
        Me.txtBottom.Name = "txtBottom"
        Me.txtBottom.Size = New System.Drawing.Size(106, 20)
        Me.txtBottom.TabIndex = 12
        Me.txtBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(223, 103)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 1)
        Me.Panel5.TabIndex = 156
        '
        'picBottom
        '
        Me.picBottom.BackColor = System.Drawing.Color.Transparent
        Me.picBottom.Image = My.Resources.Resources.pin_blue
        Me.picBottom.Location = New System.Drawing.Point(74, 95)
        Me.picBottom.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBottom.Name = "picBottom"
        Me.picBottom.Size = New System.Drawing.Size(16, 16)
        Me.picBottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBottom.TabIndex = 147
        Me.picBottom.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(223, 32)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 1)
        Me.Panel4.TabIndex = 155
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(21, 67)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(45, 20)
        Me.KryptonLabel9.TabIndex = 145
        Me.KryptonLabel9.Values.Text = "Right :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(276, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "R"
        '
        'txtRight
        '
        Me.txtRight.Location = New System.Drawing.Point(96, 67)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.Size = New System.Drawing.Size(106, 20)
        Me.txtRight.TabIndex = 11
        Me.txtRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(231, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 153
        Me.Label1.Text = "L"
        '
        'picRight
        '
        Me.picRight.BackColor = System.Drawing.Color.Transparent
        Me.picRight.Image = My.Resources.Resources.pin_blue
        Me.picRight.Location = New System.Drawing.Point(74, 69)
        Me.picRight.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRight.Name = "picRight"
        Me.picRight.Size = New System.Drawing.Size(16, 16)
        Me.picRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRight.TabIndex = 144
        Me.picRight.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(283, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 10)
        Me.Panel3.TabIndex = 152
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(28, 41)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(38, 20)
        Me.KryptonLabel8.TabIndex = 142
        Me.KryptonLabel8.Values.Text = "Top :"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(237, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 10)
        Me.Panel2.TabIndex = 150
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(96, 41)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(106, 20)
        Me.txtTop.TabIndex = 10
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(236, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(48, 72)
        Me.Panel1.TabIndex = 149
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.Transparent
        Me.picTop.Image = My.Resources.Resources.pin_blue
        Me.picTop.Location = New System.Drawing.Point(74, 43)
        Me.picTop.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(16, 16)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTop.TabIndex = 141
        Me.picTop.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(29, 15)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(37, 20)
        Me.KryptonLabel7.TabIndex = 139
        Me.KryptonLabel7.Values.Text = "Left :"
        '
        'txtLeft
        '
        Me.txtLeft.Location = New System.Drawing.Point(96, 15)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(106, 20)
        Me.txtLeft.TabIndex = 9
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picLeft
        '
        Me.picLeft.BackColor = System.Drawing.Color.Transparent
        Me.picLeft.Image = My.Resources.Resources.pin_blue
        Me.picLeft.Location = New System.Drawing.Point(74, 17)
        Me.picLeft.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLeft.Name = "picLeft"
        Me.picLeft.Size = New System.Drawing.Size(16, 16)
        Me.picLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLeft.TabIndex = 135
        Me.picLeft.TabStop = False
        '
        'cmbPageBox
        '
        Me.cmbPageBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPageBox.DropDownWidth = 223
        Me.cmbPageBox.Items.AddRange(New Object() {"ArtBox", "BleedBox", "CropBox", "MediaBox", "TrimBox"})
        Me.cmbPageBox.Location = New System.Drawing.Point(119, 199)
        Me.cmbPageBox.Name = "cmbPageBox"
        Me.cmbPageBox.Size = New System.Drawing.Size(115, 21)
        Me.cmbPageBox.TabIndex = 8
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(52, 199)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel6.TabIndex = 147
        Me.KryptonLabel6.Values.Text = "Pagebox :"
        '
        'cmbOutputOption
        '
        Me.cmbOutputOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputOption.DropDownWidth = 223
        Me.cmbOutputOption.Items.AddRange(New Object() {"crop", "bitmap"})
        Me.cmbOutputOption.Location = New System.Drawing.Point(119, 172)
        Me.cmbOutputOption.Name = "cmbOutputOption"
        Me.cmbOutputOption.Size = New System.Drawing.Size(115, 21)
        Me.cmbOutputOption.TabIndex = 7
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(21, 172)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel5.TabIndex = 145
        Me.KryptonLabel5.Values.Text = "Output option :"
        '
        'cmbSplitOption
        '
        Me.cmbSplitOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSplitOption.DropDownWidth = 223
        Me.cmbSplitOption.Items.AddRange(New Object() {"Custom", "Left 25%", "Left 50%", "Left 75%", "Right 25%", "Right 50%", "Right 75%", "Top 25%", "Top 50%", "Top 75%", "Bottom 25%", "Bottom 50%", "Bottom 75%"})
        Me.cmbSplitOption.Location = New System.Drawing.Point(119, 145)
        Me.cmbSplitOption.Name = "cmbSplitOption"
        Me.cmbSplitOption.Size = New System.Drawing.Size(115, 21)
        Me.cmbSplitOption.TabIndex = 6
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(34, 145)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(82, 20)
        Me.KryptonLabel4.TabIndex = 143
        Me.KryptonLabel4.Values.Text = "Crop option :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(5, 113)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel3.TabIndex = 141
        Me.KryptonLabel3.Values.Text = "Page number :"
        '
        'txtPageno
        '
        Me.txtPageno.Location = New System.Drawing.Point(119, 113)
        Me.txtPageno.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPageno.Name = "txtPageno"
        Me.txtPageno.Size = New System.Drawing.Size(115, 20)
        Me.txtPageno.TabIndex = 5
        Me.txtPageno.Text = "1"
        Me.txtPageno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picPageno
        '
        Me.picPageno.BackColor = System.Drawing.Color.Transparent
        Me.picPageno.Image = My.Resources.Resources.pin_blue
        Me.picPageno.Location = New System.Drawing.Point(97, 115)
        Me.picPageno.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPageno.Name = "picPageno"
        Me.picPageno.Size = New System.Drawing.Size(16, 16)
        Me.picPageno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPageno.TabIndex = 140
        Me.picPageno.TabStop = False
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(501, 76)
        Me.cmdBrowseOutput.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 4
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(32, 58)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel2.TabIndex = 138
        Me.KryptonLabel2.Values.Text = "PDF output file :"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(36, 80)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(459, 20)
        Me.txtOutput.TabIndex = 3
        '
        'picOutput
        '
        Me.picOutput.BackColor = System.Drawing.Color.Transparent
        Me.picOutput.Image = My.Resources.Resources.pin_blue
        Me.picOutput.Location = New System.Drawing.Point(14, 82)
        Me.picOutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(16, 16)
        Me.picOutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput.TabIndex = 137
        Me.picOutput.TabStop = False
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(470, 28)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(32, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel1.TabIndex = 134
        Me.KryptonLabel1.Values.Text = "PDF source file :"
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(36, 32)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(428, 20)
        Me.txtSourcefile.TabIndex = 1
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(14, 34)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 133
        Me.picSource.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(415, 233)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 233)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(359, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_pdftools
        Me.picIcon.Location = New System.Drawing.Point(12, 226)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 121
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandPDFCropPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 270)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPDFCropPage"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF_CropPage Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.panelCustom.ResumeLayout(False)
        Me.panelCustom.PerformLayout()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPageBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOutputOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSplitOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPageno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourcefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutput As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbSplitOption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPageno As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPageno As System.Windows.Forms.PictureBox
    Friend WithEvents cmbOutputOption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbPageBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelCustom As System.Windows.Forms.Panel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBottom As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBottom As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRight As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRight As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTop As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTop As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLeft As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLeft As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGetDimensions As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
