Imports ComponentFactory.Krypton.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandReplaceText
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
        Me.chkEntireFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picEncodingInput = New System.Windows.Forms.PictureBox()
        Me.picEncoding = New System.Windows.Forms.PictureBox()
        Me.cmbEncodingInput = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkDisableVerboseLogging = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbEncoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkExpressionCS = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtReplace4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picReplace4 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lbl4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtSearch4 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.picSearch4 = New System.Windows.Forms.PictureBox()
        Me.txtDestinationfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblDestination = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtReplace3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReplace3 = New System.Windows.Forms.PictureBox()
        Me.chkUpdateSource = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lbl3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkNormalStringComparison = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtSearch3 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSearch1 = New System.Windows.Forms.PictureBox()
        Me.picSearch3 = New System.Windows.Forms.PictureBox()
        Me.txtSearch1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lbl1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtReplace2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picReplace1 = New System.Windows.Forms.PictureBox()
        Me.picReplace2 = New System.Windows.Forms.PictureBox()
        Me.txtReplace1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lbl2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSearch2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSearch2 = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picEncodingInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEncodingInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplace4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplace3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplace1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplace2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEntireFile)
        Me.KryptonPanel.Controls.Add(Me.picEncodingInput)
        Me.KryptonPanel.Controls.Add(Me.picEncoding)
        Me.KryptonPanel.Controls.Add(Me.cmbEncodingInput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.chkDisableVerboseLogging)
        Me.KryptonPanel.Controls.Add(Me.cmbEncoding)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.chkExpressionCS)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtReplace4)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Controls.Add(Me.picReplace4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.lbl4)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.txtSearch4)
        Me.KryptonPanel.Controls.Add(Me.picDestination)
        Me.KryptonPanel.Controls.Add(Me.picSearch4)
        Me.KryptonPanel.Controls.Add(Me.txtDestinationfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.lblDestination)
        Me.KryptonPanel.Controls.Add(Me.txtReplace3)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPanel.Controls.Add(Me.picReplace3)
        Me.KryptonPanel.Controls.Add(Me.chkUpdateSource)
        Me.KryptonPanel.Controls.Add(Me.lbl3)
        Me.KryptonPanel.Controls.Add(Me.chkNormalStringComparison)
        Me.KryptonPanel.Controls.Add(Me.txtSearch3)
        Me.KryptonPanel.Controls.Add(Me.picSearch1)
        Me.KryptonPanel.Controls.Add(Me.picSearch3)
        Me.KryptonPanel.Controls.Add(Me.txtSearch1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.lbl1)
        Me.KryptonPanel.Controls.Add(Me.txtReplace2)
        Me.KryptonPanel.Controls.Add(Me.picReplace1)
        Me.KryptonPanel.Controls.Add(Me.picReplace2)
        Me.KryptonPanel.Controls.Add(Me.txtReplace1)
        Me.KryptonPanel.Controls.Add(Me.lbl2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtSearch2)
        Me.KryptonPanel.Controls.Add(Me.picSearch2)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(652, 451)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEntireFile
        '
        Me.chkEntireFile.Location = New System.Drawing.Point(30, 167)
        Me.chkEntireFile.Name = "chkEntireFile"
        Me.chkEntireFile.Size = New System.Drawing.Size(195, 20)
        Me.chkEntireFile.TabIndex = 11
        Me.chkEntireFile.Values.Text = "Use Entire File (not line-by-line)"
        '
        'picEncodingInput
        '
        Me.picEncodingInput.BackColor = System.Drawing.Color.Transparent
        Me.picEncodingInput.Image = My.Resources.Resources.pin_blue
        Me.picEncodingInput.Location = New System.Drawing.Point(450, 61)
        Me.picEncodingInput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncodingInput.Name = "picEncodingInput"
        Me.picEncodingInput.Size = New System.Drawing.Size(16, 16)
        Me.picEncodingInput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncodingInput.TabIndex = 139
        Me.picEncodingInput.TabStop = False
        '
        'picEncoding
        '
        Me.picEncoding.BackColor = System.Drawing.Color.Transparent
        Me.picEncoding.Image = My.Resources.Resources.pin_blue
        Me.picEncoding.Location = New System.Drawing.Point(450, 119)
        Me.picEncoding.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEncoding.Name = "picEncoding"
        Me.picEncoding.Size = New System.Drawing.Size(16, 16)
        Me.picEncoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEncoding.TabIndex = 136
        Me.picEncoding.TabStop = False
        '
        'cmbEncodingInput
        '
        Me.cmbEncodingInput.DropDownWidth = 137
        Me.cmbEncodingInput.Location = New System.Drawing.Point(472, 58)
        Me.cmbEncodingInput.Name = "cmbEncodingInput"
        Me.cmbEncodingInput.Size = New System.Drawing.Size(168, 21)
        Me.cmbEncodingInput.Sorted = True
        Me.cmbEncodingInput.TabIndex = 3
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(354, 59)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel6.TabIndex = 140
        Me.KryptonLabel6.Values.Text = "Input Encoding :"
        '
        'chkDisableVerboseLogging
        '
        Me.chkDisableVerboseLogging.Checked = True
        Me.chkDisableVerboseLogging.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisableVerboseLogging.Location = New System.Drawing.Point(156, 141)
        Me.chkDisableVerboseLogging.Name = "chkDisableVerboseLogging"
        Me.chkDisableVerboseLogging.Size = New System.Drawing.Size(160, 20)
        Me.chkDisableVerboseLogging.TabIndex = 10
        Me.chkDisableVerboseLogging.Values.Text = "Disable Verbose Logging"
        '
        'cmbEncoding
        '
        Me.cmbEncoding.DropDownWidth = 137
        Me.cmbEncoding.Location = New System.Drawing.Point(472, 116)
        Me.cmbEncoding.Name = "cmbEncoding"
        Me.cmbEncoding.Size = New System.Drawing.Size(168, 21)
        Me.cmbEncoding.Sorted = True
        Me.cmbEncoding.TabIndex = 6
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ReplaceText
        Me.picIcon.Location = New System.Drawing.Point(13, 407)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(343, 117)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(110, 20)
        Me.KryptonLabel4.TabIndex = 137
        Me.KryptonLabel4.Values.Text = "Output Encoding :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 414)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(464, 25)
        Me.cmdOk.TabIndex = 20
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(521, 414)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(119, 25)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'chkExpressionCS
        '
        Me.chkExpressionCS.Checked = True
        Me.chkExpressionCS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExpressionCS.Location = New System.Drawing.Point(30, 141)
        Me.chkExpressionCS.Name = "chkExpressionCS"
        Me.chkExpressionCS.Size = New System.Drawing.Size(100, 20)
        Me.chkExpressionCS.TabIndex = 8
        Me.chkExpressionCS.Values.Text = "Case Sensitive"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ReplaceText
        Me.PictureBox1.Location = New System.Drawing.Point(51, 407)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(353, 351)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel2.TabIndex = 134
        Me.KryptonLabel2.Values.Text = "Replace String 4 :"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(8, 34)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 101
        Me.picSource.TabStop = False
        '
        'txtReplace4
        '
        Me.txtReplace4.Location = New System.Drawing.Point(358, 373)
        Me.txtReplace4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReplace4.Name = "txtReplace4"
        Me.txtReplace4.Size = New System.Drawing.Size(282, 23)
        Me.txtReplace4.TabIndex = 19
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(30, 32)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(579, 23)
        Me.txtSourcefile.TabIndex = 1
        '
        'picReplace4
        '
        Me.picReplace4.BackColor = System.Drawing.Color.Transparent
        Me.picReplace4.Image = My.Resources.Resources.pin_blue
        Me.picReplace4.Location = New System.Drawing.Point(336, 375)
        Me.picReplace4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplace4.Name = "picReplace4"
        Me.picReplace4.Size = New System.Drawing.Size(16, 16)
        Me.picReplace4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplace4.TabIndex = 133
        Me.picReplace4.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(25, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel1.TabIndex = 103
        Me.KryptonLabel1.Values.Text = "Sourcefile :"
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(353, 303)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(211, 20)
        Me.lbl4.TabIndex = 132
        Me.lbl4.Values.Text = "Search String 4 (regular-expression) :"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(615, 28)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'txtSearch4
        '
        Me.txtSearch4.Location = New System.Drawing.Point(358, 325)
        Me.txtSearch4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSearch4.Name = "txtSearch4"
        Me.txtSearch4.Size = New System.Drawing.Size(282, 23)
        Me.txtSearch4.TabIndex = 18
        '
        'picDestination
        '
        Me.picDestination.BackColor = System.Drawing.Color.Transparent
        Me.picDestination.Image = My.Resources.Resources.pin_blue
        Me.picDestination.Location = New System.Drawing.Point(8, 91)
        Me.picDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(16, 16)
        Me.picDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestination.TabIndex = 105
        Me.picDestination.TabStop = False
        '
        'picSearch4
        '
        Me.picSearch4.BackColor = System.Drawing.Color.Transparent
        Me.picSearch4.Image = My.Resources.Resources.pin_blue
        Me.picSearch4.Location = New System.Drawing.Point(336, 327)
        Me.picSearch4.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearch4.Name = "picSearch4"
        Me.picSearch4.Size = New System.Drawing.Size(16, 16)
        Me.picSearch4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearch4.TabIndex = 131
        Me.picSearch4.TabStop = False
        '
        'txtDestinationfile
        '
        Me.txtDestinationfile.Location = New System.Drawing.Point(30, 89)
        Me.txtDestinationfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestinationfile.Name = "txtDestinationfile"
        Me.txtDestinationfile.Size = New System.Drawing.Size(579, 23)
        Me.txtDestinationfile.TabIndex = 4
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(353, 248)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel7.TabIndex = 128
        Me.KryptonLabel7.Values.Text = "Replace String 3 :"
        '
        'lblDestination
        '
        Me.lblDestination.Location = New System.Drawing.Point(25, 67)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(151, 20)
        Me.lblDestination.TabIndex = 107
        Me.lblDestination.Values.Text = "Destinationfile (optional) :"
        '
        'txtReplace3
        '
        Me.txtReplace3.Location = New System.Drawing.Point(358, 270)
        Me.txtReplace3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReplace3.Name = "txtReplace3"
        Me.txtReplace3.Size = New System.Drawing.Size(282, 23)
        Me.txtReplace3.TabIndex = 17
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(615, 85)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 5
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'picReplace3
        '
        Me.picReplace3.BackColor = System.Drawing.Color.Transparent
        Me.picReplace3.Image = My.Resources.Resources.pin_blue
        Me.picReplace3.Location = New System.Drawing.Point(336, 272)
        Me.picReplace3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplace3.Name = "picReplace3"
        Me.picReplace3.Size = New System.Drawing.Size(16, 16)
        Me.picReplace3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplace3.TabIndex = 126
        Me.picReplace3.TabStop = False
        '
        'chkUpdateSource
        '
        Me.chkUpdateSource.Location = New System.Drawing.Point(30, 117)
        Me.chkUpdateSource.Name = "chkUpdateSource"
        Me.chkUpdateSource.Size = New System.Drawing.Size(120, 20)
        Me.chkUpdateSource.TabIndex = 7
        Me.chkUpdateSource.Values.Text = "Update Sourcefile"
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(353, 200)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(211, 20)
        Me.lbl3.TabIndex = 125
        Me.lbl3.Values.Text = "Search String 3 (regular-expression) :"
        '
        'chkNormalStringComparison
        '
        Me.chkNormalStringComparison.Location = New System.Drawing.Point(156, 117)
        Me.chkNormalStringComparison.Name = "chkNormalStringComparison"
        Me.chkNormalStringComparison.Size = New System.Drawing.Size(193, 20)
        Me.chkNormalStringComparison.TabIndex = 9
        Me.chkNormalStringComparison.Values.Text = "Use Normal String Comparison"
        '
        'txtSearch3
        '
        Me.txtSearch3.Location = New System.Drawing.Point(358, 222)
        Me.txtSearch3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSearch3.Name = "txtSearch3"
        Me.txtSearch3.Size = New System.Drawing.Size(282, 23)
        Me.txtSearch3.TabIndex = 16
        '
        'picSearch1
        '
        Me.picSearch1.BackColor = System.Drawing.Color.Transparent
        Me.picSearch1.Image = My.Resources.Resources.pin_blue
        Me.picSearch1.Location = New System.Drawing.Point(8, 224)
        Me.picSearch1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearch1.Name = "picSearch1"
        Me.picSearch1.Size = New System.Drawing.Size(16, 16)
        Me.picSearch1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearch1.TabIndex = 111
        Me.picSearch1.TabStop = False
        '
        'picSearch3
        '
        Me.picSearch3.BackColor = System.Drawing.Color.Transparent
        Me.picSearch3.Image = My.Resources.Resources.pin_blue
        Me.picSearch3.Location = New System.Drawing.Point(336, 224)
        Me.picSearch3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearch3.Name = "picSearch3"
        Me.picSearch3.Size = New System.Drawing.Size(16, 16)
        Me.picSearch3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearch3.TabIndex = 123
        Me.picSearch3.TabStop = False
        '
        'txtSearch1
        '
        Me.txtSearch1.Location = New System.Drawing.Point(30, 222)
        Me.txtSearch1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSearch1.Name = "txtSearch1"
        Me.txtSearch1.Size = New System.Drawing.Size(282, 23)
        Me.txtSearch1.TabIndex = 12
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(25, 351)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel5.TabIndex = 122
        Me.KryptonLabel5.Values.Text = "Replace String 2 :"
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(25, 200)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(211, 20)
        Me.lbl1.TabIndex = 113
        Me.lbl1.Values.Text = "Search String 1 (regular-expression) :"
        '
        'txtReplace2
        '
        Me.txtReplace2.Location = New System.Drawing.Point(30, 373)
        Me.txtReplace2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReplace2.Name = "txtReplace2"
        Me.txtReplace2.Size = New System.Drawing.Size(282, 23)
        Me.txtReplace2.TabIndex = 15
        '
        'picReplace1
        '
        Me.picReplace1.BackColor = System.Drawing.Color.Transparent
        Me.picReplace1.Image = My.Resources.Resources.pin_blue
        Me.picReplace1.Location = New System.Drawing.Point(8, 272)
        Me.picReplace1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplace1.Name = "picReplace1"
        Me.picReplace1.Size = New System.Drawing.Size(16, 16)
        Me.picReplace1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplace1.TabIndex = 114
        Me.picReplace1.TabStop = False
        '
        'picReplace2
        '
        Me.picReplace2.BackColor = System.Drawing.Color.Transparent
        Me.picReplace2.Image = My.Resources.Resources.pin_blue
        Me.picReplace2.Location = New System.Drawing.Point(8, 375)
        Me.picReplace2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplace2.Name = "picReplace2"
        Me.picReplace2.Size = New System.Drawing.Size(16, 16)
        Me.picReplace2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplace2.TabIndex = 120
        Me.picReplace2.TabStop = False
        '
        'txtReplace1
        '
        Me.txtReplace1.Location = New System.Drawing.Point(30, 270)
        Me.txtReplace1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReplace1.Name = "txtReplace1"
        Me.txtReplace1.Size = New System.Drawing.Size(282, 23)
        Me.txtReplace1.TabIndex = 13
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(25, 303)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(211, 20)
        Me.lbl2.TabIndex = 119
        Me.lbl2.Values.Text = "Search String 2 (regular-expression) :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(25, 248)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(105, 20)
        Me.KryptonLabel3.TabIndex = 116
        Me.KryptonLabel3.Values.Text = "Replace String 1 :"
        '
        'txtSearch2
        '
        Me.txtSearch2.Location = New System.Drawing.Point(30, 325)
        Me.txtSearch2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSearch2.Name = "txtSearch2"
        Me.txtSearch2.Size = New System.Drawing.Size(282, 23)
        Me.txtSearch2.TabIndex = 14
        '
        'picSearch2
        '
        Me.picSearch2.BackColor = System.Drawing.Color.Transparent
        Me.picSearch2.Image = My.Resources.Resources.pin_blue
        Me.picSearch2.Location = New System.Drawing.Point(8, 327)
        Me.picSearch2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSearch2.Name = "picSearch2"
        Me.picSearch2.Size = New System.Drawing.Size(16, 16)
        Me.picSearch2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearch2.TabIndex = 117
        Me.picSearch2.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandReplaceText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(652, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandReplaceText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReplaceText Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picEncodingInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEncodingInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplace4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplace3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplace1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplace2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As KryptonButton
    Friend WithEvents cmdOk As KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmdBrowseDestination As KryptonButton
    Friend WithEvents lblDestination As KryptonLabel
    Friend WithEvents txtDestinationfile As KryptonTextBox
    Friend WithEvents picDestination As PictureBox
    Friend WithEvents cmdBrowseSource As KryptonButton
    Friend WithEvents KryptonLabel1 As KryptonLabel
    Friend WithEvents txtSourcefile As KryptonTextBox
    Friend WithEvents picSource As PictureBox
    Friend WithEvents chkNormalStringComparison As KryptonCheckBox
    Friend WithEvents chkUpdateSource As KryptonCheckBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents KryptonLabel7 As KryptonLabel
    Friend WithEvents txtReplace3 As KryptonTextBox
    Friend WithEvents picReplace3 As PictureBox
    Friend WithEvents lbl3 As KryptonLabel
    Friend WithEvents txtSearch3 As KryptonTextBox
    Friend WithEvents picSearch3 As PictureBox
    Friend WithEvents KryptonLabel5 As KryptonLabel
    Friend WithEvents txtReplace2 As KryptonTextBox
    Friend WithEvents picReplace2 As PictureBox
    Friend WithEvents lbl2 As KryptonLabel
    Friend WithEvents txtSearch2 As KryptonTextBox
    Friend WithEvents picSearch2 As PictureBox
    Friend WithEvents KryptonLabel3 As KryptonLabel
    Friend WithEvents txtReplace1 As KryptonTextBox
    Friend WithEvents picReplace1 As PictureBox
    Friend WithEvents lbl1 As KryptonLabel
    Friend WithEvents txtSearch1 As KryptonTextBox
    Friend WithEvents picSearch1 As PictureBox
    Friend WithEvents KryptonLabel2 As KryptonLabel
    Friend WithEvents txtReplace4 As KryptonTextBox
    Friend WithEvents picReplace4 As PictureBox
    Friend WithEvents lbl4 As KryptonLabel
    Friend WithEvents txtSearch4 As KryptonTextBox
    Friend WithEvents picSearch4 As PictureBox
    Friend WithEvents chkExpressionCS As KryptonCheckBox
    Friend WithEvents cmbEncoding As KryptonComboBox
    Friend WithEvents KryptonLabel4 As KryptonLabel
    Friend WithEvents picEncoding As PictureBox
    Friend WithEvents chkDisableVerboseLogging As KryptonCheckBox
    Friend WithEvents cmbEncodingInput As KryptonComboBox
    Friend WithEvents KryptonLabel6 As KryptonLabel
    Friend WithEvents picEncodingInput As PictureBox
    Friend WithEvents chkEntireFile As KryptonCheckBox
End Class
