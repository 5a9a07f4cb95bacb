<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandPSEXEC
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
        Me.cmbPriority = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPriority = New System.Windows.Forms.PictureBox()
        Me.optNormal = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optLimited = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optElevated = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.linkDownload = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPSEXECtimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPSEXECtimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkUseExitCode = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCopyProgram = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNonInteractive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkInteract = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkRunSystem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtArguments = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picArguments = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseCommand = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtConnectionTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picConnectionTimeout = New System.Windows.Forms.PictureBox()
        Me.txtCommand = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCommand = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWorkingDirectory = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWorkingDirectory = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePSEXEC = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPSEXEC = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPSEXEC = New System.Windows.Forms.PictureBox()
        Me.txtComputernames = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picComputernames = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPSEXECtimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArguments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkingDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPSEXEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picComputernames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmbPriority)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPanel.Controls.Add(Me.picPriority)
        Me.KryptonPanel.Controls.Add(Me.optNormal)
        Me.KryptonPanel.Controls.Add(Me.optLimited)
        Me.KryptonPanel.Controls.Add(Me.optElevated)
        Me.KryptonPanel.Controls.Add(Me.linkDownload)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPanel.Controls.Add(Me.txtPSEXECtimeout)
        Me.KryptonPanel.Controls.Add(Me.picPSEXECtimeout)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.chkUseExitCode)
        Me.KryptonPanel.Controls.Add(Me.chkCopyProgram)
        Me.KryptonPanel.Controls.Add(Me.chkNonInteractive)
        Me.KryptonPanel.Controls.Add(Me.chkInteract)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.chkRunSystem)
        Me.KryptonPanel.Controls.Add(Me.txtArguments)
        Me.KryptonPanel.Controls.Add(Me.picArguments)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseCommand)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.txtConnectionTimeout)
        Me.KryptonPanel.Controls.Add(Me.picConnectionTimeout)
        Me.KryptonPanel.Controls.Add(Me.txtCommand)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picCommand)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.txtWorkingDirectory)
        Me.KryptonPanel.Controls.Add(Me.picWorkingDirectory)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePSEXEC)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtPSEXEC)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picPSEXEC)
        Me.KryptonPanel.Controls.Add(Me.txtComputernames)
        Me.KryptonPanel.Controls.Add(Me.picComputernames)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(821, 343)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownWidth = 164
        Me.cmbPriority.Items.AddRange(New Object() {"Low", "BelowNormal", "Normal", "AboveNormal", "High", "Realtime"})
        Me.cmbPriority.Location = New System.Drawing.Point(644, 157)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(164, 21)
        Me.cmbPriority.TabIndex = 18
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(640, 136)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel13.TabIndex = 151
        Me.KryptonLabel13.Values.Text = "Priority :"
        '
        'picPriority
        '
        Me.picPriority.BackColor = System.Drawing.Color.Transparent
        Me.picPriority.Image = My.Resources.Resources.pin_blue
        Me.picPriority.Location = New System.Drawing.Point(622, 160)
        Me.picPriority.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPriority.Name = "picPriority"
        Me.picPriority.Size = New System.Drawing.Size(16, 16)
        Me.picPriority.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPriority.TabIndex = 150
        Me.picPriority.TabStop = False
        '
        'optNormal
        '
        Me.optNormal.Checked = True
        Me.optNormal.Location = New System.Drawing.Point(264, 36)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(86, 20)
        Me.optNormal.TabIndex = 2
        Me.optNormal.Values.Text = "Run normal"
        '
        'optLimited
        '
        Me.optLimited.Location = New System.Drawing.Point(264, 88)
        Me.optLimited.Name = "optLimited"
        Me.optLimited.Size = New System.Drawing.Size(85, 20)
        Me.optLimited.TabIndex = 4
        Me.optLimited.Values.Text = "Run limited"
        '
        'optElevated
        '
        Me.optElevated.Location = New System.Drawing.Point(264, 62)
        Me.optElevated.Name = "optElevated"
        Me.optElevated.Size = New System.Drawing.Size(93, 20)
        Me.optElevated.TabIndex = 3
        Me.optElevated.Values.Text = "Run elevated"
        '
        'linkDownload
        '
        Me.linkDownload.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.linkDownload.Location = New System.Drawing.Point(554, 272)
        Me.linkDownload.Name = "linkDownload"
        Me.linkDownload.Size = New System.Drawing.Size(102, 20)
        Me.linkDownload.StateCommon.ShortText.Color1 = System.Drawing.Color.Maroon
        Me.linkDownload.TabIndex = 145
        Me.linkDownload.Values.Text = "Download here..."
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel12.Location = New System.Drawing.Point(402, 244)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(407, 26)
        Me.KryptonLabel12.StateCommon.ShortText.Color1 = System.Drawing.Color.Maroon
        Me.KryptonLabel12.TabIndex = 144
        Me.KryptonLabel12.Values.Text = "This plugin requires Sysinternals PsExec from the Sysinternals Suite!"
        '
        'txtPSEXECtimeout
        '
        Me.txtPSEXECtimeout.Location = New System.Drawing.Point(644, 206)
        Me.txtPSEXECtimeout.Name = "txtPSEXECtimeout"
        Me.txtPSEXECtimeout.Size = New System.Drawing.Size(130, 20)
        Me.txtPSEXECtimeout.TabIndex = 20
        Me.txtPSEXECtimeout.Text = "300"
        Me.txtPSEXECtimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picPSEXECtimeout
        '
        Me.picPSEXECtimeout.BackColor = System.Drawing.Color.Transparent
        Me.picPSEXECtimeout.Image = My.Resources.Resources.pin_blue
        Me.picPSEXECtimeout.Location = New System.Drawing.Point(622, 208)
        Me.picPSEXECtimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPSEXECtimeout.Name = "picPSEXECtimeout"
        Me.picPSEXECtimeout.Size = New System.Drawing.Size(16, 16)
        Me.picPSEXECtimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPSEXECtimeout.TabIndex = 141
        Me.picPSEXECtimeout.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(640, 184)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel8.TabIndex = 142
        Me.KryptonLabel8.Values.Text = "PsExec timeout :"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(777, 206)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel11.TabIndex = 143
        Me.KryptonLabel11.Values.Text = "sec."
        '
        'chkUseExitCode
        '
        Me.chkUseExitCode.Location = New System.Drawing.Point(439, 62)
        Me.chkUseExitCode.Name = "chkUseExitCode"
        Me.chkUseExitCode.Size = New System.Drawing.Size(167, 20)
        Me.chkUseExitCode.TabIndex = 14
        Me.chkUseExitCode.Values.Text = "Use exit-code for Errorflag"
        '
        'chkCopyProgram
        '
        Me.chkCopyProgram.Location = New System.Drawing.Point(33, 195)
        Me.chkCopyProgram.Name = "chkCopyProgram"
        Me.chkCopyProgram.Size = New System.Drawing.Size(216, 20)
        Me.chkCopyProgram.TabIndex = 8
        Me.chkCopyProgram.Values.Text = "Copy program to remote computer"
        '
        'chkNonInteractive
        '
        Me.chkNonInteractive.Location = New System.Drawing.Point(33, 221)
        Me.chkNonInteractive.Name = "chkNonInteractive"
        Me.chkNonInteractive.Size = New System.Drawing.Size(214, 20)
        Me.chkNonInteractive.TabIndex = 9
        Me.chkNonInteractive.Values.Text = "Don't wait for process to terminate"
        '
        'chkInteract
        '
        Me.chkInteract.Location = New System.Drawing.Point(255, 195)
        Me.chkInteract.Name = "chkInteract"
        Me.chkInteract.Size = New System.Drawing.Size(139, 20)
        Me.chkInteract.TabIndex = 10
        Me.chkInteract.Values.Text = "Interact with desktop"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(29, 247)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel10.TabIndex = 135
        Me.KryptonLabel10.Values.Text = "Arguments :"
        '
        'chkRunSystem
        '
        Me.chkRunSystem.Location = New System.Drawing.Point(264, 121)
        Me.chkRunSystem.Name = "chkRunSystem"
        Me.chkRunSystem.Size = New System.Drawing.Size(102, 20)
        Me.chkRunSystem.TabIndex = 5
        Me.chkRunSystem.Values.Text = "Run as System"
        '
        'txtArguments
        '
        Me.txtArguments.Location = New System.Drawing.Point(33, 269)
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(338, 20)
        Me.txtArguments.TabIndex = 11
        '
        'picArguments
        '
        Me.picArguments.BackColor = System.Drawing.Color.Transparent
        Me.picArguments.Image = My.Resources.Resources.pin_blue
        Me.picArguments.Location = New System.Drawing.Point(11, 271)
        Me.picArguments.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picArguments.Name = "picArguments"
        Me.picArguments.Size = New System.Drawing.Size(16, 16)
        Me.picArguments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArguments.TabIndex = 134
        Me.picArguments.TabStop = False
        '
        'cmdBrowseCommand
        '
        Me.cmdBrowseCommand.AutoSize = True
        Me.cmdBrowseCommand.Location = New System.Drawing.Point(377, 165)
        Me.cmdBrowseCommand.Name = "cmdBrowseCommand"
        Me.cmdBrowseCommand.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseCommand.TabIndex = 7
        Me.cmdBrowseCommand.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseCommand.Values.Text = ""
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(29, 147)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel9.TabIndex = 131
        Me.KryptonLabel9.Values.Text = "Command :"
        '
        'txtConnectionTimeout
        '
        Me.txtConnectionTimeout.Location = New System.Drawing.Point(439, 206)
        Me.txtConnectionTimeout.Name = "txtConnectionTimeout"
        Me.txtConnectionTimeout.Size = New System.Drawing.Size(130, 20)
        Me.txtConnectionTimeout.TabIndex = 19
        Me.txtConnectionTimeout.Text = "30"
        Me.txtConnectionTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picConnectionTimeout
        '
        Me.picConnectionTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picConnectionTimeout.Image = My.Resources.Resources.pin_blue
        Me.picConnectionTimeout.Location = New System.Drawing.Point(417, 208)
        Me.picConnectionTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picConnectionTimeout.Name = "picConnectionTimeout"
        Me.picConnectionTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picConnectionTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConnectionTimeout.TabIndex = 117
        Me.picConnectionTimeout.TabStop = False
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(33, 169)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(338, 20)
        Me.txtCommand.TabIndex = 6
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(435, 184)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(125, 20)
        Me.KryptonLabel5.TabIndex = 118
        Me.KryptonLabel5.Values.Text = "Connection timeout :"
        '
        'picCommand
        '
        Me.picCommand.BackColor = System.Drawing.Color.Transparent
        Me.picCommand.Image = My.Resources.Resources.pin_blue
        Me.picCommand.Location = New System.Drawing.Point(11, 171)
        Me.picCommand.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCommand.Name = "picCommand"
        Me.picCommand.Size = New System.Drawing.Size(16, 16)
        Me.picCommand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCommand.TabIndex = 130
        Me.picCommand.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(572, 206)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel6.TabIndex = 119
        Me.KryptonLabel6.Values.Text = "sec."
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(435, 136)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(165, 20)
        Me.KryptonLabel7.TabIndex = 123
        Me.KryptonLabel7.Values.Text = "Working directory (remote) :"
        '
        'txtWorkingDirectory
        '
        Me.txtWorkingDirectory.Location = New System.Drawing.Point(439, 158)
        Me.txtWorkingDirectory.Name = "txtWorkingDirectory"
        Me.txtWorkingDirectory.Size = New System.Drawing.Size(164, 20)
        Me.txtWorkingDirectory.TabIndex = 17
        '
        'picWorkingDirectory
        '
        Me.picWorkingDirectory.BackColor = System.Drawing.Color.Transparent
        Me.picWorkingDirectory.Image = My.Resources.Resources.pin_blue
        Me.picWorkingDirectory.Location = New System.Drawing.Point(417, 160)
        Me.picWorkingDirectory.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWorkingDirectory.Name = "picWorkingDirectory"
        Me.picWorkingDirectory.Size = New System.Drawing.Size(16, 16)
        Me.picWorkingDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkingDirectory.TabIndex = 122
        Me.picWorkingDirectory.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(640, 88)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(102, 20)
        Me.KryptonLabel4.TabIndex = 111
        Me.KryptonLabel4.Values.Text = "Login password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(644, 110)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(164, 20)
        Me.txtPassword.TabIndex = 16
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(622, 112)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 110
        Me.picPassword.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(435, 88)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(104, 20)
        Me.KryptonLabel3.TabIndex = 108
        Me.KryptonLabel3.Values.Text = "Login username :"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(439, 110)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(164, 20)
        Me.txtUsername.TabIndex = 15
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(417, 112)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 107
        Me.picUsername.TabStop = False
        '
        'cmdBrowsePSEXEC
        '
        Me.cmdBrowsePSEXEC.AutoSize = True
        Me.cmdBrowsePSEXEC.Location = New System.Drawing.Point(783, 32)
        Me.cmdBrowsePSEXEC.Name = "cmdBrowsePSEXEC"
        Me.cmdBrowsePSEXEC.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePSEXEC.TabIndex = 13
        Me.cmdBrowsePSEXEC.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePSEXEC.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(435, 14)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel2.TabIndex = 87
        Me.KryptonLabel2.Values.Text = "PsExec executable :"
        '
        'txtPSEXEC
        '
        Me.txtPSEXEC.Location = New System.Drawing.Point(439, 36)
        Me.txtPSEXEC.Name = "txtPSEXEC"
        Me.txtPSEXEC.Size = New System.Drawing.Size(338, 20)
        Me.txtPSEXEC.TabIndex = 12
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 14)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(168, 20)
        Me.KryptonLabel1.TabIndex = 104
        Me.KryptonLabel1.Values.Text = "(Remote) Computername(s) :"
        '
        'picPSEXEC
        '
        Me.picPSEXEC.BackColor = System.Drawing.Color.Transparent
        Me.picPSEXEC.Image = My.Resources.Resources.pin_blue
        Me.picPSEXEC.Location = New System.Drawing.Point(417, 38)
        Me.picPSEXEC.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPSEXEC.Name = "picPSEXEC"
        Me.picPSEXEC.Size = New System.Drawing.Size(16, 16)
        Me.picPSEXEC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPSEXEC.TabIndex = 86
        Me.picPSEXEC.TabStop = False
        '
        'txtComputernames
        '
        Me.txtComputernames.Location = New System.Drawing.Point(33, 36)
        Me.txtComputernames.Multiline = True
        Me.txtComputernames.Name = "txtComputernames"
        Me.txtComputernames.Size = New System.Drawing.Size(214, 105)
        Me.txtComputernames.TabIndex = 1
        '
        'picComputernames
        '
        Me.picComputernames.BackColor = System.Drawing.Color.Transparent
        Me.picComputernames.Image = My.Resources.Resources.pin_blue
        Me.picComputernames.Location = New System.Drawing.Point(11, 38)
        Me.picComputernames.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picComputernames.Name = "picComputernames"
        Me.picComputernames.Size = New System.Drawing.Size(16, 16)
        Me.picComputernames.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picComputernames.TabIndex = 103
        Me.picComputernames.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_psexec
        Me.PictureBox1.Location = New System.Drawing.Point(50, 299)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 101
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(666, 306)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(142, 25)
        Me.cmdCancel.TabIndex = 22
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 306)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(610, 25)
        Me.cmdOk.TabIndex = 21
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_psexec
        Me.picIcon.Location = New System.Drawing.Point(12, 299)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 100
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
        'frmCommandPSEXEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(821, 343)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPSEXEC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PsExec Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbPriority, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPriority, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPSEXECtimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArguments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnectionTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkingDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPSEXEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picComputernames, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtComputernames As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picComputernames As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPSEXEC As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPSEXEC As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowsePSEXEC As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents chkNonInteractive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkInteract As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtConnectionTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picConnectionTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents chkRunSystem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtWorkingDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picWorkingDirectory As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtArguments As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picArguments As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseCommand As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCommand As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCommand As System.Windows.Forms.PictureBox
    Friend WithEvents chkCopyProgram As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkUseExitCode As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtPSEXECtimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPSEXECtimeout As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents linkDownload As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optNormal As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optLimited As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optElevated As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmbPriority As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPriority As System.Windows.Forms.PictureBox
End Class
