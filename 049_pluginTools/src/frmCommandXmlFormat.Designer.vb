<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandXMLformat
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
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageFormat = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkAppend = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picXMLoutput = New System.Windows.Forms.PictureBox()
        Me.txtXMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtXML = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picXML = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pageRename = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picInstance = New System.Windows.Forms.PictureBox()
        Me.txtInstance = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picXMLoutputFile = New System.Windows.Forms.PictureBox()
        Me.txtXMLoutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picNewElementName = New System.Windows.Forms.PictureBox()
        Me.txtNewElementName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOldElementName = New System.Windows.Forms.PictureBox()
        Me.txtOldElementName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picBrowseXMLfile = New System.Windows.Forms.PictureBox()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageFormat.SuspendLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRename, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRename.SuspendLayout()
        CType(Me.picInstance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLoutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNewElementName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOldElementName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrowseXMLfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(559, 341)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(12, 12)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageFormat, Me.pageRename})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(535, 279)
        Me.navMain.TabIndex = 128
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageFormat
        '
        Me.pageFormat.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageFormat.Controls.Add(Me.cmbEncoding)
        Me.pageFormat.Controls.Add(Me.KryptonLabel8)
        Me.pageFormat.Controls.Add(Me.picEncoding)
        Me.pageFormat.Controls.Add(Me.KryptonLabel2)
        Me.pageFormat.Controls.Add(Me.chkAppend)
        Me.pageFormat.Controls.Add(Me.picXMLoutput)
        Me.pageFormat.Controls.Add(Me.txtXMLoutput)
        Me.pageFormat.Controls.Add(Me.txtXML)
        Me.pageFormat.Controls.Add(Me.KryptonLabel1)
        Me.pageFormat.Controls.Add(Me.picXML)
        Me.pageFormat.Controls.Add(Me.cmdBrowseXML)
        Me.pageFormat.Flags = 65534
        Me.pageFormat.LastVisibleSet = True
        Me.pageFormat.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageFormat.Name = "pageFormat"
        Me.pageFormat.Size = New System.Drawing.Size(533, 252)
        Me.pageFormat.Text = "Format XML"
        Me.pageFormat.ToolTipTitle = "Page ToolTip"
        Me.pageFormat.UniqueName = "8D0A6BD00C644C7AD7A163515CA82436"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(349, 222)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(168, 21)
        Me.cmbEncoding.TabIndex = 4
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(257, 223)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel8.TabIndex = 177
        Me.KryptonLabel8.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(327, 225)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 176
        Me.picEncoding.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 9)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel2.TabIndex = 127
        Me.KryptonLabel2.Values.Text = "XML Data :"
        '
        'chkAppend
        '
        Me.chkAppend.Location = New System.Drawing.Point(37, 222)
        Me.chkAppend.Name = "chkAppend"
        Me.chkAppend.Size = New System.Drawing.Size(67, 20)
        Me.chkAppend.TabIndex = 3
        Me.chkAppend.Values.Text = "Append"
        '
        'picXMLoutput
        '
        Me.picXMLoutput.BackColor = System.Drawing.Color.Transparent
        Me.picXMLoutput.Image = My.Resources.Resources.pin_blue
        Me.picXMLoutput.Location = New System.Drawing.Point(15, 198)
        Me.picXMLoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLoutput.Name = "picXMLoutput"
        Me.picXMLoutput.Size = New System.Drawing.Size(16, 16)
        Me.picXMLoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLoutput.TabIndex = 123
        Me.picXMLoutput.TabStop = False
        '
        'txtXMLoutput
        '
        Me.txtXMLoutput.Location = New System.Drawing.Point(37, 196)
        Me.txtXMLoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLoutput.Name = "txtXMLoutput"
        Me.txtXMLoutput.Size = New System.Drawing.Size(449, 20)
        Me.txtXMLoutput.TabIndex = 1
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(32, 31)
        Me.txtXML.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXML.Multiline = True
        Me.txtXML.Name = "txtXML"
        Me.txtXML.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtXML.Size = New System.Drawing.Size(485, 137)
        Me.txtXML.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(32, 174)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "XML Output File :"
        '
        'picXML
        '
        Me.picXML.BackColor = System.Drawing.Color.Transparent
        Me.picXML.Image = My.Resources.Resources.pin_blue
        Me.picXML.Location = New System.Drawing.Point(10, 33)
        Me.picXML.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXML.Name = "picXML"
        Me.picXML.Size = New System.Drawing.Size(16, 16)
        Me.picXML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXML.TabIndex = 126
        Me.picXML.TabStop = False
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(492, 192)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 2
        Me.cmdBrowseXML.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXML.Values.Text = ""
        '
        'pageRename
        '
        Me.pageRename.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRename.Controls.Add(Me.picInstance)
        Me.pageRename.Controls.Add(Me.txtInstance)
        Me.pageRename.Controls.Add(Me.KryptonLabel7)
        Me.pageRename.Controls.Add(Me.picXMLoutputFile)
        Me.pageRename.Controls.Add(Me.txtXMLoutputFile)
        Me.pageRename.Controls.Add(Me.KryptonLabel6)
        Me.pageRename.Controls.Add(Me.cmdBrowseXMLoutput)
        Me.pageRename.Controls.Add(Me.picNewElementName)
        Me.pageRename.Controls.Add(Me.txtNewElementName)
        Me.pageRename.Controls.Add(Me.KryptonLabel5)
        Me.pageRename.Controls.Add(Me.picOldElementName)
        Me.pageRename.Controls.Add(Me.txtOldElementName)
        Me.pageRename.Controls.Add(Me.KryptonLabel4)
        Me.pageRename.Controls.Add(Me.picBrowseXMLfile)
        Me.pageRename.Controls.Add(Me.txtXMLfile)
        Me.pageRename.Controls.Add(Me.KryptonLabel3)
        Me.pageRename.Controls.Add(Me.cmdBrowseXMLfile)
        Me.pageRename.Flags = 65534
        Me.pageRename.LastVisibleSet = True
        Me.pageRename.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRename.Name = "pageRename"
        Me.pageRename.Size = New System.Drawing.Size(533, 252)
        Me.pageRename.Text = "Rename Element"
        Me.pageRename.ToolTipTitle = "Page ToolTip"
        Me.pageRename.UniqueName = "1FC81D67A826408D28AE320BAB0E74B8"
        '
        'picInstance
        '
        Me.picInstance.BackColor = System.Drawing.Color.Transparent
        Me.picInstance.Image = My.Resources.Resources.pin_blue
        Me.picInstance.Location = New System.Drawing.Point(10, 186)
        Me.picInstance.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInstance.Name = "picInstance"
        Me.picInstance.Size = New System.Drawing.Size(16, 16)
        Me.picInstance.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInstance.TabIndex = 140
        Me.picInstance.TabStop = False
        '
        'txtInstance
        '
        Me.txtInstance.Location = New System.Drawing.Point(32, 184)
        Me.txtInstance.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInstance.Name = "txtInstance"
        Me.txtInstance.Size = New System.Drawing.Size(196, 20)
        Me.txtInstance.TabIndex = 131
        Me.txtInstance.Text = "1"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(27, 162)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel7.TabIndex = 141
        Me.KryptonLabel7.Values.Text = "Instance # :"
        '
        'picXMLoutputFile
        '
        Me.picXMLoutputFile.BackColor = System.Drawing.Color.Transparent
        Me.picXMLoutputFile.Image = My.Resources.Resources.pin_blue
        Me.picXMLoutputFile.Location = New System.Drawing.Point(10, 90)
        Me.picXMLoutputFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLoutputFile.Name = "picXMLoutputFile"
        Me.picXMLoutputFile.Size = New System.Drawing.Size(16, 16)
        Me.picXMLoutputFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLoutputFile.TabIndex = 137
        Me.picXMLoutputFile.TabStop = False
        '
        'txtXMLoutputFile
        '
        Me.txtXMLoutputFile.Location = New System.Drawing.Point(32, 88)
        Me.txtXMLoutputFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLoutputFile.Name = "txtXMLoutputFile"
        Me.txtXMLoutputFile.Size = New System.Drawing.Size(454, 20)
        Me.txtXMLoutputFile.TabIndex = 127
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(27, 66)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel6.TabIndex = 138
        Me.KryptonLabel6.Values.Text = "XML Output File :"
        '
        'cmdBrowseXMLoutput
        '
        Me.cmdBrowseXMLoutput.AutoSize = True
        Me.cmdBrowseXMLoutput.Location = New System.Drawing.Point(492, 84)
        Me.cmdBrowseXMLoutput.Name = "cmdBrowseXMLoutput"
        Me.cmdBrowseXMLoutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXMLoutput.TabIndex = 128
        Me.cmdBrowseXMLoutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXMLoutput.Values.Text = ""
        '
        'picNewElementName
        '
        Me.picNewElementName.BackColor = System.Drawing.Color.Transparent
        Me.picNewElementName.Image = My.Resources.Resources.pin_blue
        Me.picNewElementName.Location = New System.Drawing.Point(268, 138)
        Me.picNewElementName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNewElementName.Name = "picNewElementName"
        Me.picNewElementName.Size = New System.Drawing.Size(16, 16)
        Me.picNewElementName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNewElementName.TabIndex = 133
        Me.picNewElementName.TabStop = False
        '
        'txtNewElementName
        '
        Me.txtNewElementName.Location = New System.Drawing.Point(290, 136)
        Me.txtNewElementName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtNewElementName.Name = "txtNewElementName"
        Me.txtNewElementName.Size = New System.Drawing.Size(196, 20)
        Me.txtNewElementName.TabIndex = 130
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(285, 114)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(125, 20)
        Me.KryptonLabel5.TabIndex = 134
        Me.KryptonLabel5.Values.Text = "New Element Name :"
        '
        'picOldElementName
        '
        Me.picOldElementName.BackColor = System.Drawing.Color.Transparent
        Me.picOldElementName.Image = My.Resources.Resources.pin_blue
        Me.picOldElementName.Location = New System.Drawing.Point(10, 138)
        Me.picOldElementName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOldElementName.Name = "picOldElementName"
        Me.picOldElementName.Size = New System.Drawing.Size(16, 16)
        Me.picOldElementName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOldElementName.TabIndex = 130
        Me.picOldElementName.TabStop = False
        '
        'txtOldElementName
        '
        Me.txtOldElementName.Location = New System.Drawing.Point(32, 136)
        Me.txtOldElementName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOldElementName.Name = "txtOldElementName"
        Me.txtOldElementName.Size = New System.Drawing.Size(196, 20)
        Me.txtOldElementName.TabIndex = 129
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(27, 114)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel4.TabIndex = 131
        Me.KryptonLabel4.Values.Text = "Old Element Name :"
        '
        'picBrowseXMLfile
        '
        Me.picBrowseXMLfile.BackColor = System.Drawing.Color.Transparent
        Me.picBrowseXMLfile.Image = My.Resources.Resources.pin_blue
        Me.picBrowseXMLfile.Location = New System.Drawing.Point(10, 42)
        Me.picBrowseXMLfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBrowseXMLfile.Name = "picBrowseXMLfile"
        Me.picBrowseXMLfile.Size = New System.Drawing.Size(16, 16)
        Me.picBrowseXMLfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBrowseXMLfile.TabIndex = 127
        Me.picBrowseXMLfile.TabStop = False
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(32, 40)
        Me.txtXMLfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(454, 20)
        Me.txtXMLfile.TabIndex = 125
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 18)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(95, 20)
        Me.KryptonLabel3.TabIndex = 128
        Me.KryptonLabel3.Values.Text = "XML Input File :"
        '
        'cmdBrowseXMLfile
        '
        Me.cmdBrowseXMLfile.AutoSize = True
        Me.cmdBrowseXMLfile.Location = New System.Drawing.Point(492, 36)
        Me.cmdBrowseXMLfile.Name = "cmdBrowseXMLfile"
        Me.cmdBrowseXMLfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXMLfile.TabIndex = 126
        Me.cmdBrowseXMLfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXMLfile.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_xml
        Me.PictureBox1.Location = New System.Drawing.Point(48, 297)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(436, 304)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 304)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(381, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_xml
        Me.picIcon.Location = New System.Drawing.Point(12, 297)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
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
        'frmCommandXMLformat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(559, 341)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandXMLformat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XMLformat Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageFormat.ResumeLayout(False)
        Me.pageFormat.PerformLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRename, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRename.ResumeLayout(False)
        Me.pageRename.PerformLayout()
        CType(Me.picInstance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLoutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNewElementName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOldElementName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrowseXMLfile, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXML As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picXML As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picXMLoutput As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkAppend As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageFormat As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageRename As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picBrowseXMLfile As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseXMLfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picInstance As System.Windows.Forms.PictureBox
    Friend WithEvents txtInstance As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picXMLoutputFile As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLoutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseXMLoutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picNewElementName As System.Windows.Forms.PictureBox
    Friend WithEvents txtNewElementName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picOldElementName As System.Windows.Forms.PictureBox
    Friend WithEvents txtOldElementName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
End Class
