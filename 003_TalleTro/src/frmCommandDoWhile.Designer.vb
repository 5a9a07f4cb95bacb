<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandDoWhile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandDoWhile))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonNavigator2 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.cmbWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdSetupScript = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdSetupPlugin = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbPlugins = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optRunPlugin = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkCommandsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkMoveNext = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNot = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCase = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbOperator = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtData2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picData2 = New System.Windows.Forms.PictureBox()
        Me.txtData1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picData1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator2.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picData1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator2)
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(392, 361)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonNavigator2
        '
        Me.KryptonNavigator2.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator2.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator2.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator2.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.None
        Me.KryptonNavigator2.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator2.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator2.Location = New System.Drawing.Point(8, 154)
        Me.KryptonNavigator2.Name = "KryptonNavigator2"
        Me.KryptonNavigator2.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator2.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.KryptonNavigator2.SelectedIndex = 0
        Me.KryptonNavigator2.Size = New System.Drawing.Size(372, 155)
        Me.KryptonNavigator2.TabIndex = 62
        Me.KryptonNavigator2.Text = "KryptonNavigator2"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.cmbWorkflows)
        Me.KryptonPage2.Controls.Add(Me.cmdSetupScript)
        Me.KryptonPage2.Controls.Add(Me.optRunScript)
        Me.KryptonPage2.Controls.Add(Me.cmdSetupPlugin)
        Me.KryptonPage2.Controls.Add(Me.cmbPlugins)
        Me.KryptonPage2.Controls.Add(Me.optRunPlugin)
        Me.KryptonPage2.Controls.Add(Me.chkCommandsOnly)
        Me.KryptonPage2.Controls.Add(Me.optWorkflow)
        Me.KryptonPage2.Controls.Add(Me.PictureBox1)
        Me.KryptonPage2.Controls.Add(Me.GroupBox2)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(368, 131)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Execute While True"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "98DB6EFE8D054DFB98DB6EFE8D054DFB"
        '
        'cmbWorkflows
        '
        Me.cmbWorkflows.DropDownWidth = 244
        Me.cmbWorkflows.Location = New System.Drawing.Point(134, 9)
        Me.cmbWorkflows.Name = "cmbWorkflows"
        Me.cmbWorkflows.Size = New System.Drawing.Size(216, 21)
        Me.cmbWorkflows.TabIndex = 58
        '
        'cmdSetupScript
        '
        Me.cmdSetupScript.Enabled = False
        Me.cmdSetupScript.Location = New System.Drawing.Point(134, 96)
        Me.cmdSetupScript.Name = "cmdSetupScript"
        Me.cmdSetupScript.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript.TabIndex = 64
        Me.cmdSetupScript.Values.Text = "setup"
        '
        'optRunScript
        '
        Me.optRunScript.Location = New System.Drawing.Point(9, 100)
        Me.optRunScript.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript.Name = "optRunScript"
        Me.optRunScript.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript.TabIndex = 63
        Me.optRunScript.Values.Text = "Run Script"
        '
        'cmdSetupPlugin
        '
        Me.cmdSetupPlugin.Enabled = False
        Me.cmdSetupPlugin.Location = New System.Drawing.Point(301, 68)
        Me.cmdSetupPlugin.Name = "cmdSetupPlugin"
        Me.cmdSetupPlugin.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupPlugin.TabIndex = 62
        Me.cmdSetupPlugin.Values.Text = "setup"
        '
        'cmbPlugins
        '
        Me.cmbPlugins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins.DropDownWidth = 244
        Me.cmbPlugins.Enabled = False
        Me.cmbPlugins.Location = New System.Drawing.Point(134, 71)
        Me.cmbPlugins.Name = "cmbPlugins"
        Me.cmbPlugins.Size = New System.Drawing.Size(161, 21)
        Me.cmbPlugins.TabIndex = 61
        '
        'optRunPlugin
        '
        Me.optRunPlugin.Location = New System.Drawing.Point(9, 72)
        Me.optRunPlugin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunPlugin.Name = "optRunPlugin"
        Me.optRunPlugin.Size = New System.Drawing.Size(81, 20)
        Me.optRunPlugin.TabIndex = 60
        Me.optRunPlugin.Values.Text = "Run Plugin"
        '
        'chkCommandsOnly
        '
        Me.chkCommandsOnly.Checked = True
        Me.chkCommandsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly.Location = New System.Drawing.Point(244, 36)
        Me.chkCommandsOnly.Name = "chkCommandsOnly"
        Me.chkCommandsOnly.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly.TabIndex = 59
        Me.chkCommandsOnly.Values.Text = "Commands Only"
        '
        'optWorkflow
        '
        Me.optWorkflow.Checked = True
        Me.optWorkflow.Location = New System.Drawing.Point(9, 10)
        Me.optWorkflow.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optWorkflow.Name = "optWorkflow"
        Me.optWorkflow.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflow.TabIndex = 57
        Me.optWorkflow.Values.Text = "Run Workflow"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(112, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 55
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(250, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.None
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(8, 8)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(372, 140)
        Me.KryptonNavigator1.TabIndex = 61
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkMoveNext)
        Me.KryptonPage1.Controls.Add(Me.chkNot)
        Me.KryptonPage1.Controls.Add(Me.chkCase)
        Me.KryptonPage1.Controls.Add(Me.cmbOperator)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPage1.Controls.Add(Me.txtData2)
        Me.KryptonPage1.Controls.Add(Me.picData2)
        Me.KryptonPage1.Controls.Add(Me.txtData1)
        Me.KryptonPage1.Controls.Add(Me.picData1)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(368, 116)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Do While"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "14B3F93A7B6A473E14B3F93A7B6A473E"
        '
        'chkMoveNext
        '
        Me.chkMoveNext.Location = New System.Drawing.Point(154, 62)
        Me.chkMoveNext.Name = "chkMoveNext"
        Me.chkMoveNext.Size = New System.Drawing.Size(110, 20)
        Me.chkMoveNext.TabIndex = 37
        Me.chkMoveNext.Values.Text = "Auto MoveNext"
        Me.chkMoveNext.Visible = False
        '
        'chkNot
        '
        Me.chkNot.Location = New System.Drawing.Point(27, 36)
        Me.chkNot.Name = "chkNot"
        Me.chkNot.Size = New System.Drawing.Size(49, 20)
        Me.chkNot.TabIndex = 36
        Me.chkNot.Values.Text = "NOT"
        '
        'chkCase
        '
        Me.chkCase.Location = New System.Drawing.Point(27, 62)
        Me.chkCase.Name = "chkCase"
        Me.chkCase.Size = New System.Drawing.Size(101, 20)
        Me.chkCase.TabIndex = 35
        Me.chkCase.Values.Text = "Case-sensitive"
        '
        'cmbOperator
        '
        Me.cmbOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperator.DropDownWidth = 150
        Me.cmbOperator.Items.AddRange(New Object() {"ADgroupContainsUser", "ADobjectExists", "ADvalidUser", "AwsGlacierJobCompleted", "Between", "ContainsString", "DatabaseReachable", "DateAfter", "DateBefore", "DirectoryExists", "Equals", "EqualsString", "FileContainsString", "FileExists", "GreaterEquals", "GreaterEqualsString", "GreaterThen", "GreaterThenString", "IsEven", "IsNumeric", "IsOdd", "Left", "LessEquals", "LessEqualsString", "LessThen", "LessThenString", "LocalVariableExists", "NotEquals", "NotEqualsString", "Ping", "ProcesRunning", "RDPloginOK", "RegExpTest", "Right", "rsEOF", "ServiceRunning", "SharedVariableExists", "SubString", "TimeAfter", "TimeBefore", "VariableExists", "WebUrlExists", "WindowExists"})
        Me.cmbOperator.Location = New System.Drawing.Point(154, 36)
        Me.cmbOperator.Name = "cmbOperator"
        Me.cmbOperator.Size = New System.Drawing.Size(196, 21)
        Me.cmbOperator.Sorted = True
        Me.cmbOperator.TabIndex = 34
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonLabel1.Location = New System.Drawing.Point(80, 33)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(72, 26)
        Me.KryptonLabel1.TabIndex = 33
        Me.KryptonLabel1.Values.Text = "Operator :"
        '
        'txtData2
        '
        Me.txtData2.Location = New System.Drawing.Point(27, 88)
        Me.txtData2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtData2.Name = "txtData2"
        Me.txtData2.Size = New System.Drawing.Size(323, 20)
        Me.txtData2.TabIndex = 32
        '
        'picData2
        '
        Me.picData2.BackColor = System.Drawing.Color.Transparent
        Me.picData2.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picData2.Location = New System.Drawing.Point(5, 90)
        Me.picData2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picData2.Name = "picData2"
        Me.picData2.Size = New System.Drawing.Size(16, 16)
        Me.picData2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picData2.TabIndex = 31
        Me.picData2.TabStop = False
        '
        'txtData1
        '
        Me.txtData1.Location = New System.Drawing.Point(27, 10)
        Me.txtData1.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtData1.Name = "txtData1"
        Me.txtData1.Size = New System.Drawing.Size(323, 20)
        Me.txtData1.TabIndex = 30
        '
        'picData1
        '
        Me.picData1.BackColor = System.Drawing.Color.Transparent
        Me.picData1.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.picData1.Location = New System.Drawing.Point(5, 12)
        Me.picData1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picData1.Name = "picData1"
        Me.picData1.Size = New System.Drawing.Size(16, 16)
        Me.picData1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picData1.TabIndex = 29
        Me.picData1.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(269, 324)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 60
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(8, 317)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 58
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(46, 324)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(217, 25)
        Me.cmdOk.TabIndex = 59
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandDoWhile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(392, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandDoWhile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DoWhile Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator2.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picData1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkNot As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkCase As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbOperator As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtData2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picData2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtData1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picData1 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkCommandsOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbWorkflows As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSetupPlugin As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbPlugins As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optRunPlugin As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkMoveNext As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdSetupScript As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optRunScript As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
