<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandXslTransform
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
        Me.chkProcesVariables = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAddDeclaration = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picNewlineHandling = New System.Windows.Forms.PictureBox()
        Me.cmbNewlineHandling = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkIndent = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEnableDocumentFunction = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picDTDprocessing = New System.Windows.Forms.PictureBox()
        Me.cmbDTDprocessing = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCLwriter = New System.Windows.Forms.PictureBox()
        Me.cmbCLwriter = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCLreader = New System.Windows.Forms.PictureBox()
        Me.cmbCLreader = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.cmbTextEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkScript = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picXMLoutput = New System.Windows.Forms.PictureBox()
        Me.txtXMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picStylesheet = New System.Windows.Forms.PictureBox()
        Me.txtStylesheet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseStylesheet = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picXMLinput = New System.Windows.Forms.PictureBox()
        Me.txtXMLinput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseXMLinput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picNewlineHandling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNewlineHandling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDTDprocessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDTDprocessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCLwriter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCLwriter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCLreader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCLreader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTextEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStylesheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLinput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkProcesVariables)
        Me.KryptonPanel.Controls.Add(Me.chkAddDeclaration)
        Me.KryptonPanel.Controls.Add(Me.picNewlineHandling)
        Me.KryptonPanel.Controls.Add(Me.cmbNewlineHandling)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.chkIndent)
        Me.KryptonPanel.Controls.Add(Me.chkEnableDocumentFunction)
        Me.KryptonPanel.Controls.Add(Me.picDTDprocessing)
        Me.KryptonPanel.Controls.Add(Me.cmbDTDprocessing)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picCLwriter)
        Me.KryptonPanel.Controls.Add(Me.cmbCLwriter)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picCLreader)
        Me.KryptonPanel.Controls.Add(Me.cmbCLreader)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.picEncoding)
        Me.KryptonPanel.Controls.Add(Me.cmbTextEncoding)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.chkScript)
        Me.KryptonPanel.Controls.Add(Me.picXMLoutput)
        Me.KryptonPanel.Controls.Add(Me.txtXMLoutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseXMLoutput)
        Me.KryptonPanel.Controls.Add(Me.picStylesheet)
        Me.KryptonPanel.Controls.Add(Me.txtStylesheet)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseStylesheet)
        Me.KryptonPanel.Controls.Add(Me.picXMLinput)
        Me.KryptonPanel.Controls.Add(Me.txtXMLinput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseXMLinput)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(493, 455)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkProcesVariables
        '
        Me.chkProcesVariables.Location = New System.Drawing.Point(317, 172)
        Me.chkProcesVariables.Name = "chkProcesVariables"
        Me.chkProcesVariables.Size = New System.Drawing.Size(133, 20)
        Me.chkProcesVariables.TabIndex = 5
        Me.chkProcesVariables.Values.Text = "Pre-proces variables"
        '
        'chkAddDeclaration
        '
        Me.chkAddDeclaration.Location = New System.Drawing.Point(274, 387)
        Me.chkAddDeclaration.Name = "chkAddDeclaration"
        Me.chkAddDeclaration.Size = New System.Drawing.Size(139, 20)
        Me.chkAddDeclaration.TabIndex = 13
        Me.chkAddDeclaration.Values.Text = "Add XML Declaration"
        '
        'picNewlineHandling
        '
        Me.picNewlineHandling.BackColor = System.Drawing.Color.Transparent
        Me.picNewlineHandling.Image = My.Resources.Resources.pin_blue
        Me.picNewlineHandling.Location = New System.Drawing.Point(252, 336)
        Me.picNewlineHandling.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNewlineHandling.Name = "picNewlineHandling"
        Me.picNewlineHandling.Size = New System.Drawing.Size(16, 16)
        Me.picNewlineHandling.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNewlineHandling.TabIndex = 195
        Me.picNewlineHandling.TabStop = False
        '
        'cmbNewlineHandling
        '
        Me.cmbNewlineHandling.DropDownWidth = 300
        Me.cmbNewlineHandling.Items.AddRange(New Object() {"None", "Entitize", "Replace"})
        Me.cmbNewlineHandling.Location = New System.Drawing.Point(274, 334)
        Me.cmbNewlineHandling.Name = "cmbNewlineHandling"
        Me.cmbNewlineHandling.Size = New System.Drawing.Size(176, 21)
        Me.cmbNewlineHandling.TabIndex = 11
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(137, 334)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(112, 20)
        Me.KryptonLabel7.TabIndex = 194
        Me.KryptonLabel7.Values.Text = "Newline handling :"
        '
        'chkIndent
        '
        Me.chkIndent.Checked = True
        Me.chkIndent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIndent.Location = New System.Drawing.Point(274, 361)
        Me.chkIndent.Name = "chkIndent"
        Me.chkIndent.Size = New System.Drawing.Size(59, 20)
        Me.chkIndent.TabIndex = 12
        Me.chkIndent.Values.Text = "Indent"
        '
        'chkEnableDocumentFunction
        '
        Me.chkEnableDocumentFunction.Location = New System.Drawing.Point(32, 198)
        Me.chkEnableDocumentFunction.Name = "chkEnableDocumentFunction"
        Me.chkEnableDocumentFunction.Size = New System.Drawing.Size(167, 20)
        Me.chkEnableDocumentFunction.TabIndex = 6
        Me.chkEnableDocumentFunction.Values.Text = "Enable document function"
        '
        'picDTDprocessing
        '
        Me.picDTDprocessing.BackColor = System.Drawing.Color.Transparent
        Me.picDTDprocessing.Image = My.Resources.Resources.pin_blue
        Me.picDTDprocessing.Location = New System.Drawing.Point(252, 89)
        Me.picDTDprocessing.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDTDprocessing.Name = "picDTDprocessing"
        Me.picDTDprocessing.Size = New System.Drawing.Size(16, 16)
        Me.picDTDprocessing.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDTDprocessing.TabIndex = 190
        Me.picDTDprocessing.TabStop = False
        '
        'cmbDTDprocessing
        '
        Me.cmbDTDprocessing.DropDownWidth = 300
        Me.cmbDTDprocessing.Items.AddRange(New Object() {"Ignore", "Parse", "Prohibit"})
        Me.cmbDTDprocessing.Location = New System.Drawing.Point(274, 87)
        Me.cmbDTDprocessing.Name = "cmbDTDprocessing"
        Me.cmbDTDprocessing.Size = New System.Drawing.Size(176, 21)
        Me.cmbDTDprocessing.TabIndex = 188
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(147, 88)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel6.TabIndex = 189
        Me.KryptonLabel6.Values.Text = "DTD processing :"
        '
        'picCLwriter
        '
        Me.picCLwriter.BackColor = System.Drawing.Color.Transparent
        Me.picCLwriter.Image = My.Resources.Resources.pin_blue
        Me.picCLwriter.Location = New System.Drawing.Point(252, 282)
        Me.picCLwriter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCLwriter.Name = "picCLwriter"
        Me.picCLwriter.Size = New System.Drawing.Size(16, 16)
        Me.picCLwriter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCLwriter.TabIndex = 187
        Me.picCLwriter.TabStop = False
        '
        'cmbCLwriter
        '
        Me.cmbCLwriter.DropDownWidth = 300
        Me.cmbCLwriter.Items.AddRange(New Object() {"Auto", "Document", "Fragment"})
        Me.cmbCLwriter.Location = New System.Drawing.Point(274, 280)
        Me.cmbCLwriter.Name = "cmbCLwriter"
        Me.cmbCLwriter.Size = New System.Drawing.Size(176, 21)
        Me.cmbCLwriter.TabIndex = 9
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(131, 281)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(118, 20)
        Me.KryptonLabel5.TabIndex = 186
        Me.KryptonLabel5.Values.Text = "Conformance level :"
        '
        'picCLreader
        '
        Me.picCLreader.BackColor = System.Drawing.Color.Transparent
        Me.picCLreader.Image = My.Resources.Resources.pin_blue
        Me.picCLreader.Location = New System.Drawing.Point(252, 62)
        Me.picCLreader.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCLreader.Name = "picCLreader"
        Me.picCLreader.Size = New System.Drawing.Size(16, 16)
        Me.picCLreader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCLreader.TabIndex = 184
        Me.picCLreader.TabStop = False
        '
        'cmbCLreader
        '
        Me.cmbCLreader.DropDownWidth = 300
        Me.cmbCLreader.Items.AddRange(New Object() {"Auto", "Document", "Fragment"})
        Me.cmbCLreader.Location = New System.Drawing.Point(274, 60)
        Me.cmbCLreader.Name = "cmbCLreader"
        Me.cmbCLreader.Size = New System.Drawing.Size(176, 21)
        Me.cmbCLreader.TabIndex = 182
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(131, 61)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(118, 20)
        Me.KryptonLabel4.TabIndex = 183
        Me.KryptonLabel4.Values.Text = "Conformance level :"
        '
        'picEncoding
        '
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(252, 309)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 181
        Me.picEncoding.TabStop = False
        '
        'cmbTextEncoding
        '
        Me.cmbTextEncoding.DropDownWidth = 300
        Me.cmbTextEncoding.Location = New System.Drawing.Point(274, 307)
        Me.cmbTextEncoding.Name = "cmbTextEncoding"
        Me.cmbTextEncoding.Size = New System.Drawing.Size(176, 21)
        Me.cmbTextEncoding.TabIndex = 10
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(182, 307)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel8.TabIndex = 180
        Me.KryptonLabel8.Values.Text = "Encoding :"
        '
        'chkScript
        '
        Me.chkScript.Location = New System.Drawing.Point(32, 172)
        Me.chkScript.Name = "chkScript"
        Me.chkScript.Size = New System.Drawing.Size(258, 20)
        Me.chkScript.TabIndex = 4
        Me.chkScript.Values.Text = "Enable support for embedded script blocks"
        '
        'picXMLoutput
        '
        Me.picXMLoutput.BackColor = System.Drawing.Color.Transparent
        Me.picXMLoutput.Image = My.Resources.Resources.pin_blue
        Me.picXMLoutput.Location = New System.Drawing.Point(10, 256)
        Me.picXMLoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLoutput.Name = "picXMLoutput"
        Me.picXMLoutput.Size = New System.Drawing.Size(16, 16)
        Me.picXMLoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLoutput.TabIndex = 135
        Me.picXMLoutput.TabStop = False
        '
        'txtXMLoutput
        '
        Me.txtXMLoutput.Location = New System.Drawing.Point(32, 254)
        Me.txtXMLoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLoutput.Name = "txtXMLoutput"
        Me.txtXMLoutput.Size = New System.Drawing.Size(418, 20)
        Me.txtXMLoutput.TabIndex = 7
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 232)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel3.TabIndex = 136
        Me.KryptonLabel3.Values.Text = "Output File :"
        '
        'cmdBrowseXMLoutput
        '
        Me.cmdBrowseXMLoutput.AutoSize = True
        Me.cmdBrowseXMLoutput.Location = New System.Drawing.Point(456, 250)
        Me.cmdBrowseXMLoutput.Name = "cmdBrowseXMLoutput"
        Me.cmdBrowseXMLoutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXMLoutput.TabIndex = 8
        Me.cmdBrowseXMLoutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXMLoutput.Values.Text = ""
        '
        'picStylesheet
        '
        Me.picStylesheet.BackColor = System.Drawing.Color.Transparent
        Me.picStylesheet.Image = My.Resources.Resources.pin_blue
        Me.picStylesheet.Location = New System.Drawing.Point(10, 148)
        Me.picStylesheet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStylesheet.Name = "picStylesheet"
        Me.picStylesheet.Size = New System.Drawing.Size(16, 16)
        Me.picStylesheet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStylesheet.TabIndex = 131
        Me.picStylesheet.TabStop = False
        '
        'txtStylesheet
        '
        Me.txtStylesheet.Location = New System.Drawing.Point(32, 146)
        Me.txtStylesheet.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtStylesheet.Name = "txtStylesheet"
        Me.txtStylesheet.Size = New System.Drawing.Size(418, 20)
        Me.txtStylesheet.TabIndex = 2
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(27, 124)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel2.TabIndex = 132
        Me.KryptonLabel2.Values.Text = "Xsl stylesheet :"
        '
        'cmdBrowseStylesheet
        '
        Me.cmdBrowseStylesheet.AutoSize = True
        Me.cmdBrowseStylesheet.Location = New System.Drawing.Point(456, 142)
        Me.cmdBrowseStylesheet.Name = "cmdBrowseStylesheet"
        Me.cmdBrowseStylesheet.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseStylesheet.TabIndex = 3
        Me.cmdBrowseStylesheet.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseStylesheet.Values.Text = ""
        '
        'picXMLinput
        '
        Me.picXMLinput.BackColor = System.Drawing.Color.Transparent
        Me.picXMLinput.Image = My.Resources.Resources.pin_blue
        Me.picXMLinput.Location = New System.Drawing.Point(10, 36)
        Me.picXMLinput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLinput.Name = "picXMLinput"
        Me.picXMLinput.Size = New System.Drawing.Size(16, 16)
        Me.picXMLinput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLinput.TabIndex = 127
        Me.picXMLinput.TabStop = False
        '
        'txtXMLinput
        '
        Me.txtXMLinput.Location = New System.Drawing.Point(32, 34)
        Me.txtXMLinput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtXMLinput.Name = "txtXMLinput"
        Me.txtXMLinput.Size = New System.Drawing.Size(418, 20)
        Me.txtXMLinput.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(27, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel1.TabIndex = 128
        Me.KryptonLabel1.Values.Text = "XML input file :"
        '
        'cmdBrowseXMLinput
        '
        Me.cmdBrowseXMLinput.AutoSize = True
        Me.cmdBrowseXMLinput.Location = New System.Drawing.Point(456, 30)
        Me.cmdBrowseXMLinput.Name = "cmdBrowseXMLinput"
        Me.cmdBrowseXMLinput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXMLinput.TabIndex = 1
        Me.cmdBrowseXMLinput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseXMLinput.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.xsl_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 411)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 124
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(370, 418)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 418)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(315, 25)
        Me.cmdOk.TabIndex = 14
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.xsl_32
        Me.picIcon.Location = New System.Drawing.Point(12, 411)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 123
        Me.picIcon.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandXslTransform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandXslTransform"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XslTransform Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picNewlineHandling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNewlineHandling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDTDprocessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDTDprocessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCLwriter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCLwriter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCLreader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCLreader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTextEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStylesheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLinput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents picXMLoutput As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseXMLoutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picStylesheet As System.Windows.Forms.PictureBox
    Friend WithEvents txtStylesheet As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseStylesheet As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picXMLinput As System.Windows.Forms.PictureBox
    Friend WithEvents txtXMLinput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseXMLinput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkScript As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTextEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picCLreader As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCLreader As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picCLwriter As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCLwriter As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDTDprocessing As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDTDprocessing As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableDocumentFunction As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIndent As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picNewlineHandling As System.Windows.Forms.PictureBox
    Friend WithEvents cmbNewlineHandling As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAddDeclaration As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkProcesVariables As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
