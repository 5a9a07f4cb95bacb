Imports ComponentFactory.Krypton.Toolkit

Partial Class frmCommandPDFpublish
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmCommandPDFpublish))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.page1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkDownloadEntirePDF = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkTOC = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkTHUMBS = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEMAIL = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSHARE = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPRINT = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkPDF = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkDOWNLOAD = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSETTINGS = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCLOSE = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkHELP = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSOUND = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkZOOM = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFULLSCREEN = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAUTOFLIP = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNOTES = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSEARCH = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkBOOKMARK = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkHIGHLIGHT = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBrandingURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBrandingURL = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseBrandingLogo = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBrandingLogo = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBrandingLogo = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseTextColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWindowColor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWindowColor = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBGcolor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBGcolor = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAutoFlipDelay = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAutoFlipDelay = New System.Windows.Forms.PictureBox()
        Me.chkAutoFlipStart = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFilpArrows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFullscreenStartup = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cmdBrowseIni = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picExecutable = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtExecutable = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtIni = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIni = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseExecutable = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.page2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.KryptonLabel30 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPHtemplate = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPHlogo = New System.Windows.Forms.PictureBox()
        Me.txtPHlogo = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbFHengine = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonButton3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picFHengine = New System.Windows.Forms.PictureBox()
        Me.chkFHshowStdOut = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFHquality = New System.Windows.Forms.PictureBox()
        Me.txtFHurl = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFHurl = New System.Windows.Forms.PictureBox()
        Me.cmbFHquality = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFHtemplate = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFHlanguage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFHlanguage = New System.Windows.Forms.PictureBox()
        Me.txtFHdescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFHdescription = New System.Windows.Forms.PictureBox()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picFHbg2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel29 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkFHdownload = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonButton4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkFHautoflip = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHprint = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkFHselecttext = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHsearch = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtFHbg2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkFHtoc = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHbookmark = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picFHbg1 = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkFHfullscreen = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHzoom = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel26 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkFHthumbnails = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHshare = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtFHbg1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkFHannotation = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHhome = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel27 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkFHaudio = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHsearchable = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHimportLinks = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFHimportToc = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelDownloadURL = New System.Windows.Forms.Panel()
        Me.KryptonLabel28 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFHdownloadurl = New System.Windows.Forms.PictureBox()
        Me.txtFHdownloadURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLinkLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseOutputdirectory = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutputdirectory = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputdirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmbFHflipstyle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFHflipstyle = New System.Windows.Forms.PictureBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.page1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page1.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.picBrandingURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrandingLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWindowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBGcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutoFlipDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExecutable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.page2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage4.SuspendLayout()
        CType(Me.picPHtemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPHlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFHengine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHengine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHquality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHurl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFHquality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFHtemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFHlanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHlanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHdescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.picFHbg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHbg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDownloadURL.SuspendLayout()
        CType(Me.picFHdownloadurl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputdirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFHflipstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFHflipstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picTimeout)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.txtTimeout)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutputdirectory)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel14)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtName)
        Me.KryptonPanel.Controls.Add(Me.picOutputdirectory)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel15)
        Me.KryptonPanel.Controls.Add(Me.txtOutputdirectory)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.KryptonPanel.Size = New System.Drawing.Size(559, 666)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(12, 165)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.page1, Me.page2})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(535, 448)
        Me.navMain.TabIndex = 169
        Me.navMain.Text = "KryptonNavigator2"
        '
        'page1
        '
        Me.page1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page1.Controls.Add(Me.KryptonNavigator1)
        Me.page1.Controls.Add(Me.KryptonLinkLabel1)
        Me.page1.Controls.Add(Me.cmdBrowseIni)
        Me.page1.Controls.Add(Me.picExecutable)
        Me.page1.Controls.Add(Me.KryptonLabel16)
        Me.page1.Controls.Add(Me.txtExecutable)
        Me.page1.Controls.Add(Me.txtIni)
        Me.page1.Controls.Add(Me.KryptonLabel3)
        Me.page1.Controls.Add(Me.KryptonButton1)
        Me.page1.Controls.Add(Me.picIni)
        Me.page1.Controls.Add(Me.cmdBrowseExecutable)
        Me.page1.Flags = 65534
        Me.page1.LastVisibleSet = True
        Me.page1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(533, 421)
        Me.page1.Text = "ePageCreator"
        Me.page1.ToolTipTitle = "Page ToolTip"
        Me.page1.UniqueName = "BE53E5C88DFB4C21A2BFF301F7714E02"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.AllowPageReorder = False
        Me.KryptonNavigator1.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Location = New System.Drawing.Point(30, 120)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2, Me.KryptonPage3})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(490, 271)
        Me.KryptonNavigator1.TabIndex = 157
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkDownloadEntirePDF)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage1.Controls.Add(Me.chkTOC)
        Me.KryptonPage1.Controls.Add(Me.chkTHUMBS)
        Me.KryptonPage1.Controls.Add(Me.chkEMAIL)
        Me.KryptonPage1.Controls.Add(Me.chkSHARE)
        Me.KryptonPage1.Controls.Add(Me.chkPRINT)
        Me.KryptonPage1.Controls.Add(Me.chkPDF)
        Me.KryptonPage1.Controls.Add(Me.chkDOWNLOAD)
        Me.KryptonPage1.Controls.Add(Me.chkSETTINGS)
        Me.KryptonPage1.Controls.Add(Me.chkCLOSE)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(488, 244)
        Me.KryptonPage1.Text = "Left Menu Settings"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "234D634E29344C3341848F99E05FEA3F"
        '
        'chkDownloadEntirePDF
        '
        Me.chkDownloadEntirePDF.Location = New System.Drawing.Point(135, 37)
        Me.chkDownloadEntirePDF.Name = "chkDownloadEntirePDF"
        Me.chkDownloadEntirePDF.Size = New System.Drawing.Size(139, 20)
        Me.chkDownloadEntirePDF.TabIndex = 15
        Me.chkDownloadEntirePDF.Values.Text = "Download entire PDF"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel5.Location = New System.Drawing.Point(381, 207)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(97, 26)
        Me.KryptonLabel5.TabIndex = 27
        Me.KryptonLabel5.Values.Text = "visible options"
        '
        'chkTOC
        '
        Me.chkTOC.Location = New System.Drawing.Point(11, 11)
        Me.chkTOC.Name = "chkTOC"
        Me.chkTOC.Size = New System.Drawing.Size(118, 20)
        Me.chkTOC.TabIndex = 9
        Me.chkTOC.Values.Text = "Table of contents"
        '
        'chkTHUMBS
        '
        Me.chkTHUMBS.Location = New System.Drawing.Point(11, 37)
        Me.chkTHUMBS.Name = "chkTHUMBS"
        Me.chkTHUMBS.Size = New System.Drawing.Size(86, 20)
        Me.chkTHUMBS.TabIndex = 10
        Me.chkTHUMBS.Values.Text = "Thumbnails"
        '
        'chkEMAIL
        '
        Me.chkEMAIL.Location = New System.Drawing.Point(11, 63)
        Me.chkEMAIL.Name = "chkEMAIL"
        Me.chkEMAIL.Size = New System.Drawing.Size(53, 20)
        Me.chkEMAIL.TabIndex = 11
        Me.chkEMAIL.Values.Text = "Email"
        '
        'chkSHARE
        '
        Me.chkSHARE.Location = New System.Drawing.Point(11, 89)
        Me.chkSHARE.Name = "chkSHARE"
        Me.chkSHARE.Size = New System.Drawing.Size(54, 20)
        Me.chkSHARE.TabIndex = 12
        Me.chkSHARE.Values.Text = "Share"
        '
        'chkPRINT
        '
        Me.chkPRINT.Location = New System.Drawing.Point(11, 117)
        Me.chkPRINT.Name = "chkPRINT"
        Me.chkPRINT.Size = New System.Drawing.Size(49, 20)
        Me.chkPRINT.TabIndex = 13
        Me.chkPRINT.Values.Text = "Print"
        '
        'chkPDF
        '
        Me.chkPDF.Location = New System.Drawing.Point(135, 11)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(45, 20)
        Me.chkPDF.TabIndex = 14
        Me.chkPDF.Values.Text = "PDF"
        '
        'chkDOWNLOAD
        '
        Me.chkDOWNLOAD.Location = New System.Drawing.Point(135, 63)
        Me.chkDOWNLOAD.Name = "chkDOWNLOAD"
        Me.chkDOWNLOAD.Size = New System.Drawing.Size(79, 20)
        Me.chkDOWNLOAD.TabIndex = 16
        Me.chkDOWNLOAD.Values.Text = "Download"
        '
        'chkSETTINGS
        '
        Me.chkSETTINGS.Location = New System.Drawing.Point(135, 89)
        Me.chkSETTINGS.Name = "chkSETTINGS"
        Me.chkSETTINGS.Size = New System.Drawing.Size(67, 20)
        Me.chkSETTINGS.TabIndex = 17
        Me.chkSETTINGS.Values.Text = "Settings"
        '
        'chkCLOSE
        '
        Me.chkCLOSE.Location = New System.Drawing.Point(135, 117)
        Me.chkCLOSE.Name = "chkCLOSE"
        Me.chkCLOSE.Size = New System.Drawing.Size(53, 20)
        Me.chkCLOSE.TabIndex = 18
        Me.chkCLOSE.Values.Text = "Close"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPage2.Controls.Add(Me.chkHELP)
        Me.KryptonPage2.Controls.Add(Me.chkSOUND)
        Me.KryptonPage2.Controls.Add(Me.chkZOOM)
        Me.KryptonPage2.Controls.Add(Me.chkFULLSCREEN)
        Me.KryptonPage2.Controls.Add(Me.chkAUTOFLIP)
        Me.KryptonPage2.Controls.Add(Me.chkNOTES)
        Me.KryptonPage2.Controls.Add(Me.chkSEARCH)
        Me.KryptonPage2.Controls.Add(Me.chkBOOKMARK)
        Me.KryptonPage2.Controls.Add(Me.chkHIGHLIGHT)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(488, 244)
        Me.KryptonPage2.Text = "Top Menu Settings"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "FC89D72D213647F66198A0E9D83588EA"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel6.Location = New System.Drawing.Point(381, 207)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(97, 26)
        Me.KryptonLabel6.TabIndex = 35
        Me.KryptonLabel6.Values.Text = "visible options"
        '
        'chkHELP
        '
        Me.chkHELP.Location = New System.Drawing.Point(11, 11)
        Me.chkHELP.Name = "chkHELP"
        Me.chkHELP.Size = New System.Drawing.Size(49, 20)
        Me.chkHELP.TabIndex = 19
        Me.chkHELP.Values.Text = "Help"
        '
        'chkSOUND
        '
        Me.chkSOUND.Location = New System.Drawing.Point(134, 91)
        Me.chkSOUND.Name = "chkSOUND"
        Me.chkSOUND.Size = New System.Drawing.Size(59, 20)
        Me.chkSOUND.TabIndex = 27
        Me.chkSOUND.Values.Text = "Sound"
        '
        'chkZOOM
        '
        Me.chkZOOM.Location = New System.Drawing.Point(11, 37)
        Me.chkZOOM.Name = "chkZOOM"
        Me.chkZOOM.Size = New System.Drawing.Size(56, 20)
        Me.chkZOOM.TabIndex = 20
        Me.chkZOOM.Values.Text = "Zoom"
        '
        'chkFULLSCREEN
        '
        Me.chkFULLSCREEN.Location = New System.Drawing.Point(134, 65)
        Me.chkFULLSCREEN.Name = "chkFULLSCREEN"
        Me.chkFULLSCREEN.Size = New System.Drawing.Size(78, 20)
        Me.chkFULLSCREEN.TabIndex = 26
        Me.chkFULLSCREEN.Values.Text = "Fullscreen"
        '
        'chkAUTOFLIP
        '
        Me.chkAUTOFLIP.Location = New System.Drawing.Point(11, 65)
        Me.chkAUTOFLIP.Name = "chkAUTOFLIP"
        Me.chkAUTOFLIP.Size = New System.Drawing.Size(67, 20)
        Me.chkAUTOFLIP.TabIndex = 21
        Me.chkAUTOFLIP.Values.Text = "Autoflip"
        '
        'chkNOTES
        '
        Me.chkNOTES.Location = New System.Drawing.Point(134, 37)
        Me.chkNOTES.Name = "chkNOTES"
        Me.chkNOTES.Size = New System.Drawing.Size(56, 20)
        Me.chkNOTES.TabIndex = 25
        Me.chkNOTES.Values.Text = "Notes"
        '
        'chkSEARCH
        '
        Me.chkSEARCH.Location = New System.Drawing.Point(11, 91)
        Me.chkSEARCH.Name = "chkSEARCH"
        Me.chkSEARCH.Size = New System.Drawing.Size(60, 20)
        Me.chkSEARCH.TabIndex = 22
        Me.chkSEARCH.Values.Text = "Search"
        '
        'chkBOOKMARK
        '
        Me.chkBOOKMARK.Location = New System.Drawing.Point(134, 11)
        Me.chkBOOKMARK.Name = "chkBOOKMARK"
        Me.chkBOOKMARK.Size = New System.Drawing.Size(79, 20)
        Me.chkBOOKMARK.TabIndex = 24
        Me.chkBOOKMARK.Values.Text = "Bookmark"
        '
        'chkHIGHLIGHT
        '
        Me.chkHIGHLIGHT.Location = New System.Drawing.Point(11, 117)
        Me.chkHIGHLIGHT.Name = "chkHIGHLIGHT"
        Me.chkHIGHLIGHT.Size = New System.Drawing.Size(74, 20)
        Me.chkHIGHLIGHT.TabIndex = 23
        Me.chkHIGHLIGHT.Values.Text = "Highlight"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPage3.Controls.Add(Me.txtBrandingURL)
        Me.KryptonPage3.Controls.Add(Me.picBrandingURL)
        Me.KryptonPage3.Controls.Add(Me.cmdBrowseBrandingLogo)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPage3.Controls.Add(Me.txtBrandingLogo)
        Me.KryptonPage3.Controls.Add(Me.picBrandingLogo)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPage3.Controls.Add(Me.txtPassword)
        Me.KryptonPage3.Controls.Add(Me.picPassword)
        Me.KryptonPage3.Controls.Add(Me.KryptonButton2)
        Me.KryptonPage3.Controls.Add(Me.cmdBrowseTextColor)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPage3.Controls.Add(Me.txtWindowColor)
        Me.KryptonPage3.Controls.Add(Me.picWindowColor)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPage3.Controls.Add(Me.txtBGcolor)
        Me.KryptonPage3.Controls.Add(Me.picBGcolor)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPage3.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPage3.Controls.Add(Me.txtAutoFlipDelay)
        Me.KryptonPage3.Controls.Add(Me.picAutoFlipDelay)
        Me.KryptonPage3.Controls.Add(Me.chkAutoFlipStart)
        Me.KryptonPage3.Controls.Add(Me.chkFilpArrows)
        Me.KryptonPage3.Controls.Add(Me.chkFullscreenStartup)
        Me.KryptonPage3.Flags = 65534
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(488, 244)
        Me.KryptonPage3.Text = "Other Settings"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "EF3D2314CEF847DF20A647532641D9B3"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(29, 190)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel13.TabIndex = 202
        Me.KryptonLabel13.Values.Text = "Branding URL :"
        '
        'txtBrandingURL
        '
        Me.txtBrandingURL.Location = New System.Drawing.Point(33, 212)
        Me.txtBrandingURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBrandingURL.Name = "txtBrandingURL"
        Me.txtBrandingURL.Size = New System.Drawing.Size(444, 20)
        Me.txtBrandingURL.TabIndex = 39
        '
        'picBrandingURL
        '
        Me.picBrandingURL.BackColor = System.Drawing.Color.Transparent
        Me.picBrandingURL.Image = My.Resources.Resources.pin_blue
        Me.picBrandingURL.Location = New System.Drawing.Point(11, 215)
        Me.picBrandingURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBrandingURL.Name = "picBrandingURL"
        Me.picBrandingURL.Size = New System.Drawing.Size(16, 16)
        Me.picBrandingURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBrandingURL.TabIndex = 201
        Me.picBrandingURL.TabStop = False
        '
        'cmdBrowseBrandingLogo
        '
        Me.cmdBrowseBrandingLogo.AutoSize = True
        Me.cmdBrowseBrandingLogo.Location = New System.Drawing.Point(452, 160)
        Me.cmdBrowseBrandingLogo.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseBrandingLogo.Name = "cmdBrowseBrandingLogo"
        Me.cmdBrowseBrandingLogo.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseBrandingLogo.TabIndex = 38
        Me.cmdBrowseBrandingLogo.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseBrandingLogo.Values.Text = ""
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(29, 142)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel12.TabIndex = 200
        Me.KryptonLabel12.Values.Text = "Branding logo :"
        '
        'txtBrandingLogo
        '
        Me.txtBrandingLogo.Location = New System.Drawing.Point(33, 164)
        Me.txtBrandingLogo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBrandingLogo.Name = "txtBrandingLogo"
        Me.txtBrandingLogo.Size = New System.Drawing.Size(413, 20)
        Me.txtBrandingLogo.TabIndex = 37
        '
        'picBrandingLogo
        '
        Me.picBrandingLogo.BackColor = System.Drawing.Color.Transparent
        Me.picBrandingLogo.Image = My.Resources.Resources.pin_blue
        Me.picBrandingLogo.Location = New System.Drawing.Point(11, 167)
        Me.picBrandingLogo.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBrandingLogo.Name = "picBrandingLogo"
        Me.picBrandingLogo.Size = New System.Drawing.Size(16, 16)
        Me.picBrandingLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBrandingLogo.TabIndex = 199
        Me.picBrandingLogo.TabStop = False
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(290, 112)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel11.TabIndex = 198
        Me.KryptonLabel11.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(294, 134)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(183, 20)
        Me.txtPassword.TabIndex = 36
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(272, 136)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 197
        Me.picPassword.TabStop = False
        '
        'KryptonButton2
        '
        Me.KryptonButton2.Location = New System.Drawing.Point(453, 82)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.Size = New System.Drawing.Size(24, 24)
        Me.KryptonButton2.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.KryptonButton2, "Select Color")
        Me.KryptonButton2.Values.Image = My.Resources.Resources.painters_palette
        Me.KryptonButton2.Values.Text = ""
        '
        'cmdBrowseTextColor
        '
        Me.cmdBrowseTextColor.Location = New System.Drawing.Point(453, 31)
        Me.cmdBrowseTextColor.Name = "cmdBrowseTextColor"
        Me.cmdBrowseTextColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseTextColor.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.cmdBrowseTextColor, "Select Color")
        Me.cmdBrowseTextColor.Values.Image = My.Resources.Resources.painters_palette
        Me.cmdBrowseTextColor.Values.Text = ""
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(290, 64)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel10.TabIndex = 196
        Me.KryptonLabel10.Values.Text = "Window color :"
        '
        'txtWindowColor
        '
        Me.txtWindowColor.Location = New System.Drawing.Point(294, 86)
        Me.txtWindowColor.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWindowColor.Name = "txtWindowColor"
        Me.txtWindowColor.Size = New System.Drawing.Size(152, 20)
        Me.txtWindowColor.TabIndex = 34
        '
        'picWindowColor
        '
        Me.picWindowColor.BackColor = System.Drawing.Color.Transparent
        Me.picWindowColor.Image = My.Resources.Resources.pin_blue
        Me.picWindowColor.Location = New System.Drawing.Point(272, 88)
        Me.picWindowColor.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWindowColor.Name = "picWindowColor"
        Me.picWindowColor.Size = New System.Drawing.Size(16, 16)
        Me.picWindowColor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWindowColor.TabIndex = 195
        Me.picWindowColor.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(290, 13)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(113, 20)
        Me.KryptonLabel9.TabIndex = 194
        Me.KryptonLabel9.Values.Text = "Background color :"
        '
        'txtBGcolor
        '
        Me.txtBGcolor.Location = New System.Drawing.Point(294, 35)
        Me.txtBGcolor.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBGcolor.Name = "txtBGcolor"
        Me.txtBGcolor.Size = New System.Drawing.Size(152, 20)
        Me.txtBGcolor.TabIndex = 32
        '
        'picBGcolor
        '
        Me.picBGcolor.BackColor = System.Drawing.Color.Transparent
        Me.picBGcolor.Image = My.Resources.Resources.pin_blue
        Me.picBGcolor.Location = New System.Drawing.Point(272, 37)
        Me.picBGcolor.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBGcolor.Name = "picBGcolor"
        Me.picBGcolor.Size = New System.Drawing.Size(16, 16)
        Me.picBGcolor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBGcolor.TabIndex = 193
        Me.picBGcolor.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(173, 91)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel8.TabIndex = 192
        Me.KryptonLabel8.Values.Text = "sec."
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(33, 91)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(46, 20)
        Me.KryptonLabel7.TabIndex = 191
        Me.KryptonLabel7.Values.Text = "delay :"
        '
        'txtAutoFlipDelay
        '
        Me.txtAutoFlipDelay.Enabled = False
        Me.txtAutoFlipDelay.Location = New System.Drawing.Point(105, 90)
        Me.txtAutoFlipDelay.Name = "txtAutoFlipDelay"
        Me.txtAutoFlipDelay.Size = New System.Drawing.Size(65, 20)
        Me.txtAutoFlipDelay.TabIndex = 31
        Me.txtAutoFlipDelay.Text = "5"
        Me.txtAutoFlipDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picAutoFlipDelay
        '
        Me.picAutoFlipDelay.BackColor = System.Drawing.Color.Transparent
        Me.picAutoFlipDelay.Enabled = False
        Me.picAutoFlipDelay.Image = My.Resources.Resources.pin_blue
        Me.picAutoFlipDelay.Location = New System.Drawing.Point(83, 93)
        Me.picAutoFlipDelay.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAutoFlipDelay.Name = "picAutoFlipDelay"
        Me.picAutoFlipDelay.Size = New System.Drawing.Size(16, 16)
        Me.picAutoFlipDelay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAutoFlipDelay.TabIndex = 190
        Me.picAutoFlipDelay.TabStop = False
        '
        'chkAutoFlipStart
        '
        Me.chkAutoFlipStart.Location = New System.Drawing.Point(14, 65)
        Me.chkAutoFlipStart.Name = "chkAutoFlipStart"
        Me.chkAutoFlipStart.Size = New System.Drawing.Size(96, 20)
        Me.chkAutoFlipStart.TabIndex = 30
        Me.chkAutoFlipStart.Values.Text = "Start Autoflip"
        '
        'chkFilpArrows
        '
        Me.chkFilpArrows.Location = New System.Drawing.Point(14, 39)
        Me.chkFilpArrows.Name = "chkFilpArrows"
        Me.chkFilpArrows.Size = New System.Drawing.Size(113, 20)
        Me.chkFilpArrows.TabIndex = 29
        Me.chkFilpArrows.Values.Text = "Show flip arrows"
        '
        'chkFullscreenStartup
        '
        Me.chkFullscreenStartup.Location = New System.Drawing.Point(14, 13)
        Me.chkFullscreenStartup.Name = "chkFullscreenStartup"
        Me.chkFullscreenStartup.Size = New System.Drawing.Size(168, 20)
        Me.chkFullscreenStartup.TabIndex = 28
        Me.chkFullscreenStartup.Values.Text = "Ask for Fullscreen on open"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(0, 401)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(533, 20)
        Me.KryptonLinkLabel1.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLinkLabel1.TabIndex = 155
        Me.KryptonLinkLabel1.Values.Text = "This option requires ePageCreator!"
        '
        'cmdBrowseIni
        '
        Me.cmdBrowseIni.AutoSize = True
        Me.cmdBrowseIni.Location = New System.Drawing.Point(495, 77)
        Me.cmdBrowseIni.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseIni.Name = "cmdBrowseIni"
        Me.cmdBrowseIni.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseIni.TabIndex = 10
        Me.cmdBrowseIni.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseIni.Values.Text = ""
        '
        'picExecutable
        '
        Me.picExecutable.BackColor = System.Drawing.Color.Transparent
        Me.picExecutable.Image = My.Resources.Resources.pin_blue
        Me.picExecutable.Location = New System.Drawing.Point(8, 35)
        Me.picExecutable.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExecutable.Name = "picExecutable"
        Me.picExecutable.Size = New System.Drawing.Size(16, 16)
        Me.picExecutable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExecutable.TabIndex = 149
        Me.picExecutable.TabStop = False
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(26, 59)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(167, 20)
        Me.KryptonLabel16.TabIndex = 168
        Me.KryptonLabel16.Values.Text = "ePageCreator configuration :"
        '
        'txtExecutable
        '
        Me.txtExecutable.Location = New System.Drawing.Point(30, 33)
        Me.txtExecutable.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtExecutable.Name = "txtExecutable"
        Me.txtExecutable.Size = New System.Drawing.Size(427, 20)
        Me.txtExecutable.TabIndex = 5
        '
        'txtIni
        '
        Me.txtIni.Location = New System.Drawing.Point(30, 81)
        Me.txtIni.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtIni.Name = "txtIni"
        Me.txtIni.Size = New System.Drawing.Size(458, 20)
        Me.txtIni.TabIndex = 9
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(26, 11)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(152, 20)
        Me.KryptonLabel3.TabIndex = 150
        Me.KryptonLabel3.Values.Text = "ePageCreator executable :"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(495, 29)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.KryptonButton1, "Launch ePageCreator")
        Me.KryptonButton1.Values.Image = CType(resources.GetObject("KryptonButton1.Values.Image"), System.Drawing.Image)
        Me.KryptonButton1.Values.Text = ""
        '
        'picIni
        '
        Me.picIni.BackColor = System.Drawing.Color.Transparent
        Me.picIni.Image = My.Resources.Resources.pin_blue
        Me.picIni.Location = New System.Drawing.Point(8, 83)
        Me.picIni.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIni.Name = "picIni"
        Me.picIni.Size = New System.Drawing.Size(16, 16)
        Me.picIni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIni.TabIndex = 167
        Me.picIni.TabStop = False
        '
        'cmdBrowseExecutable
        '
        Me.cmdBrowseExecutable.AutoSize = True
        Me.cmdBrowseExecutable.Location = New System.Drawing.Point(463, 29)
        Me.cmdBrowseExecutable.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseExecutable.Name = "cmdBrowseExecutable"
        Me.cmdBrowseExecutable.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseExecutable.TabIndex = 6
        Me.cmdBrowseExecutable.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseExecutable.Values.Text = ""
        '
        'page2
        '
        Me.page2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.page2.Controls.Add(Me.KryptonNavigator2)
        Me.page2.Controls.Add(Me.KryptonLinkLabel2)
        Me.page2.Flags = 65534
        Me.page2.LastVisibleSet = True
        Me.page2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(533, 421)
        Me.page2.Text = "Flip HTML5"
        Me.page2.ToolTipTitle = "Page ToolTip"
        Me.page2.UniqueName = "DDC2E5868A274AC79284531A0250A4B6"
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.AllowPageReorder = False
        Me.KryptonNavigator2.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage4, Me.KryptonPage5})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(533, 401)
        Me.KryptonNavigator2.TabIndex = 170
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Controls.Add(Me.cmbFHflipstyle)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel19)
        Me.KryptonPage4.Controls.Add(Me.picFHflipstyle)
        Me.KryptonPage4.Controls.Add(Me.Button2)
        Me.KryptonPage4.Controls.Add(Me.Button1)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel30)
        Me.KryptonPage4.Controls.Add(Me.picPHtemplate)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPage4.Controls.Add(Me.picPHlogo)
        Me.KryptonPage4.Controls.Add(Me.txtPHlogo)
        Me.KryptonPage4.Controls.Add(Me.cmbFHengine)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel18)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel24)
        Me.KryptonPage4.Controls.Add(Me.KryptonButton3)
        Me.KryptonPage4.Controls.Add(Me.picFHengine)
        Me.KryptonPage4.Controls.Add(Me.chkFHshowStdOut)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel23)
        Me.KryptonPage4.Controls.Add(Me.picFHquality)
        Me.KryptonPage4.Controls.Add(Me.txtFHurl)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel20)
        Me.KryptonPage4.Controls.Add(Me.picFHurl)
        Me.KryptonPage4.Controls.Add(Me.cmbFHquality)
        Me.KryptonPage4.Controls.Add(Me.cmbFHtemplate)
        Me.KryptonPage4.Controls.Add(Me.cmbFHlanguage)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel22)
        Me.KryptonPage4.Controls.Add(Me.KryptonLabel21)
        Me.KryptonPage4.Controls.Add(Me.picFHlanguage)
        Me.KryptonPage4.Controls.Add(Me.txtFHdescription)
        Me.KryptonPage4.Controls.Add(Me.picFHdescription)
        Me.KryptonPage4.Flags = 65534
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(531, 374)
        Me.KryptonPage4.Text = "Configuration"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "6E47005DCA3F48E8818C0A226FD8A13D"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(224, 327)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(186, 23)
        Me.Button2.TabIndex = 208
        Me.Button2.Text = "Read2Binary image"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 327)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(186, 23)
        Me.Button1.TabIndex = 207
        Me.Button1.Text = "Read2Binary settings.txt"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'KryptonLabel30
        '
        Me.KryptonLabel30.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.KryptonLabel30.Location = New System.Drawing.Point(329, 29)
        Me.KryptonLabel30.Name = "KryptonLabel30"
        Me.KryptonLabel30.Size = New System.Drawing.Size(53, 22)
        Me.KryptonLabel30.TabIndex = 206
        Me.KryptonLabel30.Values.Text = "5 is best"
        '
        'picPHtemplate
        '
        Me.picPHtemplate.BackColor = System.Drawing.Color.Transparent
        Me.picPHtemplate.Image = My.Resources.Resources.pin_blue
        Me.picPHtemplate.Location = New System.Drawing.Point(10, 81)
        Me.picPHtemplate.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPHtemplate.Name = "picPHtemplate"
        Me.picPHtemplate.Size = New System.Drawing.Size(16, 16)
        Me.picPHtemplate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPHtemplate.TabIndex = 180
        Me.picPHtemplate.TabStop = False
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(28, 57)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel17.TabIndex = 181
        Me.KryptonLabel17.Values.Text = "Template :"
        '
        'picPHlogo
        '
        Me.picPHlogo.BackColor = System.Drawing.Color.Transparent
        Me.picPHlogo.Image = My.Resources.Resources.pin_blue
        Me.picPHlogo.Location = New System.Drawing.Point(10, 130)
        Me.picPHlogo.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPHlogo.Name = "picPHlogo"
        Me.picPHlogo.Size = New System.Drawing.Size(16, 16)
        Me.picPHlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPHlogo.TabIndex = 183
        Me.picPHlogo.TabStop = False
        '
        'txtPHlogo
        '
        Me.txtPHlogo.Location = New System.Drawing.Point(32, 128)
        Me.txtPHlogo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPHlogo.Name = "txtPHlogo"
        Me.txtPHlogo.Size = New System.Drawing.Size(459, 20)
        Me.txtPHlogo.TabIndex = 47
        '
        'cmbFHengine
        '
        Me.cmbFHengine.DropDownWidth = 181
        Me.cmbFHengine.Items.AddRange(New Object() {"Quick PDF", "PDF to PNG"})
        Me.cmbFHengine.Location = New System.Drawing.Point(32, 224)
        Me.cmbFHengine.Name = "cmbFHengine"
        Me.cmbFHengine.Size = New System.Drawing.Size(179, 21)
        Me.cmbFHengine.TabIndex = 50
        Me.cmbFHengine.Text = "Quick PDF"
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(28, 106)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel18.TabIndex = 184
        Me.KryptonLabel18.Values.Text = "Embedded logo :"
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(28, 202)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel24.TabIndex = 205
        Me.KryptonLabel24.Values.Text = "Render engine :"
        '
        'KryptonButton3
        '
        Me.KryptonButton3.AutoSize = True
        Me.KryptonButton3.Location = New System.Drawing.Point(497, 124)
        Me.KryptonButton3.Name = "KryptonButton3"
        Me.KryptonButton3.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton3.TabIndex = 48
        Me.KryptonButton3.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.KryptonButton3.Values.Text = ""
        '
        'picFHengine
        '
        Me.picFHengine.BackColor = System.Drawing.Color.Transparent
        Me.picFHengine.Image = My.Resources.Resources.pin_blue
        Me.picFHengine.Location = New System.Drawing.Point(10, 226)
        Me.picFHengine.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHengine.Name = "picFHengine"
        Me.picFHengine.Size = New System.Drawing.Size(16, 16)
        Me.picFHengine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHengine.TabIndex = 204
        Me.picFHengine.TabStop = False
        '
        'chkFHshowStdOut
        '
        Me.chkFHshowStdOut.Location = New System.Drawing.Point(454, 330)
        Me.chkFHshowStdOut.Name = "chkFHshowStdOut"
        Me.chkFHshowStdOut.Size = New System.Drawing.Size(68, 20)
        Me.chkFHshowStdOut.TabIndex = 42
        Me.chkFHshowStdOut.Values.Text = "Verbose"
        Me.chkFHshowStdOut.Visible = False
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(28, 154)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel23.TabIndex = 202
        Me.KryptonLabel23.Values.Text = "Logo url :"
        '
        'picFHquality
        '
        Me.picFHquality.BackColor = System.Drawing.Color.Transparent
        Me.picFHquality.Image = My.Resources.Resources.pin_blue
        Me.picFHquality.Location = New System.Drawing.Point(221, 33)
        Me.picFHquality.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHquality.Name = "picFHquality"
        Me.picFHquality.Size = New System.Drawing.Size(16, 16)
        Me.picFHquality.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHquality.TabIndex = 188
        Me.picFHquality.TabStop = False
        '
        'txtFHurl
        '
        Me.txtFHurl.Location = New System.Drawing.Point(32, 176)
        Me.txtFHurl.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFHurl.Name = "txtFHurl"
        Me.txtFHurl.Size = New System.Drawing.Size(459, 20)
        Me.txtFHurl.TabIndex = 49
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(239, 9)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel20.TabIndex = 189
        Me.KryptonLabel20.Values.Text = "Quality :"
        '
        'picFHurl
        '
        Me.picFHurl.BackColor = System.Drawing.Color.Transparent
        Me.picFHurl.Image = My.Resources.Resources.pin_blue
        Me.picFHurl.Location = New System.Drawing.Point(10, 178)
        Me.picFHurl.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHurl.Name = "picFHurl"
        Me.picFHurl.Size = New System.Drawing.Size(16, 16)
        Me.picFHurl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHurl.TabIndex = 201
        Me.picFHurl.TabStop = False
        '
        'cmbFHquality
        '
        Me.cmbFHquality.DropDownWidth = 181
        Me.cmbFHquality.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbFHquality.Location = New System.Drawing.Point(243, 31)
        Me.cmbFHquality.Name = "cmbFHquality"
        Me.cmbFHquality.Size = New System.Drawing.Size(80, 21)
        Me.cmbFHquality.TabIndex = 44
        Me.cmbFHquality.Text = "4"
        '
        'cmbFHtemplate
        '
        Me.cmbFHtemplate.DropDownWidth = 181
        Me.cmbFHtemplate.Items.AddRange(New Object() {"Active", "Classical", "Clear", "Handy", "Metro", "Facile", "Float", "Fresh", "Gorgeous", "Lively", "Neat", "Pure", "Simple", "Specific"})
        Me.cmbFHtemplate.Location = New System.Drawing.Point(32, 79)
        Me.cmbFHtemplate.Name = "cmbFHtemplate"
        Me.cmbFHtemplate.Size = New System.Drawing.Size(179, 21)
        Me.cmbFHtemplate.TabIndex = 45
        Me.cmbFHtemplate.Text = "Simple"
        '
        'cmbFHlanguage
        '
        Me.cmbFHlanguage.DropDownWidth = 181
        Me.cmbFHlanguage.Location = New System.Drawing.Point(243, 79)
        Me.cmbFHlanguage.Name = "cmbFHlanguage"
        Me.cmbFHlanguage.Size = New System.Drawing.Size(179, 21)
        Me.cmbFHlanguage.TabIndex = 46
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(239, 57)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel22.TabIndex = 199
        Me.KryptonLabel22.Values.Text = "Language :"
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(28, 9)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(141, 20)
        Me.KryptonLabel21.TabIndex = 195
        Me.KryptonLabel21.Values.Text = "Publication description :"
        '
        'picFHlanguage
        '
        Me.picFHlanguage.BackColor = System.Drawing.Color.Transparent
        Me.picFHlanguage.Image = My.Resources.Resources.pin_blue
        Me.picFHlanguage.Location = New System.Drawing.Point(221, 81)
        Me.picFHlanguage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHlanguage.Name = "picFHlanguage"
        Me.picFHlanguage.Size = New System.Drawing.Size(16, 16)
        Me.picFHlanguage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHlanguage.TabIndex = 198
        Me.picFHlanguage.TabStop = False
        '
        'txtFHdescription
        '
        Me.txtFHdescription.Location = New System.Drawing.Point(32, 31)
        Me.txtFHdescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFHdescription.Name = "txtFHdescription"
        Me.txtFHdescription.Size = New System.Drawing.Size(179, 20)
        Me.txtFHdescription.TabIndex = 43
        '
        'picFHdescription
        '
        Me.picFHdescription.BackColor = System.Drawing.Color.Transparent
        Me.picFHdescription.Image = My.Resources.Resources.pin_blue
        Me.picFHdescription.Location = New System.Drawing.Point(10, 33)
        Me.picFHdescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHdescription.Name = "picFHdescription"
        Me.picFHdescription.Size = New System.Drawing.Size(16, 16)
        Me.picFHdescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHdescription.TabIndex = 194
        Me.picFHdescription.TabStop = False
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.picFHbg2)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel29)
        Me.KryptonPage5.Controls.Add(Me.chkFHdownload)
        Me.KryptonPage5.Controls.Add(Me.KryptonButton4)
        Me.KryptonPage5.Controls.Add(Me.chkFHautoflip)
        Me.KryptonPage5.Controls.Add(Me.chkFHprint)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel25)
        Me.KryptonPage5.Controls.Add(Me.chkFHselecttext)
        Me.KryptonPage5.Controls.Add(Me.chkFHsearch)
        Me.KryptonPage5.Controls.Add(Me.txtFHbg2)
        Me.KryptonPage5.Controls.Add(Me.chkFHtoc)
        Me.KryptonPage5.Controls.Add(Me.chkFHbookmark)
        Me.KryptonPage5.Controls.Add(Me.picFHbg1)
        Me.KryptonPage5.Controls.Add(Me.cmdBrowseColor)
        Me.KryptonPage5.Controls.Add(Me.chkFHfullscreen)
        Me.KryptonPage5.Controls.Add(Me.chkFHzoom)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel26)
        Me.KryptonPage5.Controls.Add(Me.chkFHthumbnails)
        Me.KryptonPage5.Controls.Add(Me.chkFHshare)
        Me.KryptonPage5.Controls.Add(Me.txtFHbg1)
        Me.KryptonPage5.Controls.Add(Me.chkFHannotation)
        Me.KryptonPage5.Controls.Add(Me.chkFHhome)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel27)
        Me.KryptonPage5.Controls.Add(Me.chkFHaudio)
        Me.KryptonPage5.Controls.Add(Me.chkFHsearchable)
        Me.KryptonPage5.Controls.Add(Me.chkFHimportLinks)
        Me.KryptonPage5.Controls.Add(Me.chkFHimportToc)
        Me.KryptonPage5.Controls.Add(Me.panelDownloadURL)
        Me.KryptonPage5.Flags = 65534
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(531, 374)
        Me.KryptonPage5.Text = "Options"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "F8E619ABD0DE43CC6190C340777BEC04"
        '
        'picFHbg2
        '
        Me.picFHbg2.BackColor = System.Drawing.Color.Transparent
        Me.picFHbg2.Image = My.Resources.Resources.pin_blue
        Me.picFHbg2.Location = New System.Drawing.Point(7, 247)
        Me.picFHbg2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHbg2.Name = "picFHbg2"
        Me.picFHbg2.Size = New System.Drawing.Size(16, 16)
        Me.picFHbg2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHbg2.TabIndex = 228
        Me.picFHbg2.TabStop = False
        '
        'KryptonLabel29
        '
        Me.KryptonLabel29.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel29.Location = New System.Drawing.Point(9, 16)
        Me.KryptonLabel29.Name = "KryptonLabel29"
        Me.KryptonLabel29.Size = New System.Drawing.Size(94, 26)
        Me.KryptonLabel29.TabIndex = 240
        Me.KryptonLabel29.Values.Text = "Miscellaneous"
        '
        'chkFHdownload
        '
        Me.chkFHdownload.Location = New System.Drawing.Point(232, 197)
        Me.chkFHdownload.Name = "chkFHdownload"
        Me.chkFHdownload.Size = New System.Drawing.Size(79, 20)
        Me.chkFHdownload.TabIndex = 71
        Me.chkFHdownload.Values.Text = "Download"
        '
        'KryptonButton4
        '
        Me.KryptonButton4.Location = New System.Drawing.Point(175, 241)
        Me.KryptonButton4.Name = "KryptonButton4"
        Me.KryptonButton4.Size = New System.Drawing.Size(24, 24)
        Me.KryptonButton4.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.KryptonButton4, "select color")
        Me.KryptonButton4.Values.Image = CType(resources.GetObject("KryptonButton4.Values.Image"), System.Drawing.Image)
        Me.KryptonButton4.Values.Text = ""
        '
        'chkFHautoflip
        '
        Me.chkFHautoflip.Checked = True
        Me.chkFHautoflip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHautoflip.Location = New System.Drawing.Point(445, 74)
        Me.chkFHautoflip.Name = "chkFHautoflip"
        Me.chkFHautoflip.Size = New System.Drawing.Size(73, 20)
        Me.chkFHautoflip.TabIndex = 70
        Me.chkFHautoflip.Values.Text = "Auto Flip"
        '
        'chkFHprint
        '
        Me.chkFHprint.Checked = True
        Me.chkFHprint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHprint.Location = New System.Drawing.Point(445, 48)
        Me.chkFHprint.Name = "chkFHprint"
        Me.chkFHprint.Size = New System.Drawing.Size(49, 20)
        Me.chkFHprint.TabIndex = 69
        Me.chkFHprint.Values.Text = "Print"
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(25, 223)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(137, 20)
        Me.KryptonLabel25.TabIndex = 227
        Me.KryptonLabel25.Values.Text = "Background color end :"
        '
        'chkFHselecttext
        '
        Me.chkFHselecttext.Location = New System.Drawing.Point(343, 126)
        Me.chkFHselecttext.Name = "chkFHselecttext"
        Me.chkFHselecttext.Size = New System.Drawing.Size(82, 20)
        Me.chkFHselecttext.TabIndex = 67
        Me.chkFHselecttext.Values.Text = "Select Text"
        '
        'chkFHsearch
        '
        Me.chkFHsearch.Checked = True
        Me.chkFHsearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHsearch.Location = New System.Drawing.Point(343, 100)
        Me.chkFHsearch.Name = "chkFHsearch"
        Me.chkFHsearch.Size = New System.Drawing.Size(60, 20)
        Me.chkFHsearch.TabIndex = 66
        Me.chkFHsearch.Values.Text = "Search"
        '
        'txtFHbg2
        '
        Me.txtFHbg2.Location = New System.Drawing.Point(29, 245)
        Me.txtFHbg2.Name = "txtFHbg2"
        Me.txtFHbg2.Size = New System.Drawing.Size(140, 20)
        Me.txtFHbg2.TabIndex = 57
        '
        'chkFHtoc
        '
        Me.chkFHtoc.Checked = True
        Me.chkFHtoc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHtoc.Location = New System.Drawing.Point(343, 74)
        Me.chkFHtoc.Name = "chkFHtoc"
        Me.chkFHtoc.Size = New System.Drawing.Size(47, 20)
        Me.chkFHtoc.TabIndex = 65
        Me.chkFHtoc.Values.Text = "TOC"
        '
        'chkFHbookmark
        '
        Me.chkFHbookmark.Checked = True
        Me.chkFHbookmark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHbookmark.Location = New System.Drawing.Point(343, 152)
        Me.chkFHbookmark.Name = "chkFHbookmark"
        Me.chkFHbookmark.Size = New System.Drawing.Size(79, 20)
        Me.chkFHbookmark.TabIndex = 68
        Me.chkFHbookmark.Values.Text = "Bookmark"
        '
        'picFHbg1
        '
        Me.picFHbg1.BackColor = System.Drawing.Color.Transparent
        Me.picFHbg1.Image = My.Resources.Resources.pin_blue
        Me.picFHbg1.Location = New System.Drawing.Point(8, 199)
        Me.picFHbg1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHbg1.Name = "picFHbg1"
        Me.picFHbg1.Size = New System.Drawing.Size(16, 16)
        Me.picFHbg1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHbg1.TabIndex = 224
        Me.picFHbg1.TabStop = False
        '
        'cmdBrowseColor
        '
        Me.cmdBrowseColor.Location = New System.Drawing.Point(175, 193)
        Me.cmdBrowseColor.Name = "cmdBrowseColor"
        Me.cmdBrowseColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseColor.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmdBrowseColor, "select color")
        Me.cmdBrowseColor.Values.Image = CType(resources.GetObject("cmdBrowseColor.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseColor.Values.Text = ""
        '
        'chkFHfullscreen
        '
        Me.chkFHfullscreen.Checked = True
        Me.chkFHfullscreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHfullscreen.Location = New System.Drawing.Point(232, 152)
        Me.chkFHfullscreen.Name = "chkFHfullscreen"
        Me.chkFHfullscreen.Size = New System.Drawing.Size(78, 20)
        Me.chkFHfullscreen.TabIndex = 63
        Me.chkFHfullscreen.Values.Text = "Fullscreen"
        '
        'chkFHzoom
        '
        Me.chkFHzoom.Checked = True
        Me.chkFHzoom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHzoom.Location = New System.Drawing.Point(343, 48)
        Me.chkFHzoom.Name = "chkFHzoom"
        Me.chkFHzoom.Size = New System.Drawing.Size(56, 20)
        Me.chkFHzoom.TabIndex = 64
        Me.chkFHzoom.Values.Text = "Zoom"
        '
        'KryptonLabel26
        '
        Me.KryptonLabel26.Location = New System.Drawing.Point(25, 175)
        Me.KryptonLabel26.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel26.Name = "KryptonLabel26"
        Me.KryptonLabel26.Size = New System.Drawing.Size(140, 20)
        Me.KryptonLabel26.TabIndex = 223
        Me.KryptonLabel26.Values.Text = "Background color start :"
        '
        'chkFHthumbnails
        '
        Me.chkFHthumbnails.Checked = True
        Me.chkFHthumbnails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHthumbnails.Location = New System.Drawing.Point(232, 126)
        Me.chkFHthumbnails.Name = "chkFHthumbnails"
        Me.chkFHthumbnails.Size = New System.Drawing.Size(86, 20)
        Me.chkFHthumbnails.TabIndex = 62
        Me.chkFHthumbnails.Values.Text = "Thumbnails"
        '
        'chkFHshare
        '
        Me.chkFHshare.Checked = True
        Me.chkFHshare.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHshare.Location = New System.Drawing.Point(232, 100)
        Me.chkFHshare.Name = "chkFHshare"
        Me.chkFHshare.Size = New System.Drawing.Size(54, 20)
        Me.chkFHshare.TabIndex = 61
        Me.chkFHshare.Values.Text = "Share"
        '
        'txtFHbg1
        '
        Me.txtFHbg1.Location = New System.Drawing.Point(29, 197)
        Me.txtFHbg1.Name = "txtFHbg1"
        Me.txtFHbg1.Size = New System.Drawing.Size(140, 20)
        Me.txtFHbg1.TabIndex = 55
        '
        'chkFHannotation
        '
        Me.chkFHannotation.Location = New System.Drawing.Point(232, 74)
        Me.chkFHannotation.Name = "chkFHannotation"
        Me.chkFHannotation.Size = New System.Drawing.Size(85, 20)
        Me.chkFHannotation.TabIndex = 60
        Me.chkFHannotation.Values.Text = "Annotation"
        '
        'chkFHhome
        '
        Me.chkFHhome.Checked = True
        Me.chkFHhome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHhome.Location = New System.Drawing.Point(232, 48)
        Me.chkFHhome.Name = "chkFHhome"
        Me.chkFHhome.Size = New System.Drawing.Size(57, 20)
        Me.chkFHhome.TabIndex = 59
        Me.chkFHhome.Values.Text = "Home"
        '
        'KryptonLabel27
        '
        Me.KryptonLabel27.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel27.Location = New System.Drawing.Point(212, 16)
        Me.KryptonLabel27.Name = "KryptonLabel27"
        Me.KryptonLabel27.Size = New System.Drawing.Size(58, 26)
        Me.KryptonLabel27.TabIndex = 221
        Me.KryptonLabel27.Values.Text = "Buttons"
        '
        'chkFHaudio
        '
        Me.chkFHaudio.Location = New System.Drawing.Point(29, 126)
        Me.chkFHaudio.Name = "chkFHaudio"
        Me.chkFHaudio.Size = New System.Drawing.Size(56, 20)
        Me.chkFHaudio.TabIndex = 54
        Me.chkFHaudio.Values.Text = "Audio"
        '
        'chkFHsearchable
        '
        Me.chkFHsearchable.Checked = True
        Me.chkFHsearchable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHsearchable.Location = New System.Drawing.Point(29, 48)
        Me.chkFHsearchable.Name = "chkFHsearchable"
        Me.chkFHsearchable.Size = New System.Drawing.Size(83, 20)
        Me.chkFHsearchable.TabIndex = 51
        Me.chkFHsearchable.Values.Text = "Searchable"
        '
        'chkFHimportLinks
        '
        Me.chkFHimportLinks.Checked = True
        Me.chkFHimportLinks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHimportLinks.Location = New System.Drawing.Point(29, 100)
        Me.chkFHimportLinks.Name = "chkFHimportLinks"
        Me.chkFHimportLinks.Size = New System.Drawing.Size(88, 20)
        Me.chkFHimportLinks.TabIndex = 53
        Me.chkFHimportLinks.Values.Text = "Import links"
        '
        'chkFHimportToc
        '
        Me.chkFHimportToc.Checked = True
        Me.chkFHimportToc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFHimportToc.Location = New System.Drawing.Point(29, 74)
        Me.chkFHimportToc.Name = "chkFHimportToc"
        Me.chkFHimportToc.Size = New System.Drawing.Size(87, 20)
        Me.chkFHimportToc.TabIndex = 52
        Me.chkFHimportToc.Values.Text = "Import TOC"
        '
        'panelDownloadURL
        '
        Me.panelDownloadURL.BackColor = System.Drawing.Color.Transparent
        Me.panelDownloadURL.Controls.Add(Me.KryptonLabel28)
        Me.panelDownloadURL.Controls.Add(Me.picFHdownloadurl)
        Me.panelDownloadURL.Controls.Add(Me.txtFHdownloadURL)
        Me.panelDownloadURL.Enabled = False
        Me.panelDownloadURL.Location = New System.Drawing.Point(310, 176)
        Me.panelDownloadURL.Name = "panelDownloadURL"
        Me.panelDownloadURL.Size = New System.Drawing.Size(218, 52)
        Me.panelDownloadURL.TabIndex = 241
        '
        'KryptonLabel28
        '
        Me.KryptonLabel28.Location = New System.Drawing.Point(29, -1)
        Me.KryptonLabel28.Name = "KryptonLabel28"
        Me.KryptonLabel28.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel28.TabIndex = 239
        Me.KryptonLabel28.Values.Text = "Download url :"
        '
        'picFHdownloadurl
        '
        Me.picFHdownloadurl.BackColor = System.Drawing.Color.Transparent
        Me.picFHdownloadurl.Image = My.Resources.Resources.pin_blue
        Me.picFHdownloadurl.Location = New System.Drawing.Point(11, 23)
        Me.picFHdownloadurl.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHdownloadurl.Name = "picFHdownloadurl"
        Me.picFHdownloadurl.Size = New System.Drawing.Size(16, 16)
        Me.picFHdownloadurl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHdownloadurl.TabIndex = 238
        Me.picFHdownloadurl.TabStop = False
        '
        'txtFHdownloadURL
        '
        Me.txtFHdownloadURL.Location = New System.Drawing.Point(33, 21)
        Me.txtFHdownloadURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFHdownloadURL.Name = "txtFHdownloadURL"
        Me.txtFHdownloadURL.Size = New System.Drawing.Size(176, 20)
        Me.txtFHdownloadURL.TabIndex = 72
        '
        'KryptonLinkLabel2
        '
        Me.KryptonLinkLabel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLinkLabel2.Location = New System.Drawing.Point(0, 401)
        Me.KryptonLinkLabel2.Name = "KryptonLinkLabel2"
        Me.KryptonLinkLabel2.Size = New System.Drawing.Size(533, 20)
        Me.KryptonLinkLabel2.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonLinkLabel2.TabIndex = 156
        Me.KryptonLinkLabel2.Values.Text = "This option requires Flip HTML5"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(436, 629)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 41
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(397, 133)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 162
        Me.picTimeout.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(39, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel1.TabIndex = 142
        Me.KryptonLabel1.Values.Text = "PDF sourcefile :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 629)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(380, 25)
        Me.cmdOk.TabIndex = 40
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_pdftools
        Me.picIcon.Location = New System.Drawing.Point(12, 622)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 138
        Me.picIcon.TabStop = False
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(419, 130)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(83, 20)
        Me.txtTimeout.TabIndex = 8
        Me.txtTimeout.Text = "900"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdBrowseOutputdirectory
        '
        Me.cmdBrowseOutputdirectory.AutoSize = True
        Me.cmdBrowseOutputdirectory.Location = New System.Drawing.Point(508, 78)
        Me.cmdBrowseOutputdirectory.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutputdirectory.Name = "cmdBrowseOutputdirectory"
        Me.cmdBrowseOutputdirectory.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputdirectory.TabIndex = 3
        Me.cmdBrowseOutputdirectory.Values.Image = My.Resources.Resources.folder
        Me.cmdBrowseOutputdirectory.Values.Text = ""
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(508, 30)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 1
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(39, 60)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(166, 20)
        Me.KryptonLabel2.TabIndex = 146
        Me.KryptonLabel2.Values.Text = "Publication outputdirectory :"
        '
        'picName
        '
        Me.picName.BackColor = System.Drawing.Color.Transparent
        Me.picName.Image = My.Resources.Resources.pin_blue
        Me.picName.Location = New System.Drawing.Point(21, 132)
        Me.picName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picName.Name = "picName"
        Me.picName.Size = New System.Drawing.Size(16, 16)
        Me.picName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picName.TabIndex = 153
        Me.picName.TabStop = False
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(332, 131)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel14.TabIndex = 163
        Me.KryptonLabel14.Values.Text = "Timeout :"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(21, 36)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 141
        Me.picSource.TabStop = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(43, 130)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(280, 20)
        Me.txtName.TabIndex = 4
        '
        'picOutputdirectory
        '
        Me.picOutputdirectory.BackColor = System.Drawing.Color.Transparent
        Me.picOutputdirectory.Image = My.Resources.Resources.pin_blue
        Me.picOutputdirectory.Location = New System.Drawing.Point(21, 84)
        Me.picOutputdirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputdirectory.Name = "picOutputdirectory"
        Me.picOutputdirectory.Size = New System.Drawing.Size(16, 16)
        Me.picOutputdirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputdirectory.TabIndex = 145
        Me.picOutputdirectory.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(39, 108)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(111, 20)
        Me.KryptonLabel4.TabIndex = 154
        Me.KryptonLabel4.Values.Text = "Publication name :"
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(505, 131)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel15.TabIndex = 164
        Me.KryptonLabel15.Values.Text = "sec."
        '
        'txtOutputdirectory
        '
        Me.txtOutputdirectory.Location = New System.Drawing.Point(43, 82)
        Me.txtOutputdirectory.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputdirectory.Name = "txtOutputdirectory"
        Me.txtOutputdirectory.Size = New System.Drawing.Size(459, 20)
        Me.txtOutputdirectory.TabIndex = 2
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(43, 34)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(459, 20)
        Me.txtSourcefile.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'cmbFHflipstyle
        '
        Me.cmbFHflipstyle.DropDownWidth = 181
        Me.cmbFHflipstyle.Items.AddRange(New Object() {"Flip", "Slide"})
        Me.cmbFHflipstyle.Location = New System.Drawing.Point(245, 224)
        Me.cmbFHflipstyle.Name = "cmbFHflipstyle"
        Me.cmbFHflipstyle.Size = New System.Drawing.Size(179, 21)
        Me.cmbFHflipstyle.TabIndex = 51
        Me.cmbFHflipstyle.Text = "Flip"
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(241, 202)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel19.TabIndex = 211
        Me.KryptonLabel19.Values.Text = "Flip Style :"
        '
        'picFHflipstyle
        '
        Me.picFHflipstyle.BackColor = System.Drawing.Color.Transparent
        Me.picFHflipstyle.Image = My.Resources.Resources.pin_blue
        Me.picFHflipstyle.Location = New System.Drawing.Point(223, 226)
        Me.picFHflipstyle.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFHflipstyle.Name = "picFHflipstyle"
        Me.picFHflipstyle.Size = New System.Drawing.Size(16, 16)
        Me.picFHflipstyle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFHflipstyle.TabIndex = 210
        Me.picFHflipstyle.TabStop = False
        '
        'frmCommandPDFpublish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPDFpublish"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDFpublish Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.page1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.picBrandingURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrandingLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWindowColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBGcolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutoFlipDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExecutable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.page2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage4.ResumeLayout(False)
        Me.KryptonPage4.PerformLayout()
        CType(Me.picPHtemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPHlogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFHengine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHengine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHquality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHurl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFHquality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFHtemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFHlanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHlanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHdescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.picFHbg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHbg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDownloadURL.ResumeLayout(False)
        Me.panelDownloadURL.PerformLayout()
        CType(Me.picFHdownloadurl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputdirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFHflipstyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFHflipstyle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
