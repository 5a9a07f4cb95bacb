<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandCurl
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
        Me.chkShowStdErr = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.panelStdErr = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmbVarStdErr = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkCaptureStdErr = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkShowStdOut = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAppendCrLf = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.txtFilterFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOutputfile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFilterFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtReplaceFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picReplaceFile = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picRE = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRE = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtREreplace = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picREreplace = New System.Windows.Forms.PictureBox()
        Me.linkDownload = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCommandline = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCommandline = New System.Windows.Forms.PictureBox()
        Me.chkUseExitCode = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseCurlExe = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCurlExe = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picCurlExe = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cmdZoom1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.panelStdErr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelStdErr.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelStdErr.Panel.SuspendLayout()
        Me.panelStdErr.SuspendLayout()
        CType(Me.cmbVarStdErr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilterFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplaceFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picREreplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCommandline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurlExe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdZoom1)
        Me.KryptonPanel.Controls.Add(Me.chkShowStdErr)
        Me.KryptonPanel.Controls.Add(Me.panelStdErr)
        Me.KryptonPanel.Controls.Add(Me.chkShowStdOut)
        Me.KryptonPanel.Controls.Add(Me.chkAppendCrLf)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.linkDownload)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.txtTimeout)
        Me.KryptonPanel.Controls.Add(Me.picTimeout)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.txtCommandline)
        Me.KryptonPanel.Controls.Add(Me.picCommandline)
        Me.KryptonPanel.Controls.Add(Me.chkUseExitCode)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseCurlExe)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtCurlExe)
        Me.KryptonPanel.Controls.Add(Me.picCurlExe)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(929, 402)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkShowStdErr
        '
        Me.chkShowStdErr.Location = New System.Drawing.Point(364, 192)
        Me.chkShowStdErr.Name = "chkShowStdErr"
        Me.chkShowStdErr.Size = New System.Drawing.Size(89, 20)
        Me.chkShowStdErr.TabIndex = 9
        Me.chkShowStdErr.Values.Text = "Show StdErr"
        '
        'panelStdErr
        '
        Me.panelStdErr.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.panelStdErr.Enabled = False
        Me.panelStdErr.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelStdErr.Location = New System.Drawing.Point(33, 197)
        Me.panelStdErr.Name = "panelStdErr"
        '
        'panelStdErr.Panel
        '
        Me.panelStdErr.Panel.Controls.Add(Me.cmbVarStdErr)
        Me.panelStdErr.Panel.Controls.Add(Me.chkCaptureStdErr)
        Me.panelStdErr.Size = New System.Drawing.Size(431, 55)
        Me.panelStdErr.TabIndex = 163
        Me.panelStdErr.Values.Heading = ""
        '
        'cmbVarStdErr
        '
        Me.cmbVarStdErr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarStdErr.DropDownWidth = 202
        Me.cmbVarStdErr.Enabled = False
        Me.cmbVarStdErr.Location = New System.Drawing.Point(178, 13)
        Me.cmbVarStdErr.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbVarStdErr.Name = "cmbVarStdErr"
        Me.cmbVarStdErr.Size = New System.Drawing.Size(238, 21)
        Me.cmbVarStdErr.TabIndex = 11
        '
        'chkCaptureStdErr
        '
        Me.chkCaptureStdErr.Location = New System.Drawing.Point(8, 13)
        Me.chkCaptureStdErr.Name = "chkCaptureStdErr"
        Me.chkCaptureStdErr.Size = New System.Drawing.Size(170, 20)
        Me.chkCaptureStdErr.TabIndex = 10
        Me.chkCaptureStdErr.Values.Text = "Capture StdErr to variable :"
        '
        'chkShowStdOut
        '
        Me.chkShowStdOut.Location = New System.Drawing.Point(33, 112)
        Me.chkShowStdOut.Name = "chkShowStdOut"
        Me.chkShowStdOut.Size = New System.Drawing.Size(95, 20)
        Me.chkShowStdOut.TabIndex = 4
        Me.chkShowStdOut.Values.Text = "Show StdOut"
        '
        'chkAppendCrLf
        '
        Me.chkAppendCrLf.Location = New System.Drawing.Point(33, 86)
        Me.chkAppendCrLf.Name = "chkAppendCrLf"
        Me.chkAppendCrLf.Size = New System.Drawing.Size(147, 20)
        Me.chkAppendCrLf.TabIndex = 3
        Me.chkAppendCrLf.Values.Text = "Append CrLf to output"
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonGroupBox2.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(485, 150)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmbEncoding)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picEncoding)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtFilterFile)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtOutputfile)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picOutputfile)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picFilterFile)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtReplaceFile)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.picReplaceFile)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(431, 197)
        Me.KryptonGroupBox2.TabIndex = 159
        Me.KryptonGroupBox2.Values.Heading = "Save output to file"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(28, 133)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(357, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 19
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel10.Location = New System.Drawing.Point(24, 111)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel10.TabIndex = 161
        Me.KryptonLabel10.Values.Text = "Encoding :"
        '
        'picEncoding
        '
        Me.picEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(6, 136)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 160
        Me.picEncoding.TabStop = False
        '
        'txtFilterFile
        '
        Me.txtFilterFile.Location = New System.Drawing.Point(28, 25)
        Me.txtFilterFile.Name = "txtFilterFile"
        Me.txtFilterFile.Size = New System.Drawing.Size(257, 23)
        Me.txtFilterFile.TabIndex = 15
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(391, 73)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 18
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(24, 55)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(249, 20)
        Me.KryptonLabel6.TabIndex = 158
        Me.KryptonLabel6.Values.Text = "Output file (leave empty for no file output) :"
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(28, 77)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(357, 23)
        Me.txtOutputfile.TabIndex = 17
        '
        'picOutputfile
        '
        Me.picOutputfile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputfile.Image = My.Resources.Resources.pin_blue
        Me.picOutputfile.Location = New System.Drawing.Point(6, 80)
        Me.picOutputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputfile.Name = "picOutputfile"
        Me.picOutputfile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputfile.TabIndex = 157
        Me.picOutputfile.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(196, 20)
        Me.KryptonLabel5.TabIndex = 152
        Me.KryptonLabel5.Values.Text = "Filter output (regular-expression) :"
        '
        'picFilterFile
        '
        Me.picFilterFile.BackColor = System.Drawing.Color.Transparent
        Me.picFilterFile.Image = My.Resources.Resources.pin_blue
        Me.picFilterFile.Location = New System.Drawing.Point(6, 28)
        Me.picFilterFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilterFile.Name = "picFilterFile"
        Me.picFilterFile.Size = New System.Drawing.Size(16, 16)
        Me.picFilterFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilterFile.TabIndex = 151
        Me.picFilterFile.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(309, 4)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel7.TabIndex = 155
        Me.KryptonLabel7.Values.Text = "Replace string :"
        '
        'txtReplaceFile
        '
        Me.txtReplaceFile.Location = New System.Drawing.Point(313, 26)
        Me.txtReplaceFile.Name = "txtReplaceFile"
        Me.txtReplaceFile.Size = New System.Drawing.Size(103, 23)
        Me.txtReplaceFile.TabIndex = 16
        Me.txtReplaceFile.Text = "$1"
        '
        'picReplaceFile
        '
        Me.picReplaceFile.BackColor = System.Drawing.Color.Transparent
        Me.picReplaceFile.Image = My.Resources.Resources.pin_blue
        Me.picReplaceFile.Location = New System.Drawing.Point(291, 28)
        Me.picReplaceFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplaceFile.Name = "picReplaceFile"
        Me.picReplaceFile.Size = New System.Drawing.Size(16, 16)
        Me.picReplaceFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplaceFile.TabIndex = 154
        Me.picReplaceFile.TabStop = False
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(485, 12)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.cmbVarName)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picRE)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtRE)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.txtREreplace)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.picREreplace)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(431, 132)
        Me.KryptonGroupBox1.TabIndex = 158
        Me.KryptonGroupBox1.Values.Heading = "Save output to variable"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 4)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(196, 20)
        Me.KryptonLabel1.TabIndex = 152
        Me.KryptonLabel1.Values.Text = "Filter output (regular-expression) :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(24, 52)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(241, 20)
        Me.KryptonLabel3.TabIndex = 149
        Me.KryptonLabel3.Values.Text = "Save regular-expression result to variable :"
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(28, 74)
        Me.cmbVarName.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(388, 21)
        Me.cmbVarName.TabIndex = 14
        '
        'picRE
        '
        Me.picRE.BackColor = System.Drawing.Color.Transparent
        Me.picRE.Image = My.Resources.Resources.pin_blue
        Me.picRE.Location = New System.Drawing.Point(6, 29)
        Me.picRE.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRE.Name = "picRE"
        Me.picRE.Size = New System.Drawing.Size(16, 16)
        Me.picRE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRE.TabIndex = 151
        Me.picRE.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(309, 4)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel4.TabIndex = 155
        Me.KryptonLabel4.Values.Text = "Replace string :"
        '
        'txtRE
        '
        Me.txtRE.Location = New System.Drawing.Point(28, 26)
        Me.txtRE.Name = "txtRE"
        Me.txtRE.Size = New System.Drawing.Size(257, 23)
        Me.txtRE.TabIndex = 12
        '
        'txtREreplace
        '
        Me.txtREreplace.Location = New System.Drawing.Point(313, 26)
        Me.txtREreplace.Name = "txtREreplace"
        Me.txtREreplace.Size = New System.Drawing.Size(103, 23)
        Me.txtREreplace.TabIndex = 13
        Me.txtREreplace.Text = "$1"
        '
        'picREreplace
        '
        Me.picREreplace.BackColor = System.Drawing.Color.Transparent
        Me.picREreplace.Image = My.Resources.Resources.pin_blue
        Me.picREreplace.Location = New System.Drawing.Point(291, 29)
        Me.picREreplace.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picREreplace.Name = "picREreplace"
        Me.picREreplace.Size = New System.Drawing.Size(16, 16)
        Me.picREreplace.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picREreplace.TabIndex = 154
        Me.picREreplace.TabStop = False
        '
        'linkDownload
        '
        Me.linkDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkDownload.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.linkDownload.Location = New System.Drawing.Point(177, 311)
        Me.linkDownload.Name = "linkDownload"
        Me.linkDownload.Size = New System.Drawing.Size(102, 20)
        Me.linkDownload.StateCommon.ShortText.Color1 = System.Drawing.Color.Maroon
        Me.linkDownload.TabIndex = 157
        Me.linkDownload.Values.Text = "Download here..."
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel12.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel12.Location = New System.Drawing.Point(149, 279)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(158, 26)
        Me.KryptonLabel12.StateCommon.ShortText.Color1 = System.Drawing.Color.Maroon
        Me.KryptonLabel12.TabIndex = 156
        Me.KryptonLabel12.Values.Text = "This plugin requires Curl."
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_Curl
        Me.PictureBox1.Location = New System.Drawing.Point(51, 358)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(303, 82)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(130, 23)
        Me.txtTimeout.TabIndex = 5
        Me.txtTimeout.Text = "300"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(281, 84)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 145
        Me.picTimeout.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(299, 60)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel8.TabIndex = 146
        Me.KryptonLabel8.Values.Text = "Timeout :"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.Location = New System.Drawing.Point(436, 82)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(31, 20)
        Me.KryptonLabel11.TabIndex = 147
        Me.KryptonLabel11.Values.Text = "sec."
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(29, 138)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(93, 20)
        Me.KryptonLabel9.TabIndex = 134
        Me.KryptonLabel9.Values.Text = "Commandline :"
        '
        'txtCommandline
        '
        Me.txtCommandline.Location = New System.Drawing.Point(33, 160)
        Me.txtCommandline.Name = "txtCommandline"
        Me.txtCommandline.Size = New System.Drawing.Size(400, 23)
        Me.txtCommandline.TabIndex = 6
        '
        'picCommandline
        '
        Me.picCommandline.BackColor = System.Drawing.Color.Transparent
        Me.picCommandline.Image = My.Resources.Resources.pin_blue
        Me.picCommandline.Location = New System.Drawing.Point(11, 163)
        Me.picCommandline.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCommandline.Name = "picCommandline"
        Me.picCommandline.Size = New System.Drawing.Size(16, 16)
        Me.picCommandline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCommandline.TabIndex = 133
        Me.picCommandline.TabStop = False
        '
        'chkUseExitCode
        '
        Me.chkUseExitCode.Location = New System.Drawing.Point(33, 60)
        Me.chkUseExitCode.Name = "chkUseExitCode"
        Me.chkUseExitCode.Size = New System.Drawing.Size(167, 20)
        Me.chkUseExitCode.TabIndex = 2
        Me.chkUseExitCode.Values.Text = "Use exit-code for Errorflag"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(805, 365)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 365)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(748, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdBrowseCurlExe
        '
        Me.cmdBrowseCurlExe.AutoSize = True
        Me.cmdBrowseCurlExe.Location = New System.Drawing.Point(439, 30)
        Me.cmdBrowseCurlExe.Name = "cmdBrowseCurlExe"
        Me.cmdBrowseCurlExe.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseCurlExe.TabIndex = 1
        Me.cmdBrowseCurlExe.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseCurlExe.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(100, 20)
        Me.KryptonLabel2.TabIndex = 109
        Me.KryptonLabel2.Values.Text = "Curl executable :"
        '
        'txtCurlExe
        '
        Me.txtCurlExe.Location = New System.Drawing.Point(33, 34)
        Me.txtCurlExe.Name = "txtCurlExe"
        Me.txtCurlExe.Size = New System.Drawing.Size(400, 23)
        Me.txtCurlExe.TabIndex = 0
        '
        'picCurlExe
        '
        Me.picCurlExe.BackColor = System.Drawing.Color.Transparent
        Me.picCurlExe.Image = My.Resources.Resources.pin_blue
        Me.picCurlExe.Location = New System.Drawing.Point(11, 37)
        Me.picCurlExe.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCurlExe.Name = "picCurlExe"
        Me.picCurlExe.Size = New System.Drawing.Size(16, 16)
        Me.picCurlExe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCurlExe.TabIndex = 108
        Me.picCurlExe.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_Curl
        Me.picIcon.Location = New System.Drawing.Point(13, 358)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 104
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
        'cmdZoom1
        '
        Me.cmdZoom1.AutoSize = True
        Me.cmdZoom1.Location = New System.Drawing.Point(439, 156)
        Me.cmdZoom1.Name = "cmdZoom1"
        Me.cmdZoom1.Size = New System.Drawing.Size(25, 24)
        Me.cmdZoom1.TabIndex = 164
        Me.cmdZoom1.Values.Image = My.Resources.Resources.document_zoom_in
        Me.cmdZoom1.Values.Text = ""
        '
        'frmCommandCurl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(929, 402)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandCurl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Curl Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.panelStdErr.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelStdErr.Panel.ResumeLayout(False)
        Me.panelStdErr.Panel.PerformLayout()
        CType(Me.panelStdErr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelStdErr.ResumeLayout(False)
        CType(Me.cmbVarStdErr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilterFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplaceFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picREreplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCommandline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurlExe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowseCurlExe As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCurlExe As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCurlExe As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkUseExitCode As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCommandline As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCommandline As System.Windows.Forms.PictureBox
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkShowStdErr As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkShowStdOut As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRE As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRE As System.Windows.Forms.PictureBox
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtREreplace As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picREreplace As System.Windows.Forms.PictureBox
    Friend WithEvents linkDownload As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFilterFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilterFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtReplaceFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picReplaceFile As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkAppendCrLf As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelStdErr As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents chkCaptureStdErr As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbVarStdErr As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmbEncoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
    Friend WithEvents cmdZoom1 As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
