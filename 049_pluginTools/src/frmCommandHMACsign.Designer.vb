<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandHMACsign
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
        Me.optBGC = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDate5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDate5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDate4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDate4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDate3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDate3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDate2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDate2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDate1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDate1 = New System.Windows.Forms.PictureBox()
        Me.chkIncludeTPR = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTest = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optNotmalizeNordea = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNormalizeDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSkipLastLine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTPR = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSaveKey = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navSaveVar = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picKey = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestinationfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.picKey5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDate5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDate4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navSaveVar.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.optBGC)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeTPR)
        Me.KryptonPanel.Controls.Add(Me.chkTest)
        Me.KryptonPanel.Controls.Add(Me.optNotmalizeNordea)
        Me.KryptonPanel.Controls.Add(Me.optNormalizeDefault)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.chkSkipLastLine)
        Me.KryptonPanel.Controls.Add(Me.chkTPR)
        Me.KryptonPanel.Controls.Add(Me.chkSaveKey)
        Me.KryptonPanel.Controls.Add(Me.navSaveVar)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtKey)
        Me.KryptonPanel.Controls.Add(Me.picKey)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtDestinationfile)
        Me.KryptonPanel.Controls.Add(Me.picDestination)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(948, 442)
        Me.KryptonPanel.TabIndex = 0
        '
        'optBGC
        '
        Me.optBGC.Location = New System.Drawing.Point(199, 267)
        Me.optBGC.Name = "optBGC"
        Me.optBGC.Size = New System.Drawing.Size(46, 20)
        Me.optBGC.TabIndex = 12
        Me.optBGC.Values.Text = "BGC"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(473, 12)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel16)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel14)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtKey5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picKey5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel15)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDate5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDate5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtKey4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picKey4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDate4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDate4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtKey3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picKey3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDate3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDate3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtKey2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picKey2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDate2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDate2)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtKey1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picKey1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtDate1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picDate1)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(463, 304)
        Me.KryptonGroupBox1.TabIndex = 136
        Me.KryptonGroupBox1.Values.Heading = "Date-based Encryption Key"
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel16.Location = New System.Drawing.Point(28, 245)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(168, 22)
        Me.KryptonLabel16.TabIndex = 137
        Me.KryptonLabel16.Values.Text = "(Date-format is dd-mm-yyyy)"
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(155, 197)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel14.TabIndex = 160
        Me.KryptonLabel14.Values.Text = "Encryption key :"
        '
        'txtKey5
        '
        Me.txtKey5.Location = New System.Drawing.Point(159, 219)
        Me.txtKey5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey5.Name = "txtKey5"
        Me.txtKey5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey5.Size = New System.Drawing.Size(284, 20)
        Me.txtKey5.TabIndex = 26
        Me.txtKey5.UseSystemPasswordChar = True
        '
        'picKey5
        '
        Me.picKey5.BackColor = System.Drawing.Color.Transparent
        Me.picKey5.Image = My.Resources.Resources.pin_blue
        Me.picKey5.Location = New System.Drawing.Point(137, 221)
        Me.picKey5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey5.Name = "picKey5"
        Me.picKey5.Size = New System.Drawing.Size(16, 16)
        Me.picKey5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey5.TabIndex = 159
        Me.picKey5.TabStop = False
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(28, 197)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel15.TabIndex = 157
        Me.KryptonLabel15.Values.Text = "Date 5 :"
        '
        'txtDate5
        '
        Me.txtDate5.Location = New System.Drawing.Point(32, 219)
        Me.txtDate5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDate5.Name = "txtDate5"
        Me.txtDate5.Size = New System.Drawing.Size(97, 20)
        Me.txtDate5.TabIndex = 25
        Me.txtDate5.Text = "dd-mm-yyyy"
        Me.ToolTip1.SetToolTip(Me.txtDate5, "dd-mm-yyyy")
        '
        'picDate5
        '
        Me.picDate5.BackColor = System.Drawing.Color.Transparent
        Me.picDate5.Image = My.Resources.Resources.pin_blue
        Me.picDate5.Location = New System.Drawing.Point(10, 221)
        Me.picDate5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDate5.Name = "picDate5"
        Me.picDate5.Size = New System.Drawing.Size(16, 16)
        Me.picDate5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDate5.TabIndex = 156
        Me.picDate5.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(155, 149)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel11.TabIndex = 154
        Me.KryptonLabel11.Values.Text = "Encryption key :"
        '
        'txtKey4
        '
        Me.txtKey4.Location = New System.Drawing.Point(159, 171)
        Me.txtKey4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey4.Name = "txtKey4"
        Me.txtKey4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey4.Size = New System.Drawing.Size(284, 20)
        Me.txtKey4.TabIndex = 24
        Me.txtKey4.UseSystemPasswordChar = True
        '
        'picKey4
        '
        Me.picKey4.BackColor = System.Drawing.Color.Transparent
        Me.picKey4.Image = My.Resources.Resources.pin_blue
        Me.picKey4.Location = New System.Drawing.Point(137, 173)
        Me.picKey4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey4.Name = "picKey4"
        Me.picKey4.Size = New System.Drawing.Size(16, 16)
        Me.picKey4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey4.TabIndex = 153
        Me.picKey4.TabStop = False
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(28, 149)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel13.TabIndex = 151
        Me.KryptonLabel13.Values.Text = "Date 4 :"
        '
        'txtDate4
        '
        Me.txtDate4.Location = New System.Drawing.Point(32, 171)
        Me.txtDate4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDate4.Name = "txtDate4"
        Me.txtDate4.Size = New System.Drawing.Size(97, 20)
        Me.txtDate4.TabIndex = 23
        Me.txtDate4.Text = "dd-mm-yyyy"
        Me.ToolTip1.SetToolTip(Me.txtDate4, "dd-mm-yyyy")
        '
        'picDate4
        '
        Me.picDate4.BackColor = System.Drawing.Color.Transparent
        Me.picDate4.Image = My.Resources.Resources.pin_blue
        Me.picDate4.Location = New System.Drawing.Point(10, 173)
        Me.picDate4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDate4.Name = "picDate4"
        Me.picDate4.Size = New System.Drawing.Size(16, 16)
        Me.picDate4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDate4.TabIndex = 150
        Me.picDate4.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(155, 101)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel9.TabIndex = 148
        Me.KryptonLabel9.Values.Text = "Encryption key :"
        '
        'txtKey3
        '
        Me.txtKey3.Location = New System.Drawing.Point(159, 123)
        Me.txtKey3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey3.Name = "txtKey3"
        Me.txtKey3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey3.Size = New System.Drawing.Size(284, 20)
        Me.txtKey3.TabIndex = 22
        Me.txtKey3.UseSystemPasswordChar = True
        '
        'picKey3
        '
        Me.picKey3.BackColor = System.Drawing.Color.Transparent
        Me.picKey3.Image = My.Resources.Resources.pin_blue
        Me.picKey3.Location = New System.Drawing.Point(137, 125)
        Me.picKey3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey3.Name = "picKey3"
        Me.picKey3.Size = New System.Drawing.Size(16, 16)
        Me.picKey3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey3.TabIndex = 147
        Me.picKey3.TabStop = False
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(28, 101)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel10.TabIndex = 145
        Me.KryptonLabel10.Values.Text = "Date 3 :"
        '
        'txtDate3
        '
        Me.txtDate3.Location = New System.Drawing.Point(32, 123)
        Me.txtDate3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDate3.Name = "txtDate3"
        Me.txtDate3.Size = New System.Drawing.Size(97, 20)
        Me.txtDate3.TabIndex = 21
        Me.txtDate3.Text = "dd-mm-yyyy"
        Me.ToolTip1.SetToolTip(Me.txtDate3, "dd-mm-yyyy")
        '
        'picDate3
        '
        Me.picDate3.BackColor = System.Drawing.Color.Transparent
        Me.picDate3.Image = My.Resources.Resources.pin_blue
        Me.picDate3.Location = New System.Drawing.Point(10, 125)
        Me.picDate3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDate3.Name = "picDate3"
        Me.picDate3.Size = New System.Drawing.Size(16, 16)
        Me.picDate3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDate3.TabIndex = 144
        Me.picDate3.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(155, 53)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel7.TabIndex = 142
        Me.KryptonLabel7.Values.Text = "Encryption key :"
        '
        'txtKey2
        '
        Me.txtKey2.Location = New System.Drawing.Point(159, 75)
        Me.txtKey2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey2.Name = "txtKey2"
        Me.txtKey2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey2.Size = New System.Drawing.Size(284, 20)
        Me.txtKey2.TabIndex = 20
        Me.txtKey2.UseSystemPasswordChar = True
        '
        'picKey2
        '
        Me.picKey2.BackColor = System.Drawing.Color.Transparent
        Me.picKey2.Image = My.Resources.Resources.pin_blue
        Me.picKey2.Location = New System.Drawing.Point(137, 77)
        Me.picKey2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey2.Name = "picKey2"
        Me.picKey2.Size = New System.Drawing.Size(16, 16)
        Me.picKey2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey2.TabIndex = 141
        Me.picKey2.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(28, 53)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel8.TabIndex = 139
        Me.KryptonLabel8.Values.Text = "Date 2 :"
        '
        'txtDate2
        '
        Me.txtDate2.Location = New System.Drawing.Point(32, 75)
        Me.txtDate2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(97, 20)
        Me.txtDate2.TabIndex = 19
        Me.txtDate2.Text = "dd-mm-yyyy"
        Me.ToolTip1.SetToolTip(Me.txtDate2, "dd-mm-yyyy")
        '
        'picDate2
        '
        Me.picDate2.BackColor = System.Drawing.Color.Transparent
        Me.picDate2.Image = My.Resources.Resources.pin_blue
        Me.picDate2.Location = New System.Drawing.Point(10, 77)
        Me.picDate2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDate2.Name = "picDate2"
        Me.picDate2.Size = New System.Drawing.Size(16, 16)
        Me.picDate2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDate2.TabIndex = 138
        Me.picDate2.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(155, 5)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel6.TabIndex = 136
        Me.KryptonLabel6.Values.Text = "Encryption key :"
        '
        'txtKey1
        '
        Me.txtKey1.Location = New System.Drawing.Point(159, 27)
        Me.txtKey1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey1.Name = "txtKey1"
        Me.txtKey1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey1.Size = New System.Drawing.Size(284, 20)
        Me.txtKey1.TabIndex = 18
        Me.txtKey1.UseSystemPasswordChar = True
        '
        'picKey1
        '
        Me.picKey1.BackColor = System.Drawing.Color.Transparent
        Me.picKey1.Image = My.Resources.Resources.pin_blue
        Me.picKey1.Location = New System.Drawing.Point(137, 29)
        Me.picKey1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey1.Name = "picKey1"
        Me.picKey1.Size = New System.Drawing.Size(16, 16)
        Me.picKey1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey1.TabIndex = 135
        Me.picKey1.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 5)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel5.TabIndex = 129
        Me.KryptonLabel5.Values.Text = "Date 1 :"
        '
        'txtDate1
        '
        Me.txtDate1.Location = New System.Drawing.Point(32, 27)
        Me.txtDate1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(97, 20)
        Me.txtDate1.TabIndex = 17
        Me.txtDate1.Text = "dd-mm-yyyy"
        Me.ToolTip1.SetToolTip(Me.txtDate1, "dd-mm-yyyy")
        '
        'picDate1
        '
        Me.picDate1.BackColor = System.Drawing.Color.Transparent
        Me.picDate1.Image = My.Resources.Resources.pin_blue
        Me.picDate1.Location = New System.Drawing.Point(10, 29)
        Me.picDate1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDate1.Name = "picDate1"
        Me.picDate1.Size = New System.Drawing.Size(16, 16)
        Me.picDate1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDate1.TabIndex = 128
        Me.picDate1.TabStop = False
        '
        'chkIncludeTPR
        '
        Me.chkIncludeTPR.Location = New System.Drawing.Point(31, 204)
        Me.chkIncludeTPR.Name = "chkIncludeTPR"
        Me.chkIncludeTPR.Size = New System.Drawing.Size(131, 20)
        Me.chkIncludeTPR.TabIndex = 8
        Me.chkIncludeTPR.Values.Text = "Include TPR in MAC"
        '
        'chkTest
        '
        Me.chkTest.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.chkTest.Location = New System.Drawing.Point(301, 178)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(128, 26)
        Me.chkTest.TabIndex = 9
        Me.chkTest.Values.Text = "Run in Test Mode"
        '
        'optNotmalizeNordea
        '
        Me.optNotmalizeNordea.Location = New System.Drawing.Point(130, 266)
        Me.optNotmalizeNordea.Name = "optNotmalizeNordea"
        Me.optNotmalizeNordea.Size = New System.Drawing.Size(63, 20)
        Me.optNotmalizeNordea.TabIndex = 11
        Me.optNotmalizeNordea.Values.Text = "Nordea"
        '
        'optNormalizeDefault
        '
        Me.optNormalizeDefault.Checked = True
        Me.optNormalizeDefault.Location = New System.Drawing.Point(62, 267)
        Me.optNormalizeDefault.Name = "optNormalizeDefault"
        Me.optNormalizeDefault.Size = New System.Drawing.Size(62, 20)
        Me.optNormalizeDefault.TabIndex = 10
        Me.optNormalizeDefault.Values.Text = "Default"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(31, 234)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(116, 26)
        Me.KryptonLabel4.TabIndex = 135
        Me.KryptonLabel4.Values.Text = "Encoding Method"
        '
        'chkSkipLastLine
        '
        Me.chkSkipLastLine.Location = New System.Drawing.Point(31, 56)
        Me.chkSkipLastLine.Name = "chkSkipLastLine"
        Me.chkSkipLastLine.Size = New System.Drawing.Size(162, 20)
        Me.chkSkipLastLine.TabIndex = 3
        Me.chkSkipLastLine.Values.Text = "Skip last line when empty"
        '
        'chkTPR
        '
        Me.chkTPR.Location = New System.Drawing.Point(31, 178)
        Me.chkTPR.Name = "chkTPR"
        Me.chkTPR.Size = New System.Drawing.Size(204, 20)
        Me.chkTPR.TabIndex = 7
        Me.chkTPR.Values.Text = "Put TK99 at bottom of signed file"
        '
        'chkSaveKey
        '
        Me.chkSaveKey.Location = New System.Drawing.Point(88, 305)
        Me.chkSaveKey.Name = "chkSaveKey"
        Me.chkSaveKey.Size = New System.Drawing.Size(60, 20)
        Me.chkSaveKey.TabIndex = 14
        Me.chkSaveKey.Values.Text = "Enable"
        '
        'navSaveVar
        '
        Me.navSaveVar.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navSaveVar.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navSaveVar.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navSaveVar.Enabled = False
        Me.navSaveVar.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.FormStrong
        Me.navSaveVar.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navSaveVar.Header.HeaderVisibleSecondary = False
        Me.navSaveVar.Location = New System.Drawing.Point(86, 304)
        Me.navSaveVar.Name = "navSaveVar"
        Me.navSaveVar.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.OutlookPanel
        Me.navSaveVar.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navSaveVar.SelectedIndex = 0
        Me.navSaveVar.Size = New System.Drawing.Size(305, 90)
        Me.navSaveVar.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navSaveVar.TabIndex = 134
        Me.navSaveVar.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.cmdReloadVariables)
        Me.KryptonPage5.Controls.Add(Me.cmbVarName)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(301, 66)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Save MAC to Variable"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(265, 8)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmdReloadVariables, "refresh variables")
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(13, 33)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(276, 21)
        Me.cmbVarName.TabIndex = 16
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(11, 11)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel12.TabIndex = 120
        Me.KryptonLabel12.Values.Text = "Variable Name :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 82)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel3.TabIndex = 133
        Me.KryptonLabel3.Values.Text = "Encryption key :"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(31, 104)
        Me.txtKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtKey.Size = New System.Drawing.Size(398, 20)
        Me.txtKey.TabIndex = 4
        Me.txtKey.UseSystemPasswordChar = True
        '
        'picKey
        '
        Me.picKey.BackColor = System.Drawing.Color.Transparent
        Me.picKey.Image = My.Resources.Resources.pin_blue
        Me.picKey.Location = New System.Drawing.Point(9, 107)
        Me.picKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picKey.Name = "picKey"
        Me.picKey.Size = New System.Drawing.Size(16, 16)
        Me.picKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKey.TabIndex = 132
        Me.picKey.TabStop = False
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(435, 151)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 6
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 130)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(74, 20)
        Me.KryptonLabel2.TabIndex = 130
        Me.KryptonLabel2.Values.Text = "Signed file :"
        '
        'txtDestinationfile
        '
        Me.txtDestinationfile.Location = New System.Drawing.Point(31, 152)
        Me.txtDestinationfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationfile.Name = "txtDestinationfile"
        Me.txtDestinationfile.Size = New System.Drawing.Size(398, 20)
        Me.txtDestinationfile.TabIndex = 5
        '
        'picDestination
        '
        Me.picDestination.BackColor = System.Drawing.Color.Transparent
        Me.picDestination.Image = My.Resources.Resources.pin_blue
        Me.picDestination.Location = New System.Drawing.Point(9, 155)
        Me.picDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(16, 16)
        Me.picDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestination.TabIndex = 129
        Me.picDestination.TabStop = False
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(435, 29)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 8)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(76, 20)
        Me.KryptonLabel1.TabIndex = 126
        Me.KryptonLabel1.Values.Text = "File to sign :"
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(31, 30)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(398, 20)
        Me.txtSourcefile.TabIndex = 1
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(9, 33)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 125
        Me.picSource.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_HMACsign
        Me.PictureBox1.Location = New System.Drawing.Point(48, 399)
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
        Me.cmdCancel.Location = New System.Drawing.Point(825, 406)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 28
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 406)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(770, 25)
        Me.cmdOk.TabIndex = 27
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_HMACsign
        Me.picIcon.Location = New System.Drawing.Point(12, 399)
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
        'frmCommandHMACsign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(948, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandHMACsign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HMACsign Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.picKey5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDate5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDate4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navSaveVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navSaveVar.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourcefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestination As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey As System.Windows.Forms.PictureBox
    Friend WithEvents navSaveVar As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSaveKey As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTPR As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSkipLastLine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optNotmalizeNordea As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optNormalizeDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkTest As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeTPR As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey5 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey5 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDate5 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDate5 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey4 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey4 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDate4 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDate4 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey3 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey3 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDate3 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDate3 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey2 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDate2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDate2 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtKey1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picKey1 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDate1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDate1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optBGC As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
