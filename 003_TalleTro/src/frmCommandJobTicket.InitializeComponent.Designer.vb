Partial Class frmCommandJobTicket
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandJobTicket))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.txtJobTicket = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.txtFeedback = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFeedback = New System.Windows.Forms.PictureBox()
        Me.picTicketID = New System.Windows.Forms.PictureBox()
        Me.lblFeedback = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.chkCloseTicket = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtTicketID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picJobticket = New System.Windows.Forms.PictureBox()
        Me.lblTicketID = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optDATABASE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdBrowseJobticket = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optFILE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageRead = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navRead = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageReadVar1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdClearReadVar1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReadVar1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadTicketVar1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadVar1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageReadVar2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdClearReadVar2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReadVar2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadJobticketVar2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadVar2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageReadVar3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdClearReadVar3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReadVar3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadJobticketVar3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadVar3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageReadVar4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdClearReadVar4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReadVar4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadJobticketVar4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadVar4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageReadVar5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdClearReadVar5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReadVar5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadJobticketVar5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbReadVar5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.pageWrite = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navWrite = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageWrite1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWriteValue1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWriteValue1 = New System.Windows.Forms.PictureBox()
        Me.cmdWriteClear1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picWriteVar1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbWriteJobticketVar1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageWrite2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWriteValue2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWriteValue2 = New System.Windows.Forms.PictureBox()
        Me.cmdWriteClear2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picWriteVar2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbWriteJobticketVar2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageWrite3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWriteValue3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWriteValue3 = New System.Windows.Forms.PictureBox()
        Me.cmdWriteClear3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picWriteVar3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbWriteJobticketVar3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageWrite4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWriteValue4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWriteValue4 = New System.Windows.Forms.PictureBox()
        Me.cmdWriteClear4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picWriteVar4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbWriteJobticketVar4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageWrite5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWriteValue5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWriteValue5 = New System.Windows.Forms.PictureBox()
        Me.cmdWriteClear5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picWriteVar5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbWriteJobticketVar5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageAdd = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navAdd = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageAdd1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtAddVar1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAddValue1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAddValue1 = New System.Windows.Forms.PictureBox()
        Me.cmdAddClear1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAddVar1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel22 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel23 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageAdd2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtAddVar2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAddValue2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAddValue2 = New System.Windows.Forms.PictureBox()
        Me.cmdAddClear2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAddVar2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel24 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel25 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageAdd3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtAddVar3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAddValue3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAddValue3 = New System.Windows.Forms.PictureBox()
        Me.cmdAddClear3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAddVar3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel26 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel27 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageAdd4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtAddVar4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAddValue4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAddValue4 = New System.Windows.Forms.PictureBox()
        Me.cmdAddClear4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAddVar4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel28 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel29 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageAdd5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtAddVar5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtAddValue5 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAddValue5 = New System.Windows.Forms.PictureBox()
        Me.cmdAddClear5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picAddVar5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel30 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel31 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemove = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navRemove = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageRemove1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbRemoveVar1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdRemoveClear1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemoveVar1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel32 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemove2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbRemoveVar2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdRemoveClear2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemoveVar2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel33 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemove3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbRemoveVar3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdRemoveClear3 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemoveVar3 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel34 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemove4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbRemoveVar4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdRemoveClear4 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemoveVar4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel35 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageRemove5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbRemoveVar5 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdRemoveClear5 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picRemoveVar5 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel36 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageInteractive = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmdInteractiveRemove = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdInteractiveAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdInteractiveSave = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtInteractiveValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel37 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbInteractiveVariable = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel38 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pageSendFile = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.txtWEBroot = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseWEBroot = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel42 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picWEBroot = New System.Windows.Forms.PictureBox()
        Me.txtWEBfileDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel41 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picWEBfileDescription = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel40 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWEBfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseWEBfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel39 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picWEBfile = New System.Windows.Forms.PictureBox()
        Me.cmdImportJobticket = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelRetries = New System.Windows.Forms.Panel()
        Me.picRetries = New System.Windows.Forms.PictureBox()
        Me.txtRetries = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel43 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.txtJobTicket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTicketID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJobticket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRead.SuspendLayout()
        CType(Me.navRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navRead.SuspendLayout()
        CType(Me.pageReadVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadVar1.SuspendLayout()
        CType(Me.picReadVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadTicketVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageReadVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadVar2.SuspendLayout()
        CType(Me.picReadVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadJobticketVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageReadVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadVar3.SuspendLayout()
        CType(Me.picReadVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadJobticketVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageReadVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadVar4.SuspendLayout()
        CType(Me.picReadVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadJobticketVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageReadVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadVar5.SuspendLayout()
        CType(Me.picReadVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadJobticketVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReadVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite.SuspendLayout()
        CType(Me.navWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navWrite.SuspendLayout()
        CType(Me.pageWrite1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite1.SuspendLayout()
        CType(Me.picWriteValue1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWriteJobticketVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWrite2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite2.SuspendLayout()
        CType(Me.picWriteValue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWriteJobticketVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWrite3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite3.SuspendLayout()
        CType(Me.picWriteValue3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWriteJobticketVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWrite4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite4.SuspendLayout()
        CType(Me.picWriteValue4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWriteJobticketVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageWrite5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageWrite5.SuspendLayout()
        CType(Me.picWriteValue5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWriteJobticketVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd.SuspendLayout()
        CType(Me.navAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navAdd.SuspendLayout()
        CType(Me.pageAdd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd1.SuspendLayout()
        CType(Me.picAddValue1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdd2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd2.SuspendLayout()
        CType(Me.picAddValue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdd3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd3.SuspendLayout()
        CType(Me.picAddValue3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdd4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd4.SuspendLayout()
        CType(Me.picAddValue4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageAdd5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdd5.SuspendLayout()
        CType(Me.picAddValue5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove.SuspendLayout()
        CType(Me.navRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navRemove.SuspendLayout()
        CType(Me.pageRemove1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove1.SuspendLayout()
        CType(Me.cmbRemoveVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveVar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemove2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove2.SuspendLayout()
        CType(Me.cmbRemoveVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveVar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemove3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove3.SuspendLayout()
        CType(Me.cmbRemoveVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveVar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemove4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove4.SuspendLayout()
        CType(Me.cmbRemoveVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveVar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageRemove5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRemove5.SuspendLayout()
        CType(Me.cmbRemoveVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoveVar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageInteractive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageInteractive.SuspendLayout()
        CType(Me.cmbInteractiveVariable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageSendFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSendFile.SuspendLayout()
        CType(Me.picWEBroot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWEBfileDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWEBfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelRetries.SuspendLayout()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.txtJobTicket)
        Me.KryptonPanel.Controls.Add(Me.txtFeedback)
        Me.KryptonPanel.Controls.Add(Me.picFeedback)
        Me.KryptonPanel.Controls.Add(Me.picTicketID)
        Me.KryptonPanel.Controls.Add(Me.lblFeedback)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.chkCloseTicket)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.txtTicketID)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picJobticket)
        Me.KryptonPanel.Controls.Add(Me.lblTicketID)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.optDATABASE)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseJobticket)
        Me.KryptonPanel.Controls.Add(Me.optFILE)
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.cmdImportJobticket)
        Me.KryptonPanel.Controls.Add(Me.panelRetries)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(414, 462)
        Me.KryptonPanel.TabIndex = 0
        '
        'txtJobTicket
        '
        Me.txtJobTicket.DropDownWidth = 312
        Me.txtJobTicket.Location = New System.Drawing.Point(28, 58)
        Me.txtJobTicket.Name = "txtJobTicket"
        Me.txtJobTicket.Size = New System.Drawing.Size(312, 21)
        Me.txtJobTicket.TabIndex = 3
        '
        'txtFeedback
        '
        Me.txtFeedback.Enabled = False
        Me.txtFeedback.Location = New System.Drawing.Point(28, 157)
        Me.txtFeedback.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFeedback.Name = "txtFeedback"
        Me.txtFeedback.Size = New System.Drawing.Size(374, 20)
        Me.txtFeedback.TabIndex = 8
        '
        'picFeedback
        '
        Me.picFeedback.BackColor = System.Drawing.Color.Transparent
        Me.picFeedback.Enabled = False
        Me.picFeedback.Image = My.Resources.Resources.pin_blue
        Me.picFeedback.Location = New System.Drawing.Point(6, 159)
        Me.picFeedback.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFeedback.Name = "picFeedback"
        Me.picFeedback.Size = New System.Drawing.Size(16, 16)
        Me.picFeedback.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFeedback.TabIndex = 138
        Me.picFeedback.TabStop = False
        '
        'picTicketID
        '
        Me.picTicketID.BackColor = System.Drawing.Color.Transparent
        Me.picTicketID.Enabled = False
        Me.picTicketID.Image = My.Resources.Resources.pin_blue
        Me.picTicketID.Location = New System.Drawing.Point(6, 110)
        Me.picTicketID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTicketID.Name = "picTicketID"
        Me.picTicketID.Size = New System.Drawing.Size(16, 16)
        Me.picTicketID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTicketID.TabIndex = 135
        Me.picTicketID.TabStop = False
        '
        'lblFeedback
        '
        Me.lblFeedback.Enabled = False
        Me.lblFeedback.Location = New System.Drawing.Point(23, 135)
        Me.lblFeedback.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(68, 20)
        Me.lblFeedback.TabIndex = 137
        Me.lblFeedback.Values.Text = "Feedback :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 418)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 98
        Me.picIcon.TabStop = False
        '
        'chkCloseTicket
        '
        Me.chkCloseTicket.Enabled = False
        Me.chkCloseTicket.Location = New System.Drawing.Point(312, 108)
        Me.chkCloseTicket.Name = "chkCloseTicket"
        Me.chkCloseTicket.Size = New System.Drawing.Size(88, 20)
        Me.chkCloseTicket.TabIndex = 7
        Me.chkCloseTicket.Values.Text = "Close Ticket"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 425)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(235, 25)
        Me.cmdOk.TabIndex = 99
        Me.cmdOk.Values.Text = "&Ok"
        '
        'txtTicketID
        '
        Me.txtTicketID.Enabled = False
        Me.txtTicketID.Location = New System.Drawing.Point(28, 108)
        Me.txtTicketID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTicketID.Name = "txtTicketID"
        Me.txtTicketID.Size = New System.Drawing.Size(278, 20)
        Me.txtTicketID.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(291, 425)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 100
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picJobticket
        '
        Me.picJobticket.BackColor = System.Drawing.Color.Transparent
        Me.picJobticket.Image = My.Resources.Resources.pin_blue
        Me.picJobticket.Location = New System.Drawing.Point(6, 61)
        Me.picJobticket.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picJobticket.Name = "picJobticket"
        Me.picJobticket.Size = New System.Drawing.Size(16, 16)
        Me.picJobticket.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJobticket.TabIndex = 102
        Me.picJobticket.TabStop = False
        '
        'lblTicketID
        '
        Me.lblTicketID.Enabled = False
        Me.lblTicketID.Location = New System.Drawing.Point(23, 86)
        Me.lblTicketID.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.lblTicketID.Name = "lblTicketID"
        Me.lblTicketID.Size = New System.Drawing.Size(64, 20)
        Me.lblTicketID.TabIndex = 134
        Me.lblTicketID.Values.Text = "Ticket ID :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(23, 37)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel1.TabIndex = 104
        Me.KryptonLabel1.Values.Text = "Jobticket :"
        '
        'optDATABASE
        '
        Me.optDATABASE.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optDATABASE.Location = New System.Drawing.Point(93, 6)
        Me.optDATABASE.Name = "optDATABASE"
        Me.optDATABASE.Size = New System.Drawing.Size(65, 29)
        Me.optDATABASE.TabIndex = 1
        Me.optDATABASE.Values.Text = "WEB"
        '
        'cmdBrowseJobticket
        '
        Me.cmdBrowseJobticket.AutoSize = True
        Me.cmdBrowseJobticket.Location = New System.Drawing.Point(346, 55)
        Me.cmdBrowseJobticket.Name = "cmdBrowseJobticket"
        Me.cmdBrowseJobticket.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseJobticket.TabIndex = 4
        Me.cmdBrowseJobticket.Values.Image = CType(resources.GetObject("cmdBrowseJobticket.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseJobticket.Values.Text = ""
        '
        'optFILE
        '
        Me.optFILE.Checked = True
        Me.optFILE.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optFILE.Location = New System.Drawing.Point(28, 6)
        Me.optFILE.Name = "optFILE"
        Me.optFILE.Size = New System.Drawing.Size(55, 29)
        Me.optFILE.TabIndex = 0
        Me.optFILE.Values.Text = "File"
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(12, 190)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageRead, Me.pageWrite, Me.pageAdd, Me.pageRemove, Me.pageInteractive, Me.pageSendFile})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(390, 221)
        Me.navMain.TabIndex = 106
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageRead
        '
        Me.pageRead.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRead.Controls.Add(Me.navRead)
        Me.pageRead.Flags = 65535
        Me.pageRead.ImageSmall = CType(resources.GetObject("pageRead.ImageSmall"), System.Drawing.Image)
        Me.pageRead.LastVisibleSet = True
        Me.pageRead.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRead.Name = "pageRead"
        Me.pageRead.Size = New System.Drawing.Size(388, 195)
        Me.pageRead.Text = "Read"
        Me.pageRead.ToolTipTitle = "Page ToolTip"
        Me.pageRead.UniqueName = "E147C55D8FC64AC6E147C55D8FC64AC6"
        '
        'navRead
        '
        Me.navRead.AllowPageReorder = False
        Me.navRead.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navRead.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navRead.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navRead.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navRead.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navRead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navRead.Location = New System.Drawing.Point(0, 0)
        Me.navRead.Name = "navRead"
        Me.navRead.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageReadVar1, Me.pageReadVar2, Me.pageReadVar3, Me.pageReadVar4, Me.pageReadVar5})
        Me.navRead.SelectedIndex = 0
        Me.navRead.Size = New System.Drawing.Size(388, 195)
        Me.navRead.TabIndex = 0
        Me.navRead.Text = "KryptonNavigator1"
        '
        'pageReadVar1
        '
        Me.pageReadVar1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadVar1.Controls.Add(Me.cmdClearReadVar1)
        Me.pageReadVar1.Controls.Add(Me.picReadVar1)
        Me.pageReadVar1.Controls.Add(Me.KryptonLabel2)
        Me.pageReadVar1.Controls.Add(Me.cmbReadTicketVar1)
        Me.pageReadVar1.Controls.Add(Me.KryptonLabel3)
        Me.pageReadVar1.Controls.Add(Me.cmbReadVar1)
        Me.pageReadVar1.Flags = 65535
        Me.pageReadVar1.LastVisibleSet = True
        Me.pageReadVar1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadVar1.Name = "pageReadVar1"
        Me.pageReadVar1.Size = New System.Drawing.Size(386, 169)
        Me.pageReadVar1.Text = "Var1"
        Me.pageReadVar1.ToolTipTitle = "Page ToolTip"
        Me.pageReadVar1.UniqueName = "9C055B4C6D8E49A99C055B4C6D8E49A9"
        '
        'cmdClearReadVar1
        '
        Me.cmdClearReadVar1.Location = New System.Drawing.Point(302, 126)
        Me.cmdClearReadVar1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.cmdClearReadVar1.Name = "cmdClearReadVar1"
        Me.cmdClearReadVar1.Size = New System.Drawing.Size(65, 25)
        Me.cmdClearReadVar1.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearReadVar1.TabIndex = 125
        Me.cmdClearReadVar1.Values.Image = CType(resources.GetObject("cmdClearReadVar1.Values.Image"), System.Drawing.Image)
        Me.cmdClearReadVar1.Values.Text = "Clear"
        '
        'picReadVar1
        '
        Me.picReadVar1.BackColor = System.Drawing.Color.Transparent
        Me.picReadVar1.Image = My.Resources.Resources.pin_blue
        Me.picReadVar1.Location = New System.Drawing.Point(10, 35)
        Me.picReadVar1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picReadVar1.Name = "picReadVar1"
        Me.picReadVar1.Size = New System.Drawing.Size(16, 16)
        Me.picReadVar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadVar1.TabIndex = 124
        Me.picReadVar1.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel2.TabIndex = 122
        Me.KryptonLabel2.Values.Text = "Variable Name :"
        '
        'cmbReadTicketVar1
        '
        Me.cmbReadTicketVar1.DropDownWidth = 299
        Me.cmbReadTicketVar1.Location = New System.Drawing.Point(32, 32)
        Me.cmbReadTicketVar1.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbReadTicketVar1.Name = "cmbReadTicketVar1"
        Me.cmbReadTicketVar1.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadTicketVar1.TabIndex = 121
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel3.TabIndex = 120
        Me.KryptonLabel3.Values.Text = "Jobticket Variable Name :"
        '
        'cmbReadVar1
        '
        Me.cmbReadVar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadVar1.DropDownWidth = 299
        Me.cmbReadVar1.Location = New System.Drawing.Point(32, 88)
        Me.cmbReadVar1.Name = "cmbReadVar1"
        Me.cmbReadVar1.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadVar1.TabIndex = 123
        '
        'pageReadVar2
        '
        Me.pageReadVar2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadVar2.Controls.Add(Me.cmdClearReadVar2)
        Me.pageReadVar2.Controls.Add(Me.picReadVar2)
        Me.pageReadVar2.Controls.Add(Me.KryptonLabel4)
        Me.pageReadVar2.Controls.Add(Me.cmbReadJobticketVar2)
        Me.pageReadVar2.Controls.Add(Me.KryptonLabel5)
        Me.pageReadVar2.Controls.Add(Me.cmbReadVar2)
        Me.pageReadVar2.Flags = 65535
        Me.pageReadVar2.LastVisibleSet = True
        Me.pageReadVar2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadVar2.Name = "pageReadVar2"
        Me.pageReadVar2.Size = New System.Drawing.Size(386, 169)
        Me.pageReadVar2.Text = "Var2"
        Me.pageReadVar2.ToolTipTitle = "Page ToolTip"
        Me.pageReadVar2.UniqueName = "2B1F7741FF3042272B1F7741FF304227"
        '
        'cmdClearReadVar2
        '
        Me.cmdClearReadVar2.Location = New System.Drawing.Point(302, 126)
        Me.cmdClearReadVar2.Name = "cmdClearReadVar2"
        Me.cmdClearReadVar2.Size = New System.Drawing.Size(65, 25)
        Me.cmdClearReadVar2.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearReadVar2.TabIndex = 131
        Me.cmdClearReadVar2.Values.Image = CType(resources.GetObject("cmdClearReadVar2.Values.Image"), System.Drawing.Image)
        Me.cmdClearReadVar2.Values.Text = "Clear"
        '
        'picReadVar2
        '
        Me.picReadVar2.BackColor = System.Drawing.Color.Transparent
        Me.picReadVar2.Image = My.Resources.Resources.pin_blue
        Me.picReadVar2.Location = New System.Drawing.Point(10, 35)
        Me.picReadVar2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picReadVar2.Name = "picReadVar2"
        Me.picReadVar2.Size = New System.Drawing.Size(16, 16)
        Me.picReadVar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadVar2.TabIndex = 130
        Me.picReadVar2.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel4.TabIndex = 128
        Me.KryptonLabel4.Values.Text = "Variable Name :"
        '
        'cmbReadJobticketVar2
        '
        Me.cmbReadJobticketVar2.DropDownWidth = 299
        Me.cmbReadJobticketVar2.Location = New System.Drawing.Point(32, 32)
        Me.cmbReadJobticketVar2.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbReadJobticketVar2.Name = "cmbReadJobticketVar2"
        Me.cmbReadJobticketVar2.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadJobticketVar2.TabIndex = 127
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel5.TabIndex = 126
        Me.KryptonLabel5.Values.Text = "Jobticket Variable Name :"
        '
        'cmbReadVar2
        '
        Me.cmbReadVar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadVar2.DropDownWidth = 299
        Me.cmbReadVar2.Location = New System.Drawing.Point(32, 88)
        Me.cmbReadVar2.Name = "cmbReadVar2"
        Me.cmbReadVar2.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadVar2.TabIndex = 129
        '
        'pageReadVar3
        '
        Me.pageReadVar3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadVar3.Controls.Add(Me.cmdClearReadVar3)
        Me.pageReadVar3.Controls.Add(Me.picReadVar3)
        Me.pageReadVar3.Controls.Add(Me.KryptonLabel6)
        Me.pageReadVar3.Controls.Add(Me.cmbReadJobticketVar3)
        Me.pageReadVar3.Controls.Add(Me.KryptonLabel7)
        Me.pageReadVar3.Controls.Add(Me.cmbReadVar3)
        Me.pageReadVar3.Flags = 65535
        Me.pageReadVar3.LastVisibleSet = True
        Me.pageReadVar3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadVar3.Name = "pageReadVar3"
        Me.pageReadVar3.Size = New System.Drawing.Size(386, 169)
        Me.pageReadVar3.Text = "Var3"
        Me.pageReadVar3.ToolTipTitle = "Page ToolTip"
        Me.pageReadVar3.UniqueName = "2178617601524CD22178617601524CD2"
        '
        'cmdClearReadVar3
        '
        Me.cmdClearReadVar3.Location = New System.Drawing.Point(302, 126)
        Me.cmdClearReadVar3.Name = "cmdClearReadVar3"
        Me.cmdClearReadVar3.Size = New System.Drawing.Size(65, 25)
        Me.cmdClearReadVar3.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearReadVar3.TabIndex = 137
        Me.cmdClearReadVar3.Values.Image = CType(resources.GetObject("cmdClearReadVar3.Values.Image"), System.Drawing.Image)
        Me.cmdClearReadVar3.Values.Text = "Clear"
        '
        'picReadVar3
        '
        Me.picReadVar3.BackColor = System.Drawing.Color.Transparent
        Me.picReadVar3.Image = My.Resources.Resources.pin_blue
        Me.picReadVar3.Location = New System.Drawing.Point(10, 35)
        Me.picReadVar3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picReadVar3.Name = "picReadVar3"
        Me.picReadVar3.Size = New System.Drawing.Size(16, 16)
        Me.picReadVar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadVar3.TabIndex = 136
        Me.picReadVar3.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel6.TabIndex = 134
        Me.KryptonLabel6.Values.Text = "Variable Name :"
        '
        'cmbReadJobticketVar3
        '
        Me.cmbReadJobticketVar3.DropDownWidth = 299
        Me.cmbReadJobticketVar3.Location = New System.Drawing.Point(32, 32)
        Me.cmbReadJobticketVar3.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbReadJobticketVar3.Name = "cmbReadJobticketVar3"
        Me.cmbReadJobticketVar3.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadJobticketVar3.TabIndex = 133
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel7.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel7.TabIndex = 132
        Me.KryptonLabel7.Values.Text = "Jobticket Variable Name :"
        '
        'cmbReadVar3
        '
        Me.cmbReadVar3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadVar3.DropDownWidth = 299
        Me.cmbReadVar3.Location = New System.Drawing.Point(32, 88)
        Me.cmbReadVar3.Name = "cmbReadVar3"
        Me.cmbReadVar3.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadVar3.TabIndex = 135
        '
        'pageReadVar4
        '
        Me.pageReadVar4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadVar4.Controls.Add(Me.cmdClearReadVar4)
        Me.pageReadVar4.Controls.Add(Me.picReadVar4)
        Me.pageReadVar4.Controls.Add(Me.KryptonLabel8)
        Me.pageReadVar4.Controls.Add(Me.cmbReadJobticketVar4)
        Me.pageReadVar4.Controls.Add(Me.KryptonLabel9)
        Me.pageReadVar4.Controls.Add(Me.cmbReadVar4)
        Me.pageReadVar4.Flags = 65535
        Me.pageReadVar4.LastVisibleSet = True
        Me.pageReadVar4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadVar4.Name = "pageReadVar4"
        Me.pageReadVar4.Size = New System.Drawing.Size(386, 169)
        Me.pageReadVar4.Text = "Var4"
        Me.pageReadVar4.ToolTipTitle = "Page ToolTip"
        Me.pageReadVar4.UniqueName = "8429DC21D63C44438429DC21D63C4443"
        '
        'cmdClearReadVar4
        '
        Me.cmdClearReadVar4.Location = New System.Drawing.Point(302, 126)
        Me.cmdClearReadVar4.Name = "cmdClearReadVar4"
        Me.cmdClearReadVar4.Size = New System.Drawing.Size(65, 25)
        Me.cmdClearReadVar4.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearReadVar4.TabIndex = 143
        Me.cmdClearReadVar4.Values.Image = CType(resources.GetObject("cmdClearReadVar4.Values.Image"), System.Drawing.Image)
        Me.cmdClearReadVar4.Values.Text = "Clear"
        '
        'picReadVar4
        '
        Me.picReadVar4.BackColor = System.Drawing.Color.Transparent
        Me.picReadVar4.Image = My.Resources.Resources.pin_blue
        Me.picReadVar4.Location = New System.Drawing.Point(10, 35)
        Me.picReadVar4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picReadVar4.Name = "picReadVar4"
        Me.picReadVar4.Size = New System.Drawing.Size(16, 16)
        Me.picReadVar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadVar4.TabIndex = 142
        Me.picReadVar4.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel8.TabIndex = 140
        Me.KryptonLabel8.Values.Text = "Variable Name :"
        '
        'cmbReadJobticketVar4
        '
        Me.cmbReadJobticketVar4.DropDownWidth = 299
        Me.cmbReadJobticketVar4.Location = New System.Drawing.Point(32, 32)
        Me.cmbReadJobticketVar4.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbReadJobticketVar4.Name = "cmbReadJobticketVar4"
        Me.cmbReadJobticketVar4.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadJobticketVar4.TabIndex = 139
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel9.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel9.TabIndex = 138
        Me.KryptonLabel9.Values.Text = "Jobticket Variable Name :"
        '
        'cmbReadVar4
        '
        Me.cmbReadVar4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadVar4.DropDownWidth = 299
        Me.cmbReadVar4.Location = New System.Drawing.Point(32, 88)
        Me.cmbReadVar4.Name = "cmbReadVar4"
        Me.cmbReadVar4.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadVar4.TabIndex = 141
        '
        'pageReadVar5
        '
        Me.pageReadVar5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadVar5.Controls.Add(Me.cmdClearReadVar5)
        Me.pageReadVar5.Controls.Add(Me.picReadVar5)
        Me.pageReadVar5.Controls.Add(Me.KryptonLabel10)
        Me.pageReadVar5.Controls.Add(Me.cmbReadJobticketVar5)
        Me.pageReadVar5.Controls.Add(Me.KryptonLabel11)
        Me.pageReadVar5.Controls.Add(Me.cmbReadVar5)
        Me.pageReadVar5.Flags = 65535
        Me.pageReadVar5.LastVisibleSet = True
        Me.pageReadVar5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadVar5.Name = "pageReadVar5"
        Me.pageReadVar5.Size = New System.Drawing.Size(386, 169)
        Me.pageReadVar5.Text = "Var5"
        Me.pageReadVar5.ToolTipTitle = "Page ToolTip"
        Me.pageReadVar5.UniqueName = "4AEBAF6AE569489E4AEBAF6AE569489E"
        '
        'cmdClearReadVar5
        '
        Me.cmdClearReadVar5.Location = New System.Drawing.Point(302, 126)
        Me.cmdClearReadVar5.Name = "cmdClearReadVar5"
        Me.cmdClearReadVar5.Size = New System.Drawing.Size(65, 25)
        Me.cmdClearReadVar5.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdClearReadVar5.TabIndex = 149
        Me.cmdClearReadVar5.Values.Image = CType(resources.GetObject("cmdClearReadVar5.Values.Image"), System.Drawing.Image)
        Me.cmdClearReadVar5.Values.Text = "Clear"
        '
        'picReadVar5
        '
        Me.picReadVar5.BackColor = System.Drawing.Color.Transparent
        Me.picReadVar5.Image = My.Resources.Resources.pin_blue
        Me.picReadVar5.Location = New System.Drawing.Point(10, 35)
        Me.picReadVar5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picReadVar5.Name = "picReadVar5"
        Me.picReadVar5.Size = New System.Drawing.Size(16, 16)
        Me.picReadVar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadVar5.TabIndex = 148
        Me.picReadVar5.TabStop = False
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel10.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel10.TabIndex = 146
        Me.KryptonLabel10.Values.Text = "Variable Name :"
        '
        'cmbReadJobticketVar5
        '
        Me.cmbReadJobticketVar5.DropDownWidth = 299
        Me.cmbReadJobticketVar5.Location = New System.Drawing.Point(32, 32)
        Me.cmbReadJobticketVar5.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbReadJobticketVar5.Name = "cmbReadJobticketVar5"
        Me.cmbReadJobticketVar5.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadJobticketVar5.TabIndex = 145
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel11.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel11.TabIndex = 144
        Me.KryptonLabel11.Values.Text = "Jobticket Variable Name :"
        '
        'cmbReadVar5
        '
        Me.cmbReadVar5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReadVar5.DropDownWidth = 299
        Me.cmbReadVar5.Location = New System.Drawing.Point(32, 88)
        Me.cmbReadVar5.Name = "cmbReadVar5"
        Me.cmbReadVar5.Size = New System.Drawing.Size(335, 21)
        Me.cmbReadVar5.TabIndex = 147
        '
        'pageWrite
        '
        Me.pageWrite.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite.Controls.Add(Me.navWrite)
        Me.pageWrite.Flags = 65535
        Me.pageWrite.ImageSmall = CType(resources.GetObject("pageWrite.ImageSmall"), System.Drawing.Image)
        Me.pageWrite.LastVisibleSet = True
        Me.pageWrite.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite.Name = "pageWrite"
        Me.pageWrite.Size = New System.Drawing.Size(388, 195)
        Me.pageWrite.Text = "Write"
        Me.pageWrite.ToolTipTitle = "Page ToolTip"
        Me.pageWrite.UniqueName = "8F5B25573EDC40828F5B25573EDC4082"
        '
        'navWrite
        '
        Me.navWrite.AllowPageReorder = False
        Me.navWrite.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navWrite.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navWrite.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navWrite.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navWrite.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navWrite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navWrite.Location = New System.Drawing.Point(0, 0)
        Me.navWrite.Name = "navWrite"
        Me.navWrite.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageWrite1, Me.pageWrite2, Me.pageWrite3, Me.pageWrite4, Me.pageWrite5})
        Me.navWrite.SelectedIndex = 0
        Me.navWrite.Size = New System.Drawing.Size(388, 195)
        Me.navWrite.TabIndex = 1
        Me.navWrite.Text = "KryptonNavigator1"
        '
        'pageWrite1
        '
        Me.pageWrite1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite1.Controls.Add(Me.txtWriteValue1)
        Me.pageWrite1.Controls.Add(Me.picWriteValue1)
        Me.pageWrite1.Controls.Add(Me.cmdWriteClear1)
        Me.pageWrite1.Controls.Add(Me.picWriteVar1)
        Me.pageWrite1.Controls.Add(Me.KryptonLabel12)
        Me.pageWrite1.Controls.Add(Me.cmbWriteJobticketVar1)
        Me.pageWrite1.Controls.Add(Me.KryptonLabel13)
        Me.pageWrite1.Flags = 65535
        Me.pageWrite1.LastVisibleSet = True
        Me.pageWrite1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite1.Name = "pageWrite1"
        Me.pageWrite1.Size = New System.Drawing.Size(386, 169)
        Me.pageWrite1.Text = "Var1"
        Me.pageWrite1.ToolTipTitle = "Page ToolTip"
        Me.pageWrite1.UniqueName = "9C055B4C6D8E49A99C055B4C6D8E49A9"
        '
        'txtWriteValue1
        '
        Me.txtWriteValue1.Location = New System.Drawing.Point(32, 88)
        Me.txtWriteValue1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWriteValue1.Name = "txtWriteValue1"
        Me.txtWriteValue1.Size = New System.Drawing.Size(335, 20)
        Me.txtWriteValue1.TabIndex = 133
        '
        'picWriteValue1
        '
        Me.picWriteValue1.BackColor = System.Drawing.Color.Transparent
        Me.picWriteValue1.Image = My.Resources.Resources.pin_blue
        Me.picWriteValue1.Location = New System.Drawing.Point(10, 90)
        Me.picWriteValue1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWriteValue1.Name = "picWriteValue1"
        Me.picWriteValue1.Size = New System.Drawing.Size(16, 16)
        Me.picWriteValue1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteValue1.TabIndex = 132
        Me.picWriteValue1.TabStop = False
        '
        'cmdWriteClear1
        '
        Me.cmdWriteClear1.Location = New System.Drawing.Point(302, 126)
        Me.cmdWriteClear1.Name = "cmdWriteClear1"
        Me.cmdWriteClear1.Size = New System.Drawing.Size(65, 25)
        Me.cmdWriteClear1.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdWriteClear1.TabIndex = 131
        Me.cmdWriteClear1.Values.Image = CType(resources.GetObject("cmdWriteClear1.Values.Image"), System.Drawing.Image)
        Me.cmdWriteClear1.Values.Text = "Clear"
        '
        'picWriteVar1
        '
        Me.picWriteVar1.BackColor = System.Drawing.Color.Transparent
        Me.picWriteVar1.Image = My.Resources.Resources.pin_blue
        Me.picWriteVar1.Location = New System.Drawing.Point(10, 35)
        Me.picWriteVar1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picWriteVar1.Name = "picWriteVar1"
        Me.picWriteVar1.Size = New System.Drawing.Size(16, 16)
        Me.picWriteVar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteVar1.TabIndex = 130
        Me.picWriteVar1.TabStop = False
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel12.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel12.TabIndex = 128
        Me.KryptonLabel12.Values.Text = "New Value :"
        '
        'cmbWriteJobticketVar1
        '
        Me.cmbWriteJobticketVar1.DropDownWidth = 299
        Me.cmbWriteJobticketVar1.Location = New System.Drawing.Point(32, 32)
        Me.cmbWriteJobticketVar1.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbWriteJobticketVar1.Name = "cmbWriteJobticketVar1"
        Me.cmbWriteJobticketVar1.Size = New System.Drawing.Size(335, 21)
        Me.cmbWriteJobticketVar1.TabIndex = 127
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel13.TabIndex = 126
        Me.KryptonLabel13.Values.Text = "Jobticket Variable Name :"
        '
        'pageWrite2
        '
        Me.pageWrite2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite2.Controls.Add(Me.txtWriteValue2)
        Me.pageWrite2.Controls.Add(Me.picWriteValue2)
        Me.pageWrite2.Controls.Add(Me.cmdWriteClear2)
        Me.pageWrite2.Controls.Add(Me.picWriteVar2)
        Me.pageWrite2.Controls.Add(Me.KryptonLabel14)
        Me.pageWrite2.Controls.Add(Me.cmbWriteJobticketVar2)
        Me.pageWrite2.Controls.Add(Me.KryptonLabel15)
        Me.pageWrite2.Flags = 65535
        Me.pageWrite2.LastVisibleSet = True
        Me.pageWrite2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite2.Name = "pageWrite2"
        Me.pageWrite2.Size = New System.Drawing.Size(386, 169)
        Me.pageWrite2.Text = "Var2"
        Me.pageWrite2.ToolTipTitle = "Page ToolTip"
        Me.pageWrite2.UniqueName = "2B1F7741FF3042272B1F7741FF304227"
        '
        'txtWriteValue2
        '
        Me.txtWriteValue2.Location = New System.Drawing.Point(32, 88)
        Me.txtWriteValue2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWriteValue2.Name = "txtWriteValue2"
        Me.txtWriteValue2.Size = New System.Drawing.Size(335, 20)
        Me.txtWriteValue2.TabIndex = 140
        '
        'picWriteValue2
        '
        Me.picWriteValue2.BackColor = System.Drawing.Color.Transparent
        Me.picWriteValue2.Image = My.Resources.Resources.pin_blue
        Me.picWriteValue2.Location = New System.Drawing.Point(10, 90)
        Me.picWriteValue2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWriteValue2.Name = "picWriteValue2"
        Me.picWriteValue2.Size = New System.Drawing.Size(16, 16)
        Me.picWriteValue2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteValue2.TabIndex = 139
        Me.picWriteValue2.TabStop = False
        '
        'cmdWriteClear2
        '
        Me.cmdWriteClear2.Location = New System.Drawing.Point(302, 126)
        Me.cmdWriteClear2.Name = "cmdWriteClear2"
        Me.cmdWriteClear2.Size = New System.Drawing.Size(65, 25)
        Me.cmdWriteClear2.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdWriteClear2.TabIndex = 138
        Me.cmdWriteClear2.Values.Image = CType(resources.GetObject("cmdWriteClear2.Values.Image"), System.Drawing.Image)
        Me.cmdWriteClear2.Values.Text = "Clear"
        '
        'picWriteVar2
        '
        Me.picWriteVar2.BackColor = System.Drawing.Color.Transparent
        Me.picWriteVar2.Image = My.Resources.Resources.pin_blue
        Me.picWriteVar2.Location = New System.Drawing.Point(10, 35)
        Me.picWriteVar2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picWriteVar2.Name = "picWriteVar2"
        Me.picWriteVar2.Size = New System.Drawing.Size(16, 16)
        Me.picWriteVar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteVar2.TabIndex = 137
        Me.picWriteVar2.TabStop = False
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel14.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel14.TabIndex = 136
        Me.KryptonLabel14.Values.Text = "New Value :"
        '
        'cmbWriteJobticketVar2
        '
        Me.cmbWriteJobticketVar2.DropDownWidth = 299
        Me.cmbWriteJobticketVar2.Location = New System.Drawing.Point(32, 32)
        Me.cmbWriteJobticketVar2.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbWriteJobticketVar2.Name = "cmbWriteJobticketVar2"
        Me.cmbWriteJobticketVar2.Size = New System.Drawing.Size(335, 21)
        Me.cmbWriteJobticketVar2.TabIndex = 135
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel15.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel15.TabIndex = 134
        Me.KryptonLabel15.Values.Text = "Jobticket Variable Name :"
        '
        'pageWrite3
        '
        Me.pageWrite3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite3.Controls.Add(Me.txtWriteValue3)
        Me.pageWrite3.Controls.Add(Me.picWriteValue3)
        Me.pageWrite3.Controls.Add(Me.cmdWriteClear3)
        Me.pageWrite3.Controls.Add(Me.picWriteVar3)
        Me.pageWrite3.Controls.Add(Me.KryptonLabel16)
        Me.pageWrite3.Controls.Add(Me.cmbWriteJobticketVar3)
        Me.pageWrite3.Controls.Add(Me.KryptonLabel17)
        Me.pageWrite3.Flags = 65535
        Me.pageWrite3.LastVisibleSet = True
        Me.pageWrite3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite3.Name = "pageWrite3"
        Me.pageWrite3.Size = New System.Drawing.Size(386, 169)
        Me.pageWrite3.Text = "Var3"
        Me.pageWrite3.ToolTipTitle = "Page ToolTip"
        Me.pageWrite3.UniqueName = "2178617601524CD22178617601524CD2"
        '
        'txtWriteValue3
        '
        Me.txtWriteValue3.Location = New System.Drawing.Point(32, 88)
        Me.txtWriteValue3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWriteValue3.Name = "txtWriteValue3"
        Me.txtWriteValue3.Size = New System.Drawing.Size(335, 20)
        Me.txtWriteValue3.TabIndex = 147
        '
        'picWriteValue3
        '
        Me.picWriteValue3.BackColor = System.Drawing.Color.Transparent
        Me.picWriteValue3.Image = My.Resources.Resources.pin_blue
        Me.picWriteValue3.Location = New System.Drawing.Point(10, 90)
        Me.picWriteValue3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWriteValue3.Name = "picWriteValue3"
        Me.picWriteValue3.Size = New System.Drawing.Size(16, 16)
        Me.picWriteValue3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteValue3.TabIndex = 146
        Me.picWriteValue3.TabStop = False
        '
        'cmdWriteClear3
        '
        Me.cmdWriteClear3.Location = New System.Drawing.Point(302, 126)
        Me.cmdWriteClear3.Name = "cmdWriteClear3"
        Me.cmdWriteClear3.Size = New System.Drawing.Size(65, 25)
        Me.cmdWriteClear3.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdWriteClear3.TabIndex = 145
        Me.cmdWriteClear3.Values.Image = CType(resources.GetObject("cmdWriteClear3.Values.Image"), System.Drawing.Image)
        Me.cmdWriteClear3.Values.Text = "Clear"
        '
        'picWriteVar3
        '
        Me.picWriteVar3.BackColor = System.Drawing.Color.Transparent
        Me.picWriteVar3.Image = My.Resources.Resources.pin_blue
        Me.picWriteVar3.Location = New System.Drawing.Point(10, 35)
        Me.picWriteVar3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picWriteVar3.Name = "picWriteVar3"
        Me.picWriteVar3.Size = New System.Drawing.Size(16, 16)
        Me.picWriteVar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteVar3.TabIndex = 144
        Me.picWriteVar3.TabStop = False
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel16.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel16.TabIndex = 143
        Me.KryptonLabel16.Values.Text = "New Value :"
        '
        'cmbWriteJobticketVar3
        '
        Me.cmbWriteJobticketVar3.DropDownWidth = 299
        Me.cmbWriteJobticketVar3.Location = New System.Drawing.Point(32, 32)
        Me.cmbWriteJobticketVar3.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbWriteJobticketVar3.Name = "cmbWriteJobticketVar3"
        Me.cmbWriteJobticketVar3.Size = New System.Drawing.Size(335, 21)
        Me.cmbWriteJobticketVar3.TabIndex = 142
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel17.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel17.TabIndex = 141
        Me.KryptonLabel17.Values.Text = "Jobticket Variable Name :"
        '
        'pageWrite4
        '
        Me.pageWrite4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite4.Controls.Add(Me.txtWriteValue4)
        Me.pageWrite4.Controls.Add(Me.picWriteValue4)
        Me.pageWrite4.Controls.Add(Me.cmdWriteClear4)
        Me.pageWrite4.Controls.Add(Me.picWriteVar4)
        Me.pageWrite4.Controls.Add(Me.KryptonLabel18)
        Me.pageWrite4.Controls.Add(Me.cmbWriteJobticketVar4)
        Me.pageWrite4.Controls.Add(Me.KryptonLabel19)
        Me.pageWrite4.Flags = 65535
        Me.pageWrite4.LastVisibleSet = True
        Me.pageWrite4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite4.Name = "pageWrite4"
        Me.pageWrite4.Size = New System.Drawing.Size(386, 169)
        Me.pageWrite4.Text = "Var4"
        Me.pageWrite4.ToolTipTitle = "Page ToolTip"
        Me.pageWrite4.UniqueName = "8429DC21D63C44438429DC21D63C4443"
        '
        'txtWriteValue4
        '
        Me.txtWriteValue4.Location = New System.Drawing.Point(32, 88)
        Me.txtWriteValue4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWriteValue4.Name = "txtWriteValue4"
        Me.txtWriteValue4.Size = New System.Drawing.Size(335, 20)
        Me.txtWriteValue4.TabIndex = 154
        '
        'picWriteValue4
        '
        Me.picWriteValue4.BackColor = System.Drawing.Color.Transparent
        Me.picWriteValue4.Image = My.Resources.Resources.pin_blue
        Me.picWriteValue4.Location = New System.Drawing.Point(10, 90)
        Me.picWriteValue4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWriteValue4.Name = "picWriteValue4"
        Me.picWriteValue4.Size = New System.Drawing.Size(16, 16)
        Me.picWriteValue4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteValue4.TabIndex = 153
        Me.picWriteValue4.TabStop = False
        '
        'cmdWriteClear4
        '
        Me.cmdWriteClear4.Location = New System.Drawing.Point(302, 126)
        Me.cmdWriteClear4.Name = "cmdWriteClear4"
        Me.cmdWriteClear4.Size = New System.Drawing.Size(65, 25)
        Me.cmdWriteClear4.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdWriteClear4.TabIndex = 152
        Me.cmdWriteClear4.Values.Image = CType(resources.GetObject("cmdWriteClear4.Values.Image"), System.Drawing.Image)
        Me.cmdWriteClear4.Values.Text = "Clear"
        '
        'picWriteVar4
        '
        Me.picWriteVar4.BackColor = System.Drawing.Color.Transparent
        Me.picWriteVar4.Image = My.Resources.Resources.pin_blue
        Me.picWriteVar4.Location = New System.Drawing.Point(10, 35)
        Me.picWriteVar4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picWriteVar4.Name = "picWriteVar4"
        Me.picWriteVar4.Size = New System.Drawing.Size(16, 16)
        Me.picWriteVar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteVar4.TabIndex = 151
        Me.picWriteVar4.TabStop = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel18.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel18.TabIndex = 150
        Me.KryptonLabel18.Values.Text = "New Value :"
        '
        'cmbWriteJobticketVar4
        '
        Me.cmbWriteJobticketVar4.DropDownWidth = 299
        Me.cmbWriteJobticketVar4.Location = New System.Drawing.Point(32, 32)
        Me.cmbWriteJobticketVar4.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbWriteJobticketVar4.Name = "cmbWriteJobticketVar4"
        Me.cmbWriteJobticketVar4.Size = New System.Drawing.Size(335, 21)
        Me.cmbWriteJobticketVar4.TabIndex = 149
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel19.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel19.TabIndex = 148
        Me.KryptonLabel19.Values.Text = "Jobticket Variable Name :"
        '
        'pageWrite5
        '
        Me.pageWrite5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageWrite5.Controls.Add(Me.txtWriteValue5)
        Me.pageWrite5.Controls.Add(Me.picWriteValue5)
        Me.pageWrite5.Controls.Add(Me.cmdWriteClear5)
        Me.pageWrite5.Controls.Add(Me.picWriteVar5)
        Me.pageWrite5.Controls.Add(Me.KryptonLabel20)
        Me.pageWrite5.Controls.Add(Me.cmbWriteJobticketVar5)
        Me.pageWrite5.Controls.Add(Me.KryptonLabel21)
        Me.pageWrite5.Flags = 65535
        Me.pageWrite5.LastVisibleSet = True
        Me.pageWrite5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageWrite5.Name = "pageWrite5"
        Me.pageWrite5.Size = New System.Drawing.Size(386, 169)
        Me.pageWrite5.Text = "Var5"
        Me.pageWrite5.ToolTipTitle = "Page ToolTip"
        Me.pageWrite5.UniqueName = "4AEBAF6AE569489E4AEBAF6AE569489E"
        '
        'txtWriteValue5
        '
        Me.txtWriteValue5.Location = New System.Drawing.Point(32, 88)
        Me.txtWriteValue5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWriteValue5.Name = "txtWriteValue5"
        Me.txtWriteValue5.Size = New System.Drawing.Size(335, 20)
        Me.txtWriteValue5.TabIndex = 161
        '
        'picWriteValue5
        '
        Me.picWriteValue5.BackColor = System.Drawing.Color.Transparent
        Me.picWriteValue5.Image = My.Resources.Resources.pin_blue
        Me.picWriteValue5.Location = New System.Drawing.Point(10, 90)
        Me.picWriteValue5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWriteValue5.Name = "picWriteValue5"
        Me.picWriteValue5.Size = New System.Drawing.Size(16, 16)
        Me.picWriteValue5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteValue5.TabIndex = 160
        Me.picWriteValue5.TabStop = False
        '
        'cmdWriteClear5
        '
        Me.cmdWriteClear5.Location = New System.Drawing.Point(302, 126)
        Me.cmdWriteClear5.Name = "cmdWriteClear5"
        Me.cmdWriteClear5.Size = New System.Drawing.Size(65, 25)
        Me.cmdWriteClear5.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdWriteClear5.TabIndex = 159
        Me.cmdWriteClear5.Values.Image = CType(resources.GetObject("cmdWriteClear5.Values.Image"), System.Drawing.Image)
        Me.cmdWriteClear5.Values.Text = "Clear"
        '
        'picWriteVar5
        '
        Me.picWriteVar5.BackColor = System.Drawing.Color.Transparent
        Me.picWriteVar5.Image = My.Resources.Resources.pin_blue
        Me.picWriteVar5.Location = New System.Drawing.Point(10, 35)
        Me.picWriteVar5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picWriteVar5.Name = "picWriteVar5"
        Me.picWriteVar5.Size = New System.Drawing.Size(16, 16)
        Me.picWriteVar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWriteVar5.TabIndex = 158
        Me.picWriteVar5.TabStop = False
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel20.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel20.TabIndex = 157
        Me.KryptonLabel20.Values.Text = "New Value :"
        '
        'cmbWriteJobticketVar5
        '
        Me.cmbWriteJobticketVar5.DropDownWidth = 299
        Me.cmbWriteJobticketVar5.Location = New System.Drawing.Point(32, 32)
        Me.cmbWriteJobticketVar5.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbWriteJobticketVar5.Name = "cmbWriteJobticketVar5"
        Me.cmbWriteJobticketVar5.Size = New System.Drawing.Size(335, 21)
        Me.cmbWriteJobticketVar5.TabIndex = 156
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel21.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel21.TabIndex = 155
        Me.KryptonLabel21.Values.Text = "Jobticket Variable Name :"
        '
        'pageAdd
        '
        Me.pageAdd.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd.Controls.Add(Me.navAdd)
        Me.pageAdd.Flags = 65535
        Me.pageAdd.ImageSmall = CType(resources.GetObject("pageAdd.ImageSmall"), System.Drawing.Image)
        Me.pageAdd.LastVisibleSet = True
        Me.pageAdd.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd.Name = "pageAdd"
        Me.pageAdd.Size = New System.Drawing.Size(388, 195)
        Me.pageAdd.Text = "Add"
        Me.pageAdd.ToolTipTitle = "Page ToolTip"
        Me.pageAdd.UniqueName = "EAACCDD228FF42A9EAACCDD228FF42A9"
        '
        'navAdd
        '
        Me.navAdd.AllowPageReorder = False
        Me.navAdd.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navAdd.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navAdd.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navAdd.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navAdd.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navAdd.Location = New System.Drawing.Point(0, 0)
        Me.navAdd.Name = "navAdd"
        Me.navAdd.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageAdd1, Me.pageAdd2, Me.pageAdd3, Me.pageAdd4, Me.pageAdd5})
        Me.navAdd.SelectedIndex = 0
        Me.navAdd.Size = New System.Drawing.Size(388, 195)
        Me.navAdd.TabIndex = 2
        Me.navAdd.Text = "KryptonNavigator1"
        '
        'pageAdd1
        '
        Me.pageAdd1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd1.Controls.Add(Me.txtAddVar1)
        Me.pageAdd1.Controls.Add(Me.txtAddValue1)
        Me.pageAdd1.Controls.Add(Me.picAddValue1)
        Me.pageAdd1.Controls.Add(Me.cmdAddClear1)
        Me.pageAdd1.Controls.Add(Me.picAddVar1)
        Me.pageAdd1.Controls.Add(Me.KryptonLabel22)
        Me.pageAdd1.Controls.Add(Me.KryptonLabel23)
        Me.pageAdd1.Flags = 65535
        Me.pageAdd1.LastVisibleSet = True
        Me.pageAdd1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd1.Name = "pageAdd1"
        Me.pageAdd1.Size = New System.Drawing.Size(386, 169)
        Me.pageAdd1.Text = "Var1"
        Me.pageAdd1.ToolTipTitle = "Page ToolTip"
        Me.pageAdd1.UniqueName = "9C055B4C6D8E49A99C055B4C6D8E49A9"
        '
        'txtAddVar1
        '
        Me.txtAddVar1.Location = New System.Drawing.Point(32, 32)
        Me.txtAddVar1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddVar1.Name = "txtAddVar1"
        Me.txtAddVar1.Size = New System.Drawing.Size(335, 20)
        Me.txtAddVar1.TabIndex = 141
        '
        'txtAddValue1
        '
        Me.txtAddValue1.Location = New System.Drawing.Point(32, 88)
        Me.txtAddValue1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddValue1.Name = "txtAddValue1"
        Me.txtAddValue1.Size = New System.Drawing.Size(335, 20)
        Me.txtAddValue1.TabIndex = 140
        '
        'picAddValue1
        '
        Me.picAddValue1.BackColor = System.Drawing.Color.Transparent
        Me.picAddValue1.Image = My.Resources.Resources.pin_blue
        Me.picAddValue1.Location = New System.Drawing.Point(10, 90)
        Me.picAddValue1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAddValue1.Name = "picAddValue1"
        Me.picAddValue1.Size = New System.Drawing.Size(16, 16)
        Me.picAddValue1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddValue1.TabIndex = 139
        Me.picAddValue1.TabStop = False
        '
        'cmdAddClear1
        '
        Me.cmdAddClear1.Location = New System.Drawing.Point(302, 126)
        Me.cmdAddClear1.Name = "cmdAddClear1"
        Me.cmdAddClear1.Size = New System.Drawing.Size(65, 25)
        Me.cmdAddClear1.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdAddClear1.TabIndex = 138
        Me.cmdAddClear1.Values.Image = CType(resources.GetObject("cmdAddClear1.Values.Image"), System.Drawing.Image)
        Me.cmdAddClear1.Values.Text = "Clear"
        '
        'picAddVar1
        '
        Me.picAddVar1.BackColor = System.Drawing.Color.Transparent
        Me.picAddVar1.Image = My.Resources.Resources.pin_blue
        Me.picAddVar1.Location = New System.Drawing.Point(10, 34)
        Me.picAddVar1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picAddVar1.Name = "picAddVar1"
        Me.picAddVar1.Size = New System.Drawing.Size(16, 16)
        Me.picAddVar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddVar1.TabIndex = 137
        Me.picAddVar1.TabStop = False
        '
        'KryptonLabel22
        '
        Me.KryptonLabel22.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel22.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel22.Name = "KryptonLabel22"
        Me.KryptonLabel22.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel22.TabIndex = 136
        Me.KryptonLabel22.Values.Text = "Value :"
        '
        'KryptonLabel23
        '
        Me.KryptonLabel23.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel23.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel23.Name = "KryptonLabel23"
        Me.KryptonLabel23.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel23.TabIndex = 134
        Me.KryptonLabel23.Values.Text = "Jobticket Variable Name :"
        '
        'pageAdd2
        '
        Me.pageAdd2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd2.Controls.Add(Me.txtAddVar2)
        Me.pageAdd2.Controls.Add(Me.txtAddValue2)
        Me.pageAdd2.Controls.Add(Me.picAddValue2)
        Me.pageAdd2.Controls.Add(Me.cmdAddClear2)
        Me.pageAdd2.Controls.Add(Me.picAddVar2)
        Me.pageAdd2.Controls.Add(Me.KryptonLabel24)
        Me.pageAdd2.Controls.Add(Me.KryptonLabel25)
        Me.pageAdd2.Flags = 65535
        Me.pageAdd2.LastVisibleSet = True
        Me.pageAdd2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd2.Name = "pageAdd2"
        Me.pageAdd2.Size = New System.Drawing.Size(386, 169)
        Me.pageAdd2.Text = "Var2"
        Me.pageAdd2.ToolTipTitle = "Page ToolTip"
        Me.pageAdd2.UniqueName = "2B1F7741FF3042272B1F7741FF304227"
        '
        'txtAddVar2
        '
        Me.txtAddVar2.Location = New System.Drawing.Point(32, 32)
        Me.txtAddVar2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddVar2.Name = "txtAddVar2"
        Me.txtAddVar2.Size = New System.Drawing.Size(335, 20)
        Me.txtAddVar2.TabIndex = 148
        '
        'txtAddValue2
        '
        Me.txtAddValue2.Location = New System.Drawing.Point(32, 88)
        Me.txtAddValue2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddValue2.Name = "txtAddValue2"
        Me.txtAddValue2.Size = New System.Drawing.Size(335, 20)
        Me.txtAddValue2.TabIndex = 147
        '
        'picAddValue2
        '
        Me.picAddValue2.BackColor = System.Drawing.Color.Transparent
        Me.picAddValue2.Image = My.Resources.Resources.pin_blue
        Me.picAddValue2.Location = New System.Drawing.Point(10, 90)
        Me.picAddValue2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAddValue2.Name = "picAddValue2"
        Me.picAddValue2.Size = New System.Drawing.Size(16, 16)
        Me.picAddValue2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddValue2.TabIndex = 146
        Me.picAddValue2.TabStop = False
        '
        'cmdAddClear2
        '
        Me.cmdAddClear2.Location = New System.Drawing.Point(302, 126)
        Me.cmdAddClear2.Name = "cmdAddClear2"
        Me.cmdAddClear2.Size = New System.Drawing.Size(65, 25)
        Me.cmdAddClear2.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdAddClear2.TabIndex = 145
        Me.cmdAddClear2.Values.Image = CType(resources.GetObject("cmdAddClear2.Values.Image"), System.Drawing.Image)
        Me.cmdAddClear2.Values.Text = "Clear"
        '
        'picAddVar2
        '
        Me.picAddVar2.BackColor = System.Drawing.Color.Transparent
        Me.picAddVar2.Image = My.Resources.Resources.pin_blue
        Me.picAddVar2.Location = New System.Drawing.Point(10, 34)
        Me.picAddVar2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picAddVar2.Name = "picAddVar2"
        Me.picAddVar2.Size = New System.Drawing.Size(16, 16)
        Me.picAddVar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddVar2.TabIndex = 144
        Me.picAddVar2.TabStop = False
        '
        'KryptonLabel24
        '
        Me.KryptonLabel24.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel24.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel24.Name = "KryptonLabel24"
        Me.KryptonLabel24.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel24.TabIndex = 143
        Me.KryptonLabel24.Values.Text = "Value :"
        '
        'KryptonLabel25
        '
        Me.KryptonLabel25.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel25.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel25.Name = "KryptonLabel25"
        Me.KryptonLabel25.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel25.TabIndex = 142
        Me.KryptonLabel25.Values.Text = "Jobticket Variable Name :"
        '
        'pageAdd3
        '
        Me.pageAdd3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd3.Controls.Add(Me.txtAddVar3)
        Me.pageAdd3.Controls.Add(Me.txtAddValue3)
        Me.pageAdd3.Controls.Add(Me.picAddValue3)
        Me.pageAdd3.Controls.Add(Me.cmdAddClear3)
        Me.pageAdd3.Controls.Add(Me.picAddVar3)
        Me.pageAdd3.Controls.Add(Me.KryptonLabel26)
        Me.pageAdd3.Controls.Add(Me.KryptonLabel27)
        Me.pageAdd3.Flags = 65535
        Me.pageAdd3.LastVisibleSet = True
        Me.pageAdd3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd3.Name = "pageAdd3"
        Me.pageAdd3.Size = New System.Drawing.Size(386, 169)
        Me.pageAdd3.Text = "Var3"
        Me.pageAdd3.ToolTipTitle = "Page ToolTip"
        Me.pageAdd3.UniqueName = "2178617601524CD22178617601524CD2"
        '
        'txtAddVar3
        '
        Me.txtAddVar3.Location = New System.Drawing.Point(32, 32)
        Me.txtAddVar3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddVar3.Name = "txtAddVar3"
        Me.txtAddVar3.Size = New System.Drawing.Size(335, 20)
        Me.txtAddVar3.TabIndex = 148
        '
        'txtAddValue3
        '
        Me.txtAddValue3.Location = New System.Drawing.Point(32, 88)
        Me.txtAddValue3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddValue3.Name = "txtAddValue3"
        Me.txtAddValue3.Size = New System.Drawing.Size(335, 20)
        Me.txtAddValue3.TabIndex = 147
        '
        'picAddValue3
        '
        Me.picAddValue3.BackColor = System.Drawing.Color.Transparent
        Me.picAddValue3.Image = My.Resources.Resources.pin_blue
        Me.picAddValue3.Location = New System.Drawing.Point(10, 90)
        Me.picAddValue3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAddValue3.Name = "picAddValue3"
        Me.picAddValue3.Size = New System.Drawing.Size(16, 16)
        Me.picAddValue3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddValue3.TabIndex = 146
        Me.picAddValue3.TabStop = False
        '
        'cmdAddClear3
        '
        Me.cmdAddClear3.Location = New System.Drawing.Point(302, 126)
        Me.cmdAddClear3.Name = "cmdAddClear3"
        Me.cmdAddClear3.Size = New System.Drawing.Size(65, 25)
        Me.cmdAddClear3.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdAddClear3.TabIndex = 145
        Me.cmdAddClear3.Values.Image = CType(resources.GetObject("cmdAddClear3.Values.Image"), System.Drawing.Image)
        Me.cmdAddClear3.Values.Text = "Clear"
        '
        'picAddVar3
        '
        Me.picAddVar3.BackColor = System.Drawing.Color.Transparent
        Me.picAddVar3.Image = My.Resources.Resources.pin_blue
        Me.picAddVar3.Location = New System.Drawing.Point(10, 34)
        Me.picAddVar3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picAddVar3.Name = "picAddVar3"
        Me.picAddVar3.Size = New System.Drawing.Size(16, 16)
        Me.picAddVar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddVar3.TabIndex = 144
        Me.picAddVar3.TabStop = False
        '
        'KryptonLabel26
        '
        Me.KryptonLabel26.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel26.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel26.Name = "KryptonLabel26"
        Me.KryptonLabel26.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel26.TabIndex = 143
        Me.KryptonLabel26.Values.Text = "Value :"
        '
        'KryptonLabel27
        '
        Me.KryptonLabel27.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel27.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel27.Name = "KryptonLabel27"
        Me.KryptonLabel27.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel27.TabIndex = 142
        Me.KryptonLabel27.Values.Text = "Jobticket Variable Name :"
        '
        'pageAdd4
        '
        Me.pageAdd4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd4.Controls.Add(Me.txtAddVar4)
        Me.pageAdd4.Controls.Add(Me.txtAddValue4)
        Me.pageAdd4.Controls.Add(Me.picAddValue4)
        Me.pageAdd4.Controls.Add(Me.cmdAddClear4)
        Me.pageAdd4.Controls.Add(Me.picAddVar4)
        Me.pageAdd4.Controls.Add(Me.KryptonLabel28)
        Me.pageAdd4.Controls.Add(Me.KryptonLabel29)
        Me.pageAdd4.Flags = 65535
        Me.pageAdd4.LastVisibleSet = True
        Me.pageAdd4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd4.Name = "pageAdd4"
        Me.pageAdd4.Size = New System.Drawing.Size(386, 169)
        Me.pageAdd4.Text = "Var4"
        Me.pageAdd4.ToolTipTitle = "Page ToolTip"
        Me.pageAdd4.UniqueName = "8429DC21D63C44438429DC21D63C4443"
        '
        'txtAddVar4
        '
        Me.txtAddVar4.Location = New System.Drawing.Point(32, 32)
        Me.txtAddVar4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddVar4.Name = "txtAddVar4"
        Me.txtAddVar4.Size = New System.Drawing.Size(335, 20)
        Me.txtAddVar4.TabIndex = 148
        '
        'txtAddValue4
        '
        Me.txtAddValue4.Location = New System.Drawing.Point(32, 88)
        Me.txtAddValue4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddValue4.Name = "txtAddValue4"
        Me.txtAddValue4.Size = New System.Drawing.Size(335, 20)
        Me.txtAddValue4.TabIndex = 147
        '
        'picAddValue4
        '
        Me.picAddValue4.BackColor = System.Drawing.Color.Transparent
        Me.picAddValue4.Image = My.Resources.Resources.pin_blue
        Me.picAddValue4.Location = New System.Drawing.Point(10, 90)
        Me.picAddValue4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAddValue4.Name = "picAddValue4"
        Me.picAddValue4.Size = New System.Drawing.Size(16, 16)
        Me.picAddValue4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddValue4.TabIndex = 146
        Me.picAddValue4.TabStop = False
        '
        'cmdAddClear4
        '
        Me.cmdAddClear4.Location = New System.Drawing.Point(302, 126)
        Me.cmdAddClear4.Name = "cmdAddClear4"
        Me.cmdAddClear4.Size = New System.Drawing.Size(65, 25)
        Me.cmdAddClear4.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdAddClear4.TabIndex = 145
        Me.cmdAddClear4.Values.Image = CType(resources.GetObject("cmdAddClear4.Values.Image"), System.Drawing.Image)
        Me.cmdAddClear4.Values.Text = "Clear"
        '
        'picAddVar4
        '
        Me.picAddVar4.BackColor = System.Drawing.Color.Transparent
        Me.picAddVar4.Image = My.Resources.Resources.pin_blue
        Me.picAddVar4.Location = New System.Drawing.Point(10, 34)
        Me.picAddVar4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picAddVar4.Name = "picAddVar4"
        Me.picAddVar4.Size = New System.Drawing.Size(16, 16)
        Me.picAddVar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddVar4.TabIndex = 144
        Me.picAddVar4.TabStop = False
        '
        'KryptonLabel28
        '
        Me.KryptonLabel28.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel28.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel28.Name = "KryptonLabel28"
        Me.KryptonLabel28.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel28.TabIndex = 143
        Me.KryptonLabel28.Values.Text = "Value :"
        '
        'KryptonLabel29
        '
        Me.KryptonLabel29.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel29.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel29.Name = "KryptonLabel29"
        Me.KryptonLabel29.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel29.TabIndex = 142
        Me.KryptonLabel29.Values.Text = "Jobticket Variable Name :"
        '
        'pageAdd5
        '
        Me.pageAdd5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAdd5.Controls.Add(Me.txtAddVar5)
        Me.pageAdd5.Controls.Add(Me.txtAddValue5)
        Me.pageAdd5.Controls.Add(Me.picAddValue5)
        Me.pageAdd5.Controls.Add(Me.cmdAddClear5)
        Me.pageAdd5.Controls.Add(Me.picAddVar5)
        Me.pageAdd5.Controls.Add(Me.KryptonLabel30)
        Me.pageAdd5.Controls.Add(Me.KryptonLabel31)
        Me.pageAdd5.Flags = 65535
        Me.pageAdd5.LastVisibleSet = True
        Me.pageAdd5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAdd5.Name = "pageAdd5"
        Me.pageAdd5.Size = New System.Drawing.Size(386, 169)
        Me.pageAdd5.Text = "Var5"
        Me.pageAdd5.ToolTipTitle = "Page ToolTip"
        Me.pageAdd5.UniqueName = "4AEBAF6AE569489E4AEBAF6AE569489E"
        '
        'txtAddVar5
        '
        Me.txtAddVar5.Location = New System.Drawing.Point(32, 32)
        Me.txtAddVar5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddVar5.Name = "txtAddVar5"
        Me.txtAddVar5.Size = New System.Drawing.Size(335, 20)
        Me.txtAddVar5.TabIndex = 148
        '
        'txtAddValue5
        '
        Me.txtAddValue5.Location = New System.Drawing.Point(32, 88)
        Me.txtAddValue5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAddValue5.Name = "txtAddValue5"
        Me.txtAddValue5.Size = New System.Drawing.Size(335, 20)
        Me.txtAddValue5.TabIndex = 147
        '
        'picAddValue5
        '
        Me.picAddValue5.BackColor = System.Drawing.Color.Transparent
        Me.picAddValue5.Image = My.Resources.Resources.pin_blue
        Me.picAddValue5.Location = New System.Drawing.Point(10, 90)
        Me.picAddValue5.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAddValue5.Name = "picAddValue5"
        Me.picAddValue5.Size = New System.Drawing.Size(16, 16)
        Me.picAddValue5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddValue5.TabIndex = 146
        Me.picAddValue5.TabStop = False
        '
        'cmdAddClear5
        '
        Me.cmdAddClear5.Location = New System.Drawing.Point(302, 126)
        Me.cmdAddClear5.Name = "cmdAddClear5"
        Me.cmdAddClear5.Size = New System.Drawing.Size(65, 25)
        Me.cmdAddClear5.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdAddClear5.TabIndex = 145
        Me.cmdAddClear5.Values.Image = CType(resources.GetObject("cmdAddClear5.Values.Image"), System.Drawing.Image)
        Me.cmdAddClear5.Values.Text = "Clear"
        '
        'picAddVar5
        '
        Me.picAddVar5.BackColor = System.Drawing.Color.Transparent
        Me.picAddVar5.Image = My.Resources.Resources.pin_blue
        Me.picAddVar5.Location = New System.Drawing.Point(10, 34)
        Me.picAddVar5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picAddVar5.Name = "picAddVar5"
        Me.picAddVar5.Size = New System.Drawing.Size(16, 16)
        Me.picAddVar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAddVar5.TabIndex = 144
        Me.picAddVar5.TabStop = False
        '
        'KryptonLabel30
        '
        Me.KryptonLabel30.Location = New System.Drawing.Point(30, 66)
        Me.KryptonLabel30.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel30.Name = "KryptonLabel30"
        Me.KryptonLabel30.Size = New System.Drawing.Size(47, 20)
        Me.KryptonLabel30.TabIndex = 143
        Me.KryptonLabel30.Values.Text = "Value :"
        '
        'KryptonLabel31
        '
        Me.KryptonLabel31.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel31.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel31.Name = "KryptonLabel31"
        Me.KryptonLabel31.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel31.TabIndex = 142
        Me.KryptonLabel31.Values.Text = "Jobticket Variable Name :"
        '
        'pageRemove
        '
        Me.pageRemove.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove.Controls.Add(Me.navRemove)
        Me.pageRemove.Flags = 65535
        Me.pageRemove.ImageSmall = CType(resources.GetObject("pageRemove.ImageSmall"), System.Drawing.Image)
        Me.pageRemove.LastVisibleSet = True
        Me.pageRemove.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove.Name = "pageRemove"
        Me.pageRemove.Size = New System.Drawing.Size(388, 195)
        Me.pageRemove.Text = "Remove"
        Me.pageRemove.ToolTipTitle = "Page ToolTip"
        Me.pageRemove.UniqueName = "1389942D43344BF91389942D43344BF9"
        '
        'navRemove
        '
        Me.navRemove.AllowPageReorder = False
        Me.navRemove.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navRemove.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.SquareEqualMedium
        Me.navRemove.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navRemove.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navRemove.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navRemove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navRemove.Location = New System.Drawing.Point(0, 0)
        Me.navRemove.Name = "navRemove"
        Me.navRemove.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageRemove1, Me.pageRemove2, Me.pageRemove3, Me.pageRemove4, Me.pageRemove5})
        Me.navRemove.SelectedIndex = 0
        Me.navRemove.Size = New System.Drawing.Size(388, 195)
        Me.navRemove.TabIndex = 3
        Me.navRemove.Text = "KryptonNavigator1"
        '
        'pageRemove1
        '
        Me.pageRemove1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove1.Controls.Add(Me.cmbRemoveVar1)
        Me.pageRemove1.Controls.Add(Me.cmdRemoveClear1)
        Me.pageRemove1.Controls.Add(Me.picRemoveVar1)
        Me.pageRemove1.Controls.Add(Me.KryptonLabel32)
        Me.pageRemove1.Flags = 65535
        Me.pageRemove1.LastVisibleSet = True
        Me.pageRemove1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove1.Name = "pageRemove1"
        Me.pageRemove1.Size = New System.Drawing.Size(386, 169)
        Me.pageRemove1.Text = "Var1"
        Me.pageRemove1.ToolTipTitle = "Page ToolTip"
        Me.pageRemove1.UniqueName = "9C055B4C6D8E49A99C055B4C6D8E49A9"
        '
        'cmbRemoveVar1
        '
        Me.cmbRemoveVar1.DropDownWidth = 299
        Me.cmbRemoveVar1.Location = New System.Drawing.Point(32, 31)
        Me.cmbRemoveVar1.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbRemoveVar1.Name = "cmbRemoveVar1"
        Me.cmbRemoveVar1.Size = New System.Drawing.Size(335, 21)
        Me.cmbRemoveVar1.TabIndex = 155
        '
        'cmdRemoveClear1
        '
        Me.cmdRemoveClear1.Location = New System.Drawing.Point(302, 126)
        Me.cmdRemoveClear1.Name = "cmdRemoveClear1"
        Me.cmdRemoveClear1.Size = New System.Drawing.Size(65, 25)
        Me.cmdRemoveClear1.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdRemoveClear1.TabIndex = 144
        Me.cmdRemoveClear1.Values.Image = CType(resources.GetObject("cmdRemoveClear1.Values.Image"), System.Drawing.Image)
        Me.cmdRemoveClear1.Values.Text = "Clear"
        '
        'picRemoveVar1
        '
        Me.picRemoveVar1.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveVar1.Image = My.Resources.Resources.pin_blue
        Me.picRemoveVar1.Location = New System.Drawing.Point(10, 34)
        Me.picRemoveVar1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRemoveVar1.Name = "picRemoveVar1"
        Me.picRemoveVar1.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveVar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveVar1.TabIndex = 143
        Me.picRemoveVar1.TabStop = False
        '
        'KryptonLabel32
        '
        Me.KryptonLabel32.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel32.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel32.Name = "KryptonLabel32"
        Me.KryptonLabel32.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel32.TabIndex = 142
        Me.KryptonLabel32.Values.Text = "Jobticket Variable Name :"
        '
        'pageRemove2
        '
        Me.pageRemove2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove2.Controls.Add(Me.cmbRemoveVar2)
        Me.pageRemove2.Controls.Add(Me.cmdRemoveClear2)
        Me.pageRemove2.Controls.Add(Me.picRemoveVar2)
        Me.pageRemove2.Controls.Add(Me.KryptonLabel33)
        Me.pageRemove2.Flags = 65535
        Me.pageRemove2.LastVisibleSet = True
        Me.pageRemove2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove2.Name = "pageRemove2"
        Me.pageRemove2.Size = New System.Drawing.Size(386, 169)
        Me.pageRemove2.Text = "Var2"
        Me.pageRemove2.ToolTipTitle = "Page ToolTip"
        Me.pageRemove2.UniqueName = "2B1F7741FF3042272B1F7741FF304227"
        '
        'cmbRemoveVar2
        '
        Me.cmbRemoveVar2.DropDownWidth = 299
        Me.cmbRemoveVar2.Location = New System.Drawing.Point(32, 31)
        Me.cmbRemoveVar2.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbRemoveVar2.Name = "cmbRemoveVar2"
        Me.cmbRemoveVar2.Size = New System.Drawing.Size(335, 21)
        Me.cmbRemoveVar2.TabIndex = 155
        '
        'cmdRemoveClear2
        '
        Me.cmdRemoveClear2.Location = New System.Drawing.Point(302, 126)
        Me.cmdRemoveClear2.Name = "cmdRemoveClear2"
        Me.cmdRemoveClear2.Size = New System.Drawing.Size(65, 25)
        Me.cmdRemoveClear2.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdRemoveClear2.TabIndex = 148
        Me.cmdRemoveClear2.Values.Image = CType(resources.GetObject("cmdRemoveClear2.Values.Image"), System.Drawing.Image)
        Me.cmdRemoveClear2.Values.Text = "Clear"
        '
        'picRemoveVar2
        '
        Me.picRemoveVar2.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveVar2.Image = My.Resources.Resources.pin_blue
        Me.picRemoveVar2.Location = New System.Drawing.Point(10, 34)
        Me.picRemoveVar2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRemoveVar2.Name = "picRemoveVar2"
        Me.picRemoveVar2.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveVar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveVar2.TabIndex = 147
        Me.picRemoveVar2.TabStop = False
        '
        'KryptonLabel33
        '
        Me.KryptonLabel33.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel33.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel33.Name = "KryptonLabel33"
        Me.KryptonLabel33.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel33.TabIndex = 146
        Me.KryptonLabel33.Values.Text = "Jobticket Variable Name :"
        '
        'pageRemove3
        '
        Me.pageRemove3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove3.Controls.Add(Me.cmbRemoveVar3)
        Me.pageRemove3.Controls.Add(Me.cmdRemoveClear3)
        Me.pageRemove3.Controls.Add(Me.picRemoveVar3)
        Me.pageRemove3.Controls.Add(Me.KryptonLabel34)
        Me.pageRemove3.Flags = 65535
        Me.pageRemove3.LastVisibleSet = True
        Me.pageRemove3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove3.Name = "pageRemove3"
        Me.pageRemove3.Size = New System.Drawing.Size(386, 169)
        Me.pageRemove3.Text = "Var3"
        Me.pageRemove3.ToolTipTitle = "Page ToolTip"
        Me.pageRemove3.UniqueName = "2178617601524CD22178617601524CD2"
        '
        'cmbRemoveVar3
        '
        Me.cmbRemoveVar3.DropDownWidth = 299
        Me.cmbRemoveVar3.Location = New System.Drawing.Point(32, 31)
        Me.cmbRemoveVar3.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbRemoveVar3.Name = "cmbRemoveVar3"
        Me.cmbRemoveVar3.Size = New System.Drawing.Size(335, 21)
        Me.cmbRemoveVar3.TabIndex = 155
        '
        'cmdRemoveClear3
        '
        Me.cmdRemoveClear3.Location = New System.Drawing.Point(302, 126)
        Me.cmdRemoveClear3.Name = "cmdRemoveClear3"
        Me.cmdRemoveClear3.Size = New System.Drawing.Size(65, 25)
        Me.cmdRemoveClear3.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdRemoveClear3.TabIndex = 153
        Me.cmdRemoveClear3.Values.Image = CType(resources.GetObject("cmdRemoveClear3.Values.Image"), System.Drawing.Image)
        Me.cmdRemoveClear3.Values.Text = "Clear"
        '
        'picRemoveVar3
        '
        Me.picRemoveVar3.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveVar3.Image = My.Resources.Resources.pin_blue
        Me.picRemoveVar3.Location = New System.Drawing.Point(10, 34)
        Me.picRemoveVar3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRemoveVar3.Name = "picRemoveVar3"
        Me.picRemoveVar3.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveVar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveVar3.TabIndex = 151
        Me.picRemoveVar3.TabStop = False
        '
        'KryptonLabel34
        '
        Me.KryptonLabel34.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel34.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel34.Name = "KryptonLabel34"
        Me.KryptonLabel34.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel34.TabIndex = 150
        Me.KryptonLabel34.Values.Text = "Jobticket Variable Name :"
        '
        'pageRemove4
        '
        Me.pageRemove4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove4.Controls.Add(Me.cmbRemoveVar4)
        Me.pageRemove4.Controls.Add(Me.cmdRemoveClear4)
        Me.pageRemove4.Controls.Add(Me.picRemoveVar4)
        Me.pageRemove4.Controls.Add(Me.KryptonLabel35)
        Me.pageRemove4.Flags = 65535
        Me.pageRemove4.LastVisibleSet = True
        Me.pageRemove4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove4.Name = "pageRemove4"
        Me.pageRemove4.Size = New System.Drawing.Size(386, 169)
        Me.pageRemove4.Text = "Var4"
        Me.pageRemove4.ToolTipTitle = "Page ToolTip"
        Me.pageRemove4.UniqueName = "8429DC21D63C44438429DC21D63C4443"
        '
        'cmbRemoveVar4
        '
        Me.cmbRemoveVar4.DropDownWidth = 299
        Me.cmbRemoveVar4.Location = New System.Drawing.Point(32, 31)
        Me.cmbRemoveVar4.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbRemoveVar4.Name = "cmbRemoveVar4"
        Me.cmbRemoveVar4.Size = New System.Drawing.Size(335, 21)
        Me.cmbRemoveVar4.TabIndex = 155
        '
        'cmdRemoveClear4
        '
        Me.cmdRemoveClear4.Location = New System.Drawing.Point(302, 126)
        Me.cmdRemoveClear4.Name = "cmdRemoveClear4"
        Me.cmdRemoveClear4.Size = New System.Drawing.Size(65, 25)
        Me.cmdRemoveClear4.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdRemoveClear4.TabIndex = 153
        Me.cmdRemoveClear4.Values.Image = CType(resources.GetObject("cmdRemoveClear4.Values.Image"), System.Drawing.Image)
        Me.cmdRemoveClear4.Values.Text = "Clear"
        '
        'picRemoveVar4
        '
        Me.picRemoveVar4.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveVar4.Image = My.Resources.Resources.pin_blue
        Me.picRemoveVar4.Location = New System.Drawing.Point(10, 34)
        Me.picRemoveVar4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRemoveVar4.Name = "picRemoveVar4"
        Me.picRemoveVar4.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveVar4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveVar4.TabIndex = 151
        Me.picRemoveVar4.TabStop = False
        '
        'KryptonLabel35
        '
        Me.KryptonLabel35.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel35.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel35.Name = "KryptonLabel35"
        Me.KryptonLabel35.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel35.TabIndex = 150
        Me.KryptonLabel35.Values.Text = "Jobticket Variable Name :"
        '
        'pageRemove5
        '
        Me.pageRemove5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageRemove5.Controls.Add(Me.cmbRemoveVar5)
        Me.pageRemove5.Controls.Add(Me.cmdRemoveClear5)
        Me.pageRemove5.Controls.Add(Me.picRemoveVar5)
        Me.pageRemove5.Controls.Add(Me.KryptonLabel36)
        Me.pageRemove5.Flags = 65535
        Me.pageRemove5.LastVisibleSet = True
        Me.pageRemove5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageRemove5.Name = "pageRemove5"
        Me.pageRemove5.Size = New System.Drawing.Size(386, 169)
        Me.pageRemove5.Text = "Var5"
        Me.pageRemove5.ToolTipTitle = "Page ToolTip"
        Me.pageRemove5.UniqueName = "4AEBAF6AE569489E4AEBAF6AE569489E"
        '
        'cmbRemoveVar5
        '
        Me.cmbRemoveVar5.DropDownWidth = 299
        Me.cmbRemoveVar5.Location = New System.Drawing.Point(32, 31)
        Me.cmbRemoveVar5.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmbRemoveVar5.Name = "cmbRemoveVar5"
        Me.cmbRemoveVar5.Size = New System.Drawing.Size(335, 21)
        Me.cmbRemoveVar5.TabIndex = 154
        '
        'cmdRemoveClear5
        '
        Me.cmdRemoveClear5.Location = New System.Drawing.Point(302, 126)
        Me.cmdRemoveClear5.Name = "cmdRemoveClear5"
        Me.cmdRemoveClear5.Size = New System.Drawing.Size(65, 25)
        Me.cmdRemoveClear5.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdRemoveClear5.TabIndex = 153
        Me.cmdRemoveClear5.Values.Image = CType(resources.GetObject("cmdRemoveClear5.Values.Image"), System.Drawing.Image)
        Me.cmdRemoveClear5.Values.Text = "Clear"
        '
        'picRemoveVar5
        '
        Me.picRemoveVar5.BackColor = System.Drawing.Color.Transparent
        Me.picRemoveVar5.Image = My.Resources.Resources.pin_blue
        Me.picRemoveVar5.Location = New System.Drawing.Point(10, 34)
        Me.picRemoveVar5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picRemoveVar5.Name = "picRemoveVar5"
        Me.picRemoveVar5.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveVar5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoveVar5.TabIndex = 151
        Me.picRemoveVar5.TabStop = False
        '
        'KryptonLabel36
        '
        Me.KryptonLabel36.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel36.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel36.Name = "KryptonLabel36"
        Me.KryptonLabel36.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel36.TabIndex = 150
        Me.KryptonLabel36.Values.Text = "Jobticket Variable Name :"
        '
        'pageInteractive
        '
        Me.pageInteractive.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageInteractive.Controls.Add(Me.cmdInteractiveRemove)
        Me.pageInteractive.Controls.Add(Me.cmdInteractiveAdd)
        Me.pageInteractive.Controls.Add(Me.cmdInteractiveSave)
        Me.pageInteractive.Controls.Add(Me.txtInteractiveValue)
        Me.pageInteractive.Controls.Add(Me.KryptonLabel37)
        Me.pageInteractive.Controls.Add(Me.cmbInteractiveVariable)
        Me.pageInteractive.Controls.Add(Me.KryptonLabel38)
        Me.pageInteractive.Flags = 65535
        Me.pageInteractive.ImageSmall = CType(resources.GetObject("pageInteractive.ImageSmall"), System.Drawing.Image)
        Me.pageInteractive.LastVisibleSet = True
        Me.pageInteractive.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageInteractive.Name = "pageInteractive"
        Me.pageInteractive.Size = New System.Drawing.Size(388, 195)
        Me.pageInteractive.Text = "Interactive"
        Me.pageInteractive.ToolTipTitle = "Page ToolTip"
        Me.pageInteractive.UniqueName = "5BE69B9EC48F4F635BE69B9EC48F4F63"
        '
        'cmdInteractiveRemove
        '
        Me.cmdInteractiveRemove.Location = New System.Drawing.Point(279, 130)
        Me.cmdInteractiveRemove.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdInteractiveRemove.Name = "cmdInteractiveRemove"
        Me.cmdInteractiveRemove.Size = New System.Drawing.Size(90, 25)
        Me.cmdInteractiveRemove.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdInteractiveRemove.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, 5, -1)
        Me.cmdInteractiveRemove.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdInteractiveRemove.TabIndex = 142
        Me.cmdInteractiveRemove.Values.Image = CType(resources.GetObject("cmdInteractiveRemove.Values.Image"), System.Drawing.Image)
        Me.cmdInteractiveRemove.Values.Text = "Remove"
        '
        'cmdInteractiveAdd
        '
        Me.cmdInteractiveAdd.Location = New System.Drawing.Point(183, 130)
        Me.cmdInteractiveAdd.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdInteractiveAdd.Name = "cmdInteractiveAdd"
        Me.cmdInteractiveAdd.Size = New System.Drawing.Size(90, 25)
        Me.cmdInteractiveAdd.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdInteractiveAdd.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, 5, -1)
        Me.cmdInteractiveAdd.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdInteractiveAdd.TabIndex = 141
        Me.cmdInteractiveAdd.Values.Image = CType(resources.GetObject("cmdInteractiveAdd.Values.Image"), System.Drawing.Image)
        Me.cmdInteractiveAdd.Values.Text = "Add"
        '
        'cmdInteractiveSave
        '
        Me.cmdInteractiveSave.Location = New System.Drawing.Point(17, 130)
        Me.cmdInteractiveSave.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.cmdInteractiveSave.Name = "cmdInteractiveSave"
        Me.cmdInteractiveSave.Size = New System.Drawing.Size(90, 25)
        Me.cmdInteractiveSave.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdInteractiveSave.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, 5, -1)
        Me.cmdInteractiveSave.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdInteractiveSave.TabIndex = 140
        Me.cmdInteractiveSave.Values.Image = CType(resources.GetObject("cmdInteractiveSave.Values.Image"), System.Drawing.Image)
        Me.cmdInteractiveSave.Values.Text = "Save"
        '
        'txtInteractiveValue
        '
        Me.txtInteractiveValue.Location = New System.Drawing.Point(17, 92)
        Me.txtInteractiveValue.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInteractiveValue.Name = "txtInteractiveValue"
        Me.txtInteractiveValue.Size = New System.Drawing.Size(352, 20)
        Me.txtInteractiveValue.TabIndex = 139
        '
        'KryptonLabel37
        '
        Me.KryptonLabel37.Location = New System.Drawing.Point(13, 70)
        Me.KryptonLabel37.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel37.Name = "KryptonLabel37"
        Me.KryptonLabel37.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel37.TabIndex = 136
        Me.KryptonLabel37.Values.Text = "New Value :"
        '
        'cmbInteractiveVariable
        '
        Me.cmbInteractiveVariable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInteractiveVariable.DropDownWidth = 299
        Me.cmbInteractiveVariable.Location = New System.Drawing.Point(17, 32)
        Me.cmbInteractiveVariable.Margin = New System.Windows.Forms.Padding(15, 3, 15, 3)
        Me.cmbInteractiveVariable.Name = "cmbInteractiveVariable"
        Me.cmbInteractiveVariable.Size = New System.Drawing.Size(352, 21)
        Me.cmbInteractiveVariable.TabIndex = 135
        '
        'KryptonLabel38
        '
        Me.KryptonLabel38.Location = New System.Drawing.Point(14, 10)
        Me.KryptonLabel38.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel38.Name = "KryptonLabel38"
        Me.KryptonLabel38.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel38.TabIndex = 134
        Me.KryptonLabel38.Values.Text = "Jobticket Variable Name :"
        '
        'pageSendFile
        '
        Me.pageSendFile.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageSendFile.Controls.Add(Me.txtWEBroot)
        Me.pageSendFile.Controls.Add(Me.cmdBrowseWEBroot)
        Me.pageSendFile.Controls.Add(Me.KryptonLabel42)
        Me.pageSendFile.Controls.Add(Me.picWEBroot)
        Me.pageSendFile.Controls.Add(Me.txtWEBfileDescription)
        Me.pageSendFile.Controls.Add(Me.KryptonLabel41)
        Me.pageSendFile.Controls.Add(Me.picWEBfileDescription)
        Me.pageSendFile.Controls.Add(Me.KryptonLabel40)
        Me.pageSendFile.Controls.Add(Me.txtWEBfile)
        Me.pageSendFile.Controls.Add(Me.cmdBrowseWEBfile)
        Me.pageSendFile.Controls.Add(Me.KryptonLabel39)
        Me.pageSendFile.Controls.Add(Me.picWEBfile)
        Me.pageSendFile.Flags = 65534
        Me.pageSendFile.ImageSmall = CType(resources.GetObject("pageSendFile.ImageSmall"), System.Drawing.Image)
        Me.pageSendFile.LastVisibleSet = True
        Me.pageSendFile.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageSendFile.Name = "pageSendFile"
        Me.pageSendFile.Size = New System.Drawing.Size(388, 195)
        Me.pageSendFile.Text = "Send File"
        Me.pageSendFile.ToolTipTitle = "Page ToolTip"
        Me.pageSendFile.UniqueName = "5DE0D891FE244D19978D041AE149E072"
        Me.pageSendFile.Visible = False
        '
        'txtWEBroot
        '
        Me.txtWEBroot.Location = New System.Drawing.Point(33, 160)
        Me.txtWEBroot.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWEBroot.Name = "txtWEBroot"
        Me.txtWEBroot.Size = New System.Drawing.Size(312, 20)
        Me.txtWEBroot.TabIndex = 117
        '
        'cmdBrowseWEBroot
        '
        Me.cmdBrowseWEBroot.AutoSize = True
        Me.cmdBrowseWEBroot.Location = New System.Drawing.Point(351, 156)
        Me.cmdBrowseWEBroot.Name = "cmdBrowseWEBroot"
        Me.cmdBrowseWEBroot.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseWEBroot.TabIndex = 118
        Me.cmdBrowseWEBroot.Values.Image = CType(resources.GetObject("cmdBrowseWEBroot.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseWEBroot.Values.Text = ""
        '
        'KryptonLabel42
        '
        Me.KryptonLabel42.Location = New System.Drawing.Point(28, 138)
        Me.KryptonLabel42.Name = "KryptonLabel42"
        Me.KryptonLabel42.Size = New System.Drawing.Size(242, 20)
        Me.KryptonLabel42.TabIndex = 116
        Me.KryptonLabel42.Values.Text = "WEB root-directory (in inetpub\wwwroot) :"
        '
        'picWEBroot
        '
        Me.picWEBroot.BackColor = System.Drawing.Color.Transparent
        Me.picWEBroot.Image = My.Resources.Resources.pin_blue
        Me.picWEBroot.Location = New System.Drawing.Point(11, 162)
        Me.picWEBroot.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWEBroot.Name = "picWEBroot"
        Me.picWEBroot.Size = New System.Drawing.Size(16, 16)
        Me.picWEBroot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWEBroot.TabIndex = 115
        Me.picWEBroot.TabStop = False
        '
        'txtWEBfileDescription
        '
        Me.txtWEBfileDescription.Location = New System.Drawing.Point(33, 112)
        Me.txtWEBfileDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWEBfileDescription.Name = "txtWEBfileDescription"
        Me.txtWEBfileDescription.Size = New System.Drawing.Size(312, 20)
        Me.txtWEBfileDescription.TabIndex = 113
        '
        'KryptonLabel41
        '
        Me.KryptonLabel41.Location = New System.Drawing.Point(28, 90)
        Me.KryptonLabel41.Name = "KryptonLabel41"
        Me.KryptonLabel41.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel41.TabIndex = 112
        Me.KryptonLabel41.Values.Text = "File description :"
        '
        'picWEBfileDescription
        '
        Me.picWEBfileDescription.BackColor = System.Drawing.Color.Transparent
        Me.picWEBfileDescription.Image = My.Resources.Resources.pin_blue
        Me.picWEBfileDescription.Location = New System.Drawing.Point(11, 114)
        Me.picWEBfileDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWEBfileDescription.Name = "picWEBfileDescription"
        Me.picWEBfileDescription.Size = New System.Drawing.Size(16, 16)
        Me.picWEBfileDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWEBfileDescription.TabIndex = 111
        Me.picWEBfileDescription.TabStop = False
        '
        'KryptonLabel40
        '
        Me.KryptonLabel40.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel40.Location = New System.Drawing.Point(11, 10)
        Me.KryptonLabel40.Name = "KryptonLabel40"
        Me.KryptonLabel40.Size = New System.Drawing.Size(291, 26)
        Me.KryptonLabel40.TabIndex = 110
        Me.KryptonLabel40.Values.Text = "Make a file available on the Job Ticket webform"
        '
        'txtWEBfile
        '
        Me.txtWEBfile.Location = New System.Drawing.Point(33, 64)
        Me.txtWEBfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtWEBfile.Name = "txtWEBfile"
        Me.txtWEBfile.Size = New System.Drawing.Size(312, 20)
        Me.txtWEBfile.TabIndex = 109
        '
        'cmdBrowseWEBfile
        '
        Me.cmdBrowseWEBfile.AutoSize = True
        Me.cmdBrowseWEBfile.Location = New System.Drawing.Point(351, 60)
        Me.cmdBrowseWEBfile.Name = "cmdBrowseWEBfile"
        Me.cmdBrowseWEBfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseWEBfile.TabIndex = 110
        Me.cmdBrowseWEBfile.Values.Image = CType(resources.GetObject("cmdBrowseWEBfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseWEBfile.Values.Text = ""
        '
        'KryptonLabel39
        '
        Me.KryptonLabel39.Location = New System.Drawing.Point(28, 42)
        Me.KryptonLabel39.Name = "KryptonLabel39"
        Me.KryptonLabel39.Size = New System.Drawing.Size(134, 20)
        Me.KryptonLabel39.TabIndex = 108
        Me.KryptonLabel39.Values.Text = "File to upload to WEB :"
        '
        'picWEBfile
        '
        Me.picWEBfile.BackColor = System.Drawing.Color.Transparent
        Me.picWEBfile.Image = My.Resources.Resources.pin_blue
        Me.picWEBfile.Location = New System.Drawing.Point(11, 66)
        Me.picWEBfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWEBfile.Name = "picWEBfile"
        Me.picWEBfile.Size = New System.Drawing.Size(16, 16)
        Me.picWEBfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWEBfile.TabIndex = 107
        Me.picWEBfile.TabStop = False
        '
        'cmdImportJobticket
        '
        Me.cmdImportJobticket.AutoSize = True
        Me.cmdImportJobticket.Location = New System.Drawing.Point(377, 55)
        Me.cmdImportJobticket.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdImportJobticket.Name = "cmdImportJobticket"
        Me.cmdImportJobticket.Size = New System.Drawing.Size(25, 24)
        Me.cmdImportJobticket.TabIndex = 5
        Me.cmdImportJobticket.Values.Image = CType(resources.GetObject("cmdImportJobticket.Values.Image"), System.Drawing.Image)
        Me.cmdImportJobticket.Values.Text = ""
        '
        'panelRetries
        '
        Me.panelRetries.BackColor = System.Drawing.Color.Transparent
        Me.panelRetries.Controls.Add(Me.picRetries)
        Me.panelRetries.Controls.Add(Me.txtRetries)
        Me.panelRetries.Controls.Add(Me.KryptonLabel43)
        Me.panelRetries.Enabled = False
        Me.panelRetries.Location = New System.Drawing.Point(211, 3)
        Me.panelRetries.Name = "panelRetries"
        Me.panelRetries.Size = New System.Drawing.Size(200, 46)
        Me.panelRetries.TabIndex = 142
        '
        'picRetries
        '
        Me.picRetries.BackColor = System.Drawing.Color.Transparent
        Me.picRetries.Image = My.Resources.Resources.pin_blue
        Me.picRetries.Location = New System.Drawing.Point(101, 14)
        Me.picRetries.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRetries.Name = "picRetries"
        Me.picRetries.Size = New System.Drawing.Size(16, 16)
        Me.picRetries.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRetries.TabIndex = 141
        Me.picRetries.TabStop = False
        '
        'txtRetries
        '
        Me.txtRetries.Location = New System.Drawing.Point(123, 12)
        Me.txtRetries.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRetries.Name = "txtRetries"
        Me.txtRetries.Size = New System.Drawing.Size(68, 20)
        Me.txtRetries.TabIndex = 2
        Me.txtRetries.Text = "4"
        '
        'KryptonLabel43
        '
        Me.KryptonLabel43.Location = New System.Drawing.Point(48, 12)
        Me.KryptonLabel43.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel43.Name = "KryptonLabel43"
        Me.KryptonLabel43.Size = New System.Drawing.Size(54, 20)
        Me.KryptonLabel43.TabIndex = 140
        Me.KryptonLabel43.Values.Text = "Retries :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandJobTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(414, 462)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandJobTicket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JobTicket Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.txtJobTicket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTicketID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJobticket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRead.ResumeLayout(False)
        CType(Me.navRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navRead.ResumeLayout(False)
        CType(Me.pageReadVar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadVar1.ResumeLayout(False)
        Me.pageReadVar1.PerformLayout()
        CType(Me.picReadVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadTicketVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageReadVar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadVar2.ResumeLayout(False)
        Me.pageReadVar2.PerformLayout()
        CType(Me.picReadVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadJobticketVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageReadVar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadVar3.ResumeLayout(False)
        Me.pageReadVar3.PerformLayout()
        CType(Me.picReadVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadJobticketVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageReadVar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadVar4.ResumeLayout(False)
        Me.pageReadVar4.PerformLayout()
        CType(Me.picReadVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadJobticketVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageReadVar5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadVar5.ResumeLayout(False)
        Me.pageReadVar5.PerformLayout()
        CType(Me.picReadVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadJobticketVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReadVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite.ResumeLayout(False)
        CType(Me.navWrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWrite.ResumeLayout(False)
        CType(Me.pageWrite1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite1.ResumeLayout(False)
        Me.pageWrite1.PerformLayout()
        CType(Me.picWriteValue1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWriteJobticketVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWrite2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite2.ResumeLayout(False)
        Me.pageWrite2.PerformLayout()
        CType(Me.picWriteValue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWriteJobticketVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWrite3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite3.ResumeLayout(False)
        Me.pageWrite3.PerformLayout()
        CType(Me.picWriteValue3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWriteJobticketVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWrite4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite4.ResumeLayout(False)
        Me.pageWrite4.PerformLayout()
        CType(Me.picWriteValue4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWriteJobticketVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageWrite5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageWrite5.ResumeLayout(False)
        Me.pageWrite5.PerformLayout()
        CType(Me.picWriteValue5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWriteJobticketVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd.ResumeLayout(False)
        CType(Me.navAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navAdd.ResumeLayout(False)
        CType(Me.pageAdd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd1.ResumeLayout(False)
        Me.pageAdd1.PerformLayout()
        CType(Me.picAddValue1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdd2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd2.ResumeLayout(False)
        Me.pageAdd2.PerformLayout()
        CType(Me.picAddValue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdd3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd3.ResumeLayout(False)
        Me.pageAdd3.PerformLayout()
        CType(Me.picAddValue3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdd4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd4.ResumeLayout(False)
        Me.pageAdd4.PerformLayout()
        CType(Me.picAddValue4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageAdd5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdd5.ResumeLayout(False)
        Me.pageAdd5.PerformLayout()
        CType(Me.picAddValue5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove.ResumeLayout(False)
        CType(Me.navRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navRemove.ResumeLayout(False)
        CType(Me.pageRemove1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove1.ResumeLayout(False)
        Me.pageRemove1.PerformLayout()
        CType(Me.cmbRemoveVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveVar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemove2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove2.ResumeLayout(False)
        Me.pageRemove2.PerformLayout()
        CType(Me.cmbRemoveVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveVar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemove3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove3.ResumeLayout(False)
        Me.pageRemove3.PerformLayout()
        CType(Me.cmbRemoveVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveVar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemove4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove4.ResumeLayout(False)
        Me.pageRemove4.PerformLayout()
        CType(Me.cmbRemoveVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveVar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageRemove5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRemove5.ResumeLayout(False)
        Me.pageRemove5.PerformLayout()
        CType(Me.cmbRemoveVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoveVar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageInteractive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageInteractive.ResumeLayout(False)
        Me.pageInteractive.PerformLayout()
        CType(Me.cmbInteractiveVariable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageSendFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSendFile.ResumeLayout(False)
        Me.pageSendFile.PerformLayout()
        CType(Me.picWEBroot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWEBfileDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWEBfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelRetries.ResumeLayout(False)
        Me.panelRetries.PerformLayout()
        CType(Me.picRetries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
