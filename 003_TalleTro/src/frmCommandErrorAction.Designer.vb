<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandErrorAction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandErrorAction))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkCommandsOnly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbWorkflows = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdSetupScript = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunScript = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optDisableTree = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optRunPlugin = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdSetupPlugin = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optAbort = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optAbortTree = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.navPost = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage3 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optPostDisableAll = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPostDisable = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPostResume = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPostAbortTree = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optPostAbortWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonPage4 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optContinue = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmbPlugins = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optStopWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optStopDaemon = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPost.SuspendLayout()
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage3.SuspendLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.chkCommandsOnly)
        Me.KryptonPanel.Controls.Add(Me.cmbWorkflows)
        Me.KryptonPanel.Controls.Add(Me.cmdSetupScript)
        Me.KryptonPanel.Controls.Add(Me.optRunScript)
        Me.KryptonPanel.Controls.Add(Me.optWorkflow)
        Me.KryptonPanel.Controls.Add(Me.optDisableTree)
        Me.KryptonPanel.Controls.Add(Me.GroupBox2)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.optRunPlugin)
        Me.KryptonPanel.Controls.Add(Me.cmdSetupPlugin)
        Me.KryptonPanel.Controls.Add(Me.optAbort)
        Me.KryptonPanel.Controls.Add(Me.optAbortTree)
        Me.KryptonPanel.Controls.Add(Me.navPost)
        Me.KryptonPanel.Controls.Add(Me.optContinue)
        Me.KryptonPanel.Controls.Add(Me.cmbPlugins)
        Me.KryptonPanel.Controls.Add(Me.optStopWorkflow)
        Me.KryptonPanel.Controls.Add(Me.optStopDaemon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(397, 329)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkCommandsOnly
        '
        Me.chkCommandsOnly.Checked = True
        Me.chkCommandsOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCommandsOnly.Location = New System.Drawing.Point(271, 40)
        Me.chkCommandsOnly.Name = "chkCommandsOnly"
        Me.chkCommandsOnly.Size = New System.Drawing.Size(114, 20)
        Me.chkCommandsOnly.TabIndex = 2
        Me.chkCommandsOnly.Values.Text = "Commands Only"
        '
        'cmbWorkflows
        '
        Me.cmbWorkflows.DropDownWidth = 244
        Me.cmbWorkflows.Location = New System.Drawing.Point(141, 11)
        Me.cmbWorkflows.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.cmbWorkflows.Name = "cmbWorkflows"
        Me.cmbWorkflows.Size = New System.Drawing.Size(236, 21)
        Me.cmbWorkflows.TabIndex = 1
        '
        'cmdSetupScript
        '
        Me.cmdSetupScript.Enabled = False
        Me.cmdSetupScript.Location = New System.Drawing.Point(141, 93)
        Me.cmdSetupScript.Name = "cmdSetupScript"
        Me.cmdSetupScript.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupScript.TabIndex = 7
        Me.cmdSetupScript.Values.Text = "setup"
        '
        'optRunScript
        '
        Me.optRunScript.Location = New System.Drawing.Point(20, 97)
        Me.optRunScript.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunScript.Name = "optRunScript"
        Me.optRunScript.Size = New System.Drawing.Size(78, 20)
        Me.optRunScript.TabIndex = 6
        Me.optRunScript.Values.Text = "Run Script"
        '
        'optWorkflow
        '
        Me.optWorkflow.Location = New System.Drawing.Point(20, 12)
        Me.optWorkflow.Name = "optWorkflow"
        Me.optWorkflow.Size = New System.Drawing.Size(100, 20)
        Me.optWorkflow.TabIndex = 0
        Me.optWorkflow.Values.Text = "Run Workflow"
        '
        'optDisableTree
        '
        Me.optDisableTree.Location = New System.Drawing.Point(20, 203)
        Me.optDisableTree.Name = "optDisableTree"
        Me.optDisableTree.Size = New System.Drawing.Size(145, 20)
        Me.optDisableTree.TabIndex = 11
        Me.optDisableTree.Values.Text = "Disable Workflow Tree"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(277, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 31)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = Global.TalleTro.My.Resources.Resources.pin_blue
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(119, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(13, 285)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 28
        Me.picIcon.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(274, 292)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 292)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(217, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'optRunPlugin
        '
        Me.optRunPlugin.Location = New System.Drawing.Point(20, 69)
        Me.optRunPlugin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.optRunPlugin.Name = "optRunPlugin"
        Me.optRunPlugin.Size = New System.Drawing.Size(81, 20)
        Me.optRunPlugin.TabIndex = 3
        Me.optRunPlugin.Values.Text = "Run Plugin"
        '
        'cmdSetupPlugin
        '
        Me.cmdSetupPlugin.Enabled = False
        Me.cmdSetupPlugin.Location = New System.Drawing.Point(328, 65)
        Me.cmdSetupPlugin.Name = "cmdSetupPlugin"
        Me.cmdSetupPlugin.Size = New System.Drawing.Size(49, 24)
        Me.cmdSetupPlugin.TabIndex = 5
        Me.cmdSetupPlugin.Values.Text = "setup"
        '
        'optAbort
        '
        Me.optAbort.Checked = True
        Me.optAbort.Location = New System.Drawing.Point(20, 125)
        Me.optAbort.Name = "optAbort"
        Me.optAbort.Size = New System.Drawing.Size(109, 20)
        Me.optAbort.TabIndex = 8
        Me.optAbort.Values.Text = "Abort Workflow"
        '
        'optAbortTree
        '
        Me.optAbortTree.Location = New System.Drawing.Point(20, 151)
        Me.optAbortTree.Name = "optAbortTree"
        Me.optAbortTree.Size = New System.Drawing.Size(136, 20)
        Me.optAbortTree.TabIndex = 9
        Me.optAbortTree.Values.Text = "Abort Workflow Tree"
        '
        'navPost
        '
        Me.navPost.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navPost.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navPost.Button.CloseButtonDisplay = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplay)
        Me.navPost.Group.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.navPost.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navPost.Header.HeaderVisibleSecondary = False
        Me.navPost.Location = New System.Drawing.Point(218, 133)
        Me.navPost.Name = "navPost"
        Me.navPost.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navPost.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage3, Me.KryptonPage4})
        Me.navPost.SelectedIndex = 0
        Me.navPost.Size = New System.Drawing.Size(159, 142)
        Me.navPost.TabIndex = 53
        Me.navPost.Text = "KryptonNavigator2"
        '
        'KryptonPage3
        '
        Me.KryptonPage3.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage3.Controls.Add(Me.optPostDisableAll)
        Me.KryptonPage3.Controls.Add(Me.optPostDisable)
        Me.KryptonPage3.Controls.Add(Me.optPostResume)
        Me.KryptonPage3.Controls.Add(Me.optPostAbortTree)
        Me.KryptonPage3.Controls.Add(Me.optPostAbortWorkflow)
        Me.KryptonPage3.Flags = 65535
        Me.KryptonPage3.LastVisibleSet = True
        Me.KryptonPage3.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage3.Name = "KryptonPage3"
        Me.KryptonPage3.Size = New System.Drawing.Size(155, 118)
        Me.KryptonPage3.Text = "KryptonPage3"
        Me.KryptonPage3.TextTitle = "Post ErrorAction"
        Me.KryptonPage3.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage3.UniqueName = "549E339CA8E94B98549E339CA8E94B98"
        '
        'optPostDisableAll
        '
        Me.optPostDisableAll.Location = New System.Drawing.Point(10, 93)
        Me.optPostDisableAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.optPostDisableAll.Name = "optPostDisableAll"
        Me.optPostDisableAll.Size = New System.Drawing.Size(145, 20)
        Me.optPostDisableAll.TabIndex = 18
        Me.optPostDisableAll.Values.Text = "Disable Workflow Tree"
        '
        'optPostDisable
        '
        Me.optPostDisable.Location = New System.Drawing.Point(10, 71)
        Me.optPostDisable.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.optPostDisable.Name = "optPostDisable"
        Me.optPostDisable.Size = New System.Drawing.Size(118, 20)
        Me.optPostDisable.TabIndex = 17
        Me.optPostDisable.Values.Text = "Disable Workflow"
        '
        'optPostResume
        '
        Me.optPostResume.Location = New System.Drawing.Point(10, 49)
        Me.optPostResume.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.optPostResume.Name = "optPostResume"
        Me.optPostResume.Size = New System.Drawing.Size(121, 20)
        Me.optPostResume.TabIndex = 16
        Me.optPostResume.Values.Text = "Resume Workflow"
        '
        'optPostAbortTree
        '
        Me.optPostAbortTree.Location = New System.Drawing.Point(10, 27)
        Me.optPostAbortTree.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.optPostAbortTree.Name = "optPostAbortTree"
        Me.optPostAbortTree.Size = New System.Drawing.Size(136, 20)
        Me.optPostAbortTree.TabIndex = 15
        Me.optPostAbortTree.Values.Text = "Abort Workflow Tree"
        '
        'optPostAbortWorkflow
        '
        Me.optPostAbortWorkflow.Checked = True
        Me.optPostAbortWorkflow.Location = New System.Drawing.Point(10, 5)
        Me.optPostAbortWorkflow.Margin = New System.Windows.Forms.Padding(10, 10, 5, 0)
        Me.optPostAbortWorkflow.Name = "optPostAbortWorkflow"
        Me.optPostAbortWorkflow.Size = New System.Drawing.Size(109, 20)
        Me.optPostAbortWorkflow.TabIndex = 14
        Me.optPostAbortWorkflow.Values.Text = "Abort Workflow"
        '
        'KryptonPage4
        '
        Me.KryptonPage4.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage4.Flags = 65535
        Me.KryptonPage4.LastVisibleSet = True
        Me.KryptonPage4.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage4.Name = "KryptonPage4"
        Me.KryptonPage4.Size = New System.Drawing.Size(100, 100)
        Me.KryptonPage4.Text = "KryptonPage4"
        Me.KryptonPage4.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage4.UniqueName = "229FCB3FEA044D1C229FCB3FEA044D1C"
        '
        'optContinue
        '
        Me.optContinue.Location = New System.Drawing.Point(20, 255)
        Me.optContinue.Name = "optContinue"
        Me.optContinue.Size = New System.Drawing.Size(72, 20)
        Me.optContinue.TabIndex = 13
        Me.optContinue.Values.Text = "Continue"
        '
        'cmbPlugins
        '
        Me.cmbPlugins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlugins.DropDownWidth = 244
        Me.cmbPlugins.Enabled = False
        Me.cmbPlugins.Location = New System.Drawing.Point(141, 68)
        Me.cmbPlugins.Name = "cmbPlugins"
        Me.cmbPlugins.Size = New System.Drawing.Size(181, 21)
        Me.cmbPlugins.TabIndex = 4
        '
        'optStopWorkflow
        '
        Me.optStopWorkflow.Location = New System.Drawing.Point(20, 177)
        Me.optStopWorkflow.Name = "optStopWorkflow"
        Me.optStopWorkflow.Size = New System.Drawing.Size(118, 20)
        Me.optStopWorkflow.TabIndex = 10
        Me.optStopWorkflow.Values.Text = "Disable Workflow"
        '
        'optStopDaemon
        '
        Me.optStopDaemon.Location = New System.Drawing.Point(20, 229)
        Me.optStopDaemon.Name = "optStopDaemon"
        Me.optStopDaemon.Size = New System.Drawing.Size(97, 20)
        Me.optStopDaemon.TabIndex = 12
        Me.optStopDaemon.Values.Text = "Stop Daemon"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandErrorAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(397, 329)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandErrorAction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ErrorAction Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPost.ResumeLayout(False)
        CType(Me.KryptonPage3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage3.ResumeLayout(False)
        Me.KryptonPage3.PerformLayout()
        CType(Me.KryptonPage4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#Region "WinForms Designer"
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents optWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optContinue As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optAbortTree As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optAbort As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRunPlugin As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmbWorkflows As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents navPost As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents optPostResume As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPostAbortTree As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPostAbortWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbPlugins As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optStopDaemon As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optStopWorkflow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkCommandsOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdSetupPlugin As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents optPostDisable As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPostDisableAll As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optDisableTree As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdSetupScript As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optRunScript As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
#End Region

End Class
