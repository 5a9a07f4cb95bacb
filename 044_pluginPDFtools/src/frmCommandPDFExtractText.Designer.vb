<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPDFExtractText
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
        Me.chkEnableFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navFile = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutput = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnableVariable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navVariable = New System.Windows.Forms.GroupBox()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkOCR = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSource1 = New System.Windows.Forms.PictureBox()
        Me.txtSourcefile1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseSource1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtToPage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFromPage = New System.Windows.Forms.PictureBox()
        Me.picToPage = New System.Windows.Forms.PictureBox()
        Me.txtFromPage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelLanguage = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.linkDownload = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cmbLanguage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.navFile.SuspendLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navVariable.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFromPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picToPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLanguage.SuspendLayout()
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnableFile)
        Me.KryptonPanel.Controls.Add(Me.navFile)
        Me.KryptonPanel.Controls.Add(Me.chkEnableVariable)
        Me.KryptonPanel.Controls.Add(Me.navVariable)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.chkOCR)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picSource1)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource1)
        Me.KryptonPanel.Controls.Add(Me.txtToPage)
        Me.KryptonPanel.Controls.Add(Me.picFromPage)
        Me.KryptonPanel.Controls.Add(Me.picToPage)
        Me.KryptonPanel.Controls.Add(Me.txtFromPage)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.panelLanguage)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 452)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnableFile
        '
        Me.chkEnableFile.Location = New System.Drawing.Point(335, 321)
        Me.chkEnableFile.Name = "chkEnableFile"
        Me.chkEnableFile.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableFile.TabIndex = 11
        Me.chkEnableFile.Values.Text = "Enable"
        '
        'navFile
        '
        Me.navFile.BackColor = System.Drawing.Color.Transparent
        Me.navFile.Controls.Add(Me.KryptonLabel2)
        Me.navFile.Controls.Add(Me.txtOutput)
        Me.navFile.Controls.Add(Me.picOutput)
        Me.navFile.Controls.Add(Me.cmdBrowseOutput)
        Me.navFile.Enabled = False
        Me.navFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navFile.Location = New System.Drawing.Point(12, 324)
        Me.navFile.Name = "navFile"
        Me.navFile.Size = New System.Drawing.Size(388, 75)
        Me.navFile.TabIndex = 184
        Me.navFile.TabStop = False
        Me.navFile.Text = "Save to File"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 20)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel2.TabIndex = 164
        Me.KryptonLabel2.Values.Text = "Output textfile :"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(33, 42)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(312, 23)
        Me.txtOutput.TabIndex = 12
        '
        'picOutput
        '
        Me.picOutput.BackColor = System.Drawing.Color.Transparent
        Me.picOutput.Image = Global.pluginPDFtools.My.Resources.Resources.pin_blue
        Me.picOutput.Location = New System.Drawing.Point(11, 44)
        Me.picOutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(16, 16)
        Me.picOutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput.TabIndex = 163
        Me.picOutput.TabStop = False
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(351, 38)
        Me.cmdBrowseOutput.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 13
        Me.cmdBrowseOutput.Values.Image = Global.pluginPDFtools.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'chkEnableVariable
        '
        Me.chkEnableVariable.Location = New System.Drawing.Point(335, 234)
        Me.chkEnableVariable.Name = "chkEnableVariable"
        Me.chkEnableVariable.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableVariable.TabIndex = 8
        Me.chkEnableVariable.Values.Text = "Enable"
        '
        'navVariable
        '
        Me.navVariable.BackColor = System.Drawing.Color.Transparent
        Me.navVariable.Controls.Add(Me.cmdReloadVariables)
        Me.navVariable.Controls.Add(Me.cmbVarName)
        Me.navVariable.Controls.Add(Me.KryptonLabel4)
        Me.navVariable.Enabled = False
        Me.navVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navVariable.Location = New System.Drawing.Point(12, 237)
        Me.navVariable.Name = "navVariable"
        Me.navVariable.Size = New System.Drawing.Size(388, 81)
        Me.navVariable.TabIndex = 183
        Me.navVariable.TabStop = False
        Me.navVariable.Text = "Save to variable"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(354, 25)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdReloadVariables, "refresh variables")
        Me.cmdReloadVariables.Values.Image = Global.pluginPDFtools.My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(33, 50)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(345, 21)
        Me.cmbVarName.TabIndex = 9
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(31, 28)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel4.TabIndex = 132
        Me.KryptonLabel4.Values.Text = "Variable Name :"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel6.Location = New System.Drawing.Point(319, 108)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(87, 22)
        Me.KryptonLabel6.TabIndex = 171
        Me.KryptonLabel6.Values.Text = "(0 is last page)"
        '
        'chkOCR
        '
        Me.chkOCR.Location = New System.Drawing.Point(36, 108)
        Me.chkOCR.Name = "chkOCR"
        Me.chkOCR.Size = New System.Drawing.Size(71, 20)
        Me.chkOCR.TabIndex = 6
        Me.chkOCR.Values.Text = "Use OCR"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.pluginPDFtools.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(14, 82)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 181
        Me.picPassword.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(36, 80)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(164, 23)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(32, 58)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLabel9.TabIndex = 182
        Me.KryptonLabel9.Values.Text = "Password (optional) :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginPDFtools.My.Resources.Resources.il_pdftools
        Me.picIcon.Location = New System.Drawing.Point(12, 408)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 160
        Me.picIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picIcon, "Powered by iText")
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 415)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(233, 25)
        Me.cmdOk.TabIndex = 14
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 415)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picSource1
        '
        Me.picSource1.BackColor = System.Drawing.Color.Transparent
        Me.picSource1.Image = Global.pluginPDFtools.My.Resources.Resources.pin_blue
        Me.picSource1.Location = New System.Drawing.Point(14, 34)
        Me.picSource1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource1.Name = "picSource1"
        Me.picSource1.Size = New System.Drawing.Size(16, 16)
        Me.picSource1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource1.TabIndex = 161
        Me.picSource1.TabStop = False
        '
        'txtSourcefile1
        '
        Me.txtSourcefile1.Location = New System.Drawing.Point(36, 32)
        Me.txtSourcefile1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile1.Name = "txtSourcefile1"
        Me.txtSourcefile1.Size = New System.Drawing.Size(333, 23)
        Me.txtSourcefile1.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(32, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel1.TabIndex = 162
        Me.KryptonLabel1.Values.Text = "PDF sourcefile :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(231, 84)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(61, 20)
        Me.KryptonLabel5.TabIndex = 170
        Me.KryptonLabel5.Values.Text = "To page :"
        '
        'cmdBrowseSource1
        '
        Me.cmdBrowseSource1.AutoSize = True
        Me.cmdBrowseSource1.Location = New System.Drawing.Point(375, 28)
        Me.cmdBrowseSource1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource1.Name = "cmdBrowseSource1"
        Me.cmdBrowseSource1.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource1.TabIndex = 2
        Me.cmdBrowseSource1.Values.Image = Global.pluginPDFtools.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource1.Values.Text = ""
        '
        'txtToPage
        '
        Me.txtToPage.Location = New System.Drawing.Point(322, 84)
        Me.txtToPage.Name = "txtToPage"
        Me.txtToPage.Size = New System.Drawing.Size(78, 23)
        Me.txtToPage.TabIndex = 5
        Me.txtToPage.Text = "0"
        '
        'picFromPage
        '
        Me.picFromPage.BackColor = System.Drawing.Color.Transparent
        Me.picFromPage.Image = Global.pluginPDFtools.My.Resources.Resources.pin_blue
        Me.picFromPage.Location = New System.Drawing.Point(300, 60)
        Me.picFromPage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFromPage.Name = "picFromPage"
        Me.picFromPage.Size = New System.Drawing.Size(16, 16)
        Me.picFromPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFromPage.TabIndex = 165
        Me.picFromPage.TabStop = False
        '
        'picToPage
        '
        Me.picToPage.BackColor = System.Drawing.Color.Transparent
        Me.picToPage.Image = Global.pluginPDFtools.My.Resources.Resources.pin_blue
        Me.picToPage.Location = New System.Drawing.Point(300, 86)
        Me.picToPage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picToPage.Name = "picToPage"
        Me.picToPage.Size = New System.Drawing.Size(16, 16)
        Me.picToPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picToPage.TabIndex = 169
        Me.picToPage.TabStop = False
        '
        'txtFromPage
        '
        Me.txtFromPage.Location = New System.Drawing.Point(322, 58)
        Me.txtFromPage.Name = "txtFromPage"
        Me.txtFromPage.Size = New System.Drawing.Size(78, 23)
        Me.txtFromPage.TabIndex = 4
        Me.txtFromPage.Text = "1"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(217, 58)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel3.TabIndex = 166
        Me.KryptonLabel3.Values.Text = "From page :"
        '
        'panelLanguage
        '
        Me.panelLanguage.Controls.Add(Me.KryptonLinkLabel1)
        Me.panelLanguage.Controls.Add(Me.linkDownload)
        Me.panelLanguage.Controls.Add(Me.cmbLanguage)
        Me.panelLanguage.Controls.Add(Me.KryptonLabel8)
        Me.panelLanguage.Controls.Add(Me.KryptonLabel7)
        Me.panelLanguage.Enabled = False
        Me.panelLanguage.Location = New System.Drawing.Point(12, 123)
        Me.panelLanguage.Name = "panelLanguage"
        Me.panelLanguage.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelLanguage.Size = New System.Drawing.Size(388, 107)
        Me.panelLanguage.TabIndex = 179
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(232, 56)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(135, 20)
        Me.KryptonLinkLabel1.TabIndex = 181
        Me.ToolTip1.SetToolTip(Me.KryptonLinkLabel1, "Visit Tesseract-OCR Website")
        Me.KryptonLinkLabel1.Values.Text = "Tesseract-OCR website"
        '
        'linkDownload
        '
        Me.linkDownload.Location = New System.Drawing.Point(232, 82)
        Me.linkDownload.Name = "linkDownload"
        Me.linkDownload.Size = New System.Drawing.Size(150, 20)
        Me.linkDownload.TabIndex = 179
        Me.ToolTip1.SetToolTip(Me.linkDownload, "Download Language Files")
        Me.linkDownload.Values.Text = "Download Language Files"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.DropDownWidth = 299
        Me.cmbLanguage.Items.AddRange(New Object() {"afr (Afrikaans)", "amh (Amharic)", "ara (Arabic)", "asm (Assamese)", "aze (Azerbaijani)", "aze_cyrl (Azerbaijani - Cyrilic)", "bel (Belarusian)", "ben (Bengali)", "bod (Tibetan)", "bos (Bosnian)", "bul (Bulgarian)", "cat (Catalan; Valencian)", "ceb (Cebuano)", "ces (Czech)", "chi_sim (Chinese - Simplified)", "chi_tra (Chinese - Traditional)", "chr (Cherokee)", "cym (Welsh)", "dan (Danish)", "dan_frak (Danish - Fraktur)", "deu (German)", "deu_frak (German - Fraktur)", "dzo (Dzongkha)", "ell (Greek, Modern (1453-))", "eng (English)", "enm (English, Middle (1100-1500))", "epo (Esperanto)", "equ (Math / equation detection module)", "est (Estonian)", "eus (Basque)", "fas (Persian)", "fin (Finnish)", "fra (French)", "frk (Frankish)", "frm (French, Middle (ca.1400-1600))", "gle (Irish)", "glg (Galician)", "grc (Greek, Ancient (to 1453))", "guj (Gujarati)", "hat (Haitian; Haitian Creole)", "heb (Hebrew)", "hin (Hindi)", "hrv (Croatian)", "hun (Hungarian)", "iku (Inuktitut)", "ind (Indonesian)", "isl (Icelandic)", "ita (Italian)", "ita_old (Italian - Old)", "jav (Javanese)", "jpn (Japanese)", "kan (Kannada)", "kat (Georgian)", "kat_old (Georgian - Old)", "kaz (Kazakh)", "khm (Central Khmer)", "kir (Kirghiz; Kyrgyz)", "kor (Korean)", "kur (Kurdish)", "lao (Lao)", "lat (Latin)", "lav (Latvian)", "lit (Lithuanian)", "mal (Malayalam)", "mar (Marathi)", "mkd (Macedonian)", "mlt (Maltese)", "msa (Malay)", "mya (Burmese)", "nep (Nepali)", "nld (Dutch; Flemish)", "nor (Norwegian)", "ori (Oriya)", "osd (Orientation and script detection module)", "pan (Panjabi; Punjabi)", "pol (Polish)", "por (Portuguese)", "pus (Pushto; Pashto)", "ron (Romanian; Moldavian; Moldovan)", "rus (Russian)", "san (Sanskrit)", "sin (Sinhala; Sinhalese)", "slk (Slovak)", "slk_frak (Slovak - Fraktur)", "slv (Slovenian)", "spa (Spanish; Castilian)", "spa_old (Spanish; Castilian - Old)", "sqi (Albanian)", "srp (Serbian)", "srp_latn (Serbian - Latin)", "swa (Swahili)", "swe (Swedish)", "syr (Syriac)", "tam (Tamil)", "tel (Telugu)", "tgk (Tajik)", "tgl (Tagalog)", "tha (Thai)", "tir (Tigrinya)", "tur (Turkish)", "uig (Uighur; Uyghur)", "ukr (Ukrainian)", "urd (Urdu)", "uzb (Uzbek)", "uzb_cyrl (Uzbek - Cyrilic)", "vie (Vietnamese)", "yid (Yiddish)"})
        Me.cmbLanguage.Location = New System.Drawing.Point(41, 26)
        Me.cmbLanguage.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(140, 21)
        Me.cmbLanguage.TabIndex = 7
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel8.Location = New System.Drawing.Point(36, 47)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(199, 58)
        Me.KryptonLabel8.TabIndex = 180
        Me.KryptonLabel8.Values.Text = "You need language files for OCR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to work! Download and put in:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{installdir}\T" & _
    "ools\TessData"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(37, 4)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel7.TabIndex = 178
        Me.KryptonLabel7.Values.Text = "Language :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandPDFExtractText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPDFExtractText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF_ExtractText Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.navFile.ResumeLayout(False)
        Me.navFile.PerformLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navVariable.ResumeLayout(False)
        Me.navVariable.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFromPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picToPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLanguage.ResumeLayout(False)
        Me.panelLanguage.PerformLayout()
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtToPage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picToPage As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFromPage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFromPage As PictureBox
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutput As PictureBox
    Friend WithEvents cmdBrowseSource1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourcefile1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableFile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnableVariable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkOCR As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelLanguage As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbLanguage As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents linkDownload As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents navFile As GroupBox
    Friend WithEvents navVariable As GroupBox
End Class
