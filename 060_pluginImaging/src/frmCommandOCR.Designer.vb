<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandOCR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkEnableFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navFile = New System.Windows.Forms.GroupBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picOutput = New System.Windows.Forms.PictureBox()
        Me.chkEnableVariable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navVariable = New System.Windows.Forms.GroupBox()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.linkDownload = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbLanguage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.navFile.SuspendLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navVariable.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnableFile)
        Me.KryptonPanel.Controls.Add(Me.navFile)
        Me.KryptonPanel.Controls.Add(Me.chkEnableVariable)
        Me.KryptonPanel.Controls.Add(Me.navVariable)
        Me.KryptonPanel.Controls.Add(Me.KryptonLinkLabel1)
        Me.KryptonPanel.Controls.Add(Me.linkDownload)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.cmbLanguage)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.txtSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.picIconSmall)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 436)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnableFile
        '
        Me.chkEnableFile.Location = New System.Drawing.Point(335, 300)
        Me.chkEnableFile.Name = "chkEnableFile"
        Me.chkEnableFile.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableFile.TabIndex = 6
        Me.chkEnableFile.Values.Text = "Enable"
        '
        'navFile
        '
        Me.navFile.BackColor = System.Drawing.Color.Transparent
        Me.navFile.Controls.Add(Me.KryptonLabel3)
        Me.navFile.Controls.Add(Me.txtOutput)
        Me.navFile.Controls.Add(Me.cmdBrowseOutput)
        Me.navFile.Controls.Add(Me.picOutput)
        Me.navFile.Enabled = False
        Me.navFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navFile.Location = New System.Drawing.Point(11, 303)
        Me.navFile.Name = "navFile"
        Me.navFile.Size = New System.Drawing.Size(389, 79)
        Me.navFile.TabIndex = 189
        Me.navFile.TabStop = False
        Me.navFile.Text = "Save to File"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(27, 23)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel3.TabIndex = 168
        Me.KryptonLabel3.Values.Text = "Output textfile :"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(31, 45)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(312, 20)
        Me.txtOutput.TabIndex = 7
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(349, 41)
        Me.cmdBrowseOutput.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 8
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'picOutput
        '
        Me.picOutput.BackColor = System.Drawing.Color.Transparent
        Me.picOutput.Image = My.Resources.Resources.pin_blue
        Me.picOutput.Location = New System.Drawing.Point(9, 47)
        Me.picOutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(16, 16)
        Me.picOutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput.TabIndex = 184
        Me.picOutput.TabStop = False
        '
        'chkEnableVariable
        '
        Me.chkEnableVariable.Location = New System.Drawing.Point(335, 209)
        Me.chkEnableVariable.Name = "chkEnableVariable"
        Me.chkEnableVariable.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableVariable.TabIndex = 3
        Me.chkEnableVariable.Values.Text = "Enable"
        '
        'navVariable
        '
        Me.navVariable.BackColor = System.Drawing.Color.Transparent
        Me.navVariable.Controls.Add(Me.cmdReloadVariables)
        Me.navVariable.Controls.Add(Me.KryptonLabel4)
        Me.navVariable.Controls.Add(Me.cmbVarName)
        Me.navVariable.Enabled = False
        Me.navVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navVariable.Location = New System.Drawing.Point(11, 212)
        Me.navVariable.Name = "navVariable"
        Me.navVariable.Size = New System.Drawing.Size(389, 85)
        Me.navVariable.TabIndex = 188
        Me.navVariable.TabStop = False
        Me.navVariable.Text = "Save to Variable"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(350, 27)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 5
        Me.cmdReloadVariables.Values.Image = My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(29, 34)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel4.TabIndex = 135
        Me.KryptonLabel4.Values.Text = "Variable Name :"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(31, 56)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(343, 21)
        Me.cmbVarName.TabIndex = 4
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(265, 176)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(135, 20)
        Me.KryptonLinkLabel1.TabIndex = 181
        Me.KryptonLinkLabel1.Values.Text = "Tesseract-OCR website"
        '
        'linkDownload
        '
        Me.linkDownload.Location = New System.Drawing.Point(28, 176)
        Me.linkDownload.Name = "linkDownload"
        Me.linkDownload.Size = New System.Drawing.Size(150, 20)
        Me.linkDownload.TabIndex = 179
        Me.linkDownload.Values.Text = "Download Language Files"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(375, 31)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 1
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.DropDownWidth = 299
        Me.cmbLanguage.Items.AddRange(New Object() {"afr (Afrikaans)", "amh (Amharic)", "ara (Arabic)", "asm (Assamese)", "aze (Azerbaijani)", "aze_cyrl (Azerbaijani - Cyrilic)", "bel (Belarusian)", "ben (Bengali)", "bod (Tibetan)", "bos (Bosnian)", "bul (Bulgarian)", "cat (Catalan; Valencian)", "ceb (Cebuano)", "ces (Czech)", "chi_sim (Chinese - Simplified)", "chi_tra (Chinese - Traditional)", "chr (Cherokee)", "cym (Welsh)", "dan (Danish)", "dan_frak (Danish - Fraktur)", "deu (German)", "deu_frak (German - Fraktur)", "dzo (Dzongkha)", "ell (Greek, Modern (1453-))", "eng (English)", "enm (English, Middle (1100-1500))", "epo (Esperanto)", "equ (Math / equation detection module)", "est (Estonian)", "eus (Basque)", "fas (Persian)", "fin (Finnish)", "fra (French)", "frk (Frankish)", "frm (French, Middle (ca.1400-1600))", "gle (Irish)", "glg (Galician)", "grc (Greek, Ancient (to 1453))", "guj (Gujarati)", "hat (Haitian; Haitian Creole)", "heb (Hebrew)", "hin (Hindi)", "hrv (Croatian)", "hun (Hungarian)", "iku (Inuktitut)", "ind (Indonesian)", "isl (Icelandic)", "ita (Italian)", "ita_old (Italian - Old)", "jav (Javanese)", "jpn (Japanese)", "kan (Kannada)", "kat (Georgian)", "kat_old (Georgian - Old)", "kaz (Kazakh)", "khm (Central Khmer)", "kir (Kirghiz; Kyrgyz)", "kor (Korean)", "kur (Kurdish)", "lao (Lao)", "lat (Latin)", "lav (Latvian)", "lit (Lithuanian)", "mal (Malayalam)", "mar (Marathi)", "mkd (Macedonian)", "mlt (Maltese)", "msa (Malay)", "mya (Burmese)", "nep (Nepali)", "nld (Dutch; Flemish)", "nor (Norwegian)", "ori (Oriya)", "osd (Orientation and script detection module)", "pan (Panjabi; Punjabi)", "pol (Polish)", "por (Portuguese)", "pus (Pushto; Pashto)", "ron (Romanian; Moldavian; Moldovan)", "rus (Russian)", "san (Sanskrit)", "sin (Sinhala; Sinhalese)", "slk (Slovak)", "slk_frak (Slovak - Fraktur)", "slv (Slovenian)", "spa (Spanish; Castilian)", "spa_old (Spanish; Castilian - Old)", "sqi (Albanian)", "srp (Serbian)", "srp_latn (Serbian - Latin)", "swa (Swahili)", "swe (Swedish)", "syr (Syriac)", "tam (Tamil)", "tel (Telugu)", "tgk (Tajik)", "tgl (Tagalog)", "tha (Thai)", "tir (Tigrinya)", "tur (Turkish)", "uig (Uighur; Uyghur)", "ukr (Ukrainian)", "urd (Urdu)", "uzb (Uzbek)", "uzb_cyrl (Uzbek - Cyrilic)", "vie (Vietnamese)", "yid (Yiddish)"})
        Me.cmbLanguage.Location = New System.Drawing.Point(32, 83)
        Me.cmbLanguage.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(140, 21)
        Me.cmbLanguage.TabIndex = 2
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 13)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel1.TabIndex = 176
        Me.KryptonLabel1.Values.Text = "Image file :"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel8.Location = New System.Drawing.Point(27, 110)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(293, 58)
        Me.KryptonLabel8.TabIndex = 180
        Me.KryptonLabel8.Values.Text = "You need language files for OCR to work!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Download and put in: {installdir}" & Global.Microsoft.VisualBasic.ChrW(92) & "Tools" & Global.Microsoft.VisualBasic.ChrW(92) & "TessData"
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(33, 35)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(336, 20)
        Me.txtSource.TabIndex = 0
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(28, 61)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel7.TabIndex = 178
        Me.KryptonLabel7.Values.Text = "Language :"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(11, 37)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 175
        Me.picSource.TabStop = False
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = My.Resources.Resources.document_orientation_landscape1
        Me.picIconSmall.Location = New System.Drawing.Point(50, 392)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 172
        Me.picIconSmall.TabStop = False
        Me.picIconSmall.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 399)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 399)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(233, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.document_orientation_landscape
        Me.picIcon.Location = New System.Drawing.Point(12, 392)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 171
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandOCR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandOCR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties: OCR"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.navFile.ResumeLayout(False)
        Me.navFile.PerformLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navVariable.ResumeLayout(False)
        Me.navVariable.PerformLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents picIconSmall As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As PictureBox
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtOutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutput As PictureBox
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents linkDownload As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents cmbLanguage As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableVariable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableFile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navFile As GroupBox
    Friend WithEvents navVariable As GroupBox
End Class
