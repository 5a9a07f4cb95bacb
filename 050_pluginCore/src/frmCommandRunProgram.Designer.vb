Imports ComponentFactory.Krypton.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRunProgram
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandRunProgram))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkWaitForExit = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navWait = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.panelCapture = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkCapture = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmbVarname = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkTerminateOnTimeout = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkUseExitCode = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSetErrorOnTimeout = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkShowSTDOUT = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCommandline = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtArguments = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picArguments = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbStyle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtCommandline = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseCommandline = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navWait.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.panelCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCapture.SuspendLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCommandline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArguments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkWaitForExit)
        Me.KryptonPanel.Controls.Add(Me.navWait)
        Me.KryptonPanel.Controls.Add(Me.picCommandline)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.txtArguments)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picArguments)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmbStyle)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtCommandline)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseCommandline)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 386)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkWaitForExit
        '
        Me.chkWaitForExit.Location = New System.Drawing.Point(29, 150)
        Me.chkWaitForExit.Name = "chkWaitForExit"
        Me.chkWaitForExit.Size = New System.Drawing.Size(60, 20)
        Me.chkWaitForExit.TabIndex = 5
        Me.chkWaitForExit.Values.Text = "Enable"
        '
        'navWait
        '
        Me.navWait.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navWait.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navWait.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navWait.Enabled = False
        Me.navWait.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.FormClient
        Me.navWait.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navWait.Header.HeaderVisibleSecondary = False
        Me.navWait.Location = New System.Drawing.Point(27, 149)
        Me.navWait.Name = "navWait"
        Me.navWait.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navWait.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navWait.SelectedIndex = 0
        Me.navWait.Size = New System.Drawing.Size(364, 183)
        Me.navWait.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navWait.TabIndex = 131
        Me.navWait.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.panelCapture)
        Me.KryptonPage5.Controls.Add(Me.chkTerminateOnTimeout)
        Me.KryptonPage5.Controls.Add(Me.chkUseExitCode)
        Me.KryptonPage5.Controls.Add(Me.chkSetErrorOnTimeout)
        Me.KryptonPage5.Controls.Add(Me.chkShowSTDOUT)
        Me.KryptonPage5.Controls.Add(Me.txtTimeout)
        Me.KryptonPage5.Controls.Add(Me.picTimeout)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage5.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(360, 159)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Wait For Program To End"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'panelCapture
        '
        Me.panelCapture.Controls.Add(Me.chkCapture)
        Me.panelCapture.Controls.Add(Me.cmbVarname)
        Me.panelCapture.Enabled = False
        Me.panelCapture.Location = New System.Drawing.Point(5, 97)
        Me.panelCapture.Name = "panelCapture"
        Me.panelCapture.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.panelCapture.Size = New System.Drawing.Size(352, 59)
        Me.panelCapture.TabIndex = 121
        '
        'chkCapture
        '
        Me.chkCapture.Location = New System.Drawing.Point(17, 3)
        Me.chkCapture.Name = "chkCapture"
        Me.chkCapture.Size = New System.Drawing.Size(183, 20)
        Me.chkCapture.TabIndex = 11
        Me.chkCapture.Values.Text = "Capture STDOUT to variable :"
        '
        'cmbVarname
        '
        Me.cmbVarname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarname.DropDownWidth = 202
        Me.cmbVarname.Enabled = False
        Me.cmbVarname.Location = New System.Drawing.Point(35, 29)
        Me.cmbVarname.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.cmbVarname.Name = "cmbVarname"
        Me.cmbVarname.Size = New System.Drawing.Size(299, 21)
        Me.cmbVarname.TabIndex = 12
        '
        'chkTerminateOnTimeout
        '
        Me.chkTerminateOnTimeout.Location = New System.Drawing.Point(22, 48)
        Me.chkTerminateOnTimeout.Name = "chkTerminateOnTimeout"
        Me.chkTerminateOnTimeout.Size = New System.Drawing.Size(144, 20)
        Me.chkTerminateOnTimeout.TabIndex = 7
        Me.chkTerminateOnTimeout.Values.Text = "Terminate on Timeout"
        '
        'chkUseExitCode
        '
        Me.chkUseExitCode.Location = New System.Drawing.Point(172, 48)
        Me.chkUseExitCode.Name = "chkUseExitCode"
        Me.chkUseExitCode.Size = New System.Drawing.Size(167, 20)
        Me.chkUseExitCode.TabIndex = 9
        Me.chkUseExitCode.Values.Text = "Use exit-code for Errorflag"
        '
        'chkSetErrorOnTimeout
        '
        Me.chkSetErrorOnTimeout.Location = New System.Drawing.Point(22, 74)
        Me.chkSetErrorOnTimeout.Name = "chkSetErrorOnTimeout"
        Me.chkSetErrorOnTimeout.Size = New System.Drawing.Size(137, 20)
        Me.chkSetErrorOnTimeout.TabIndex = 8
        Me.chkSetErrorOnTimeout.Values.Text = "Set Error on Timeout"
        '
        'chkShowSTDOUT
        '
        Me.chkShowSTDOUT.Location = New System.Drawing.Point(172, 74)
        Me.chkShowSTDOUT.Name = "chkShowSTDOUT"
        Me.chkShowSTDOUT.Size = New System.Drawing.Size(159, 20)
        Me.chkShowSTDOUT.TabIndex = 10
        Me.chkShowSTDOUT.Values.Text = "Show STDOUT Messages"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(135, 16)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(68, 20)
        Me.txtTimeout.TabIndex = 6
        Me.txtTimeout.Text = "60"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(113, 18)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 109
        Me.picTimeout.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(43, 16)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel3.TabIndex = 106
        Me.KryptonLabel3.Values.Text = "Timeout :"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(209, 16)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(101, 20)
        Me.KryptonLabel4.TabIndex = 108
        Me.KryptonLabel4.Values.Text = "sec. (0 is infinite)"
        '
        'picCommandline
        '
        Me.picCommandline.BackColor = System.Drawing.Color.Transparent
        Me.picCommandline.Image = My.Resources.Resources.pin_blue
        Me.picCommandline.Location = New System.Drawing.Point(5, 33)
        Me.picCommandline.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCommandline.Name = "picCommandline"
        Me.picCommandline.Size = New System.Drawing.Size(16, 16)
        Me.picCommandline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCommandline.TabIndex = 100
        Me.picCommandline.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(22, 60)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel5.TabIndex = 112
        Me.KryptonLabel5.Values.Text = "Arguments :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.window
        Me.picIcon.Location = New System.Drawing.Point(10, 341)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 96
        Me.picIcon.TabStop = False
        '
        'txtArguments
        '
        Me.txtArguments.Location = New System.Drawing.Point(27, 82)
        Me.txtArguments.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(364, 20)
        Me.txtArguments.TabIndex = 3
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 349)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(235, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picArguments
        '
        Me.picArguments.BackColor = System.Drawing.Color.Transparent
        Me.picArguments.Image = My.Resources.Resources.pin_blue
        Me.picArguments.Location = New System.Drawing.Point(5, 84)
        Me.picArguments.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picArguments.Name = "picArguments"
        Me.picArguments.Size = New System.Drawing.Size(16, 16)
        Me.picArguments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picArguments.TabIndex = 111
        Me.picArguments.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 349)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmbStyle
        '
        Me.cmbStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStyle.DropDownWidth = 105
        Me.cmbStyle.Items.AddRange(New Object() {"Normal", "Hidden", "Maximized", "Minimized"})
        Me.cmbStyle.Location = New System.Drawing.Point(185, 115)
        Me.cmbStyle.Name = "cmbStyle"
        Me.cmbStyle.Size = New System.Drawing.Size(98, 21)
        Me.cmbStyle.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.window1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 342)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(88, 116)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel2.TabIndex = 104
        Me.KryptonLabel2.Values.Text = "Window Style :"
        '
        'txtCommandline
        '
        Me.txtCommandline.Location = New System.Drawing.Point(27, 31)
        Me.txtCommandline.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCommandline.Name = "txtCommandline"
        Me.txtCommandline.Size = New System.Drawing.Size(333, 20)
        Me.txtCommandline.TabIndex = 1
        '
        'cmdBrowseCommandline
        '
        Me.cmdBrowseCommandline.AutoSize = True
        Me.cmdBrowseCommandline.Location = New System.Drawing.Point(366, 27)
        Me.cmdBrowseCommandline.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseCommandline.Name = "cmdBrowseCommandline"
        Me.cmdBrowseCommandline.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseCommandline.TabIndex = 2
        Me.cmdBrowseCommandline.Values.Image = CType(resources.GetObject("cmdBrowseCommandline.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseCommandline.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(22, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel1.TabIndex = 102
        Me.KryptonLabel1.Values.Text = "Program :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandRunProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 386)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandRunProgram"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RunProgram Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWait.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.panelCapture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCapture.ResumeLayout(False)
        Me.panelCapture.PerformLayout()
        CType(Me.cmbVarname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCommandline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArguments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As KryptonButton
    Friend WithEvents cmdOk As KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdBrowseCommandline As KryptonButton
    Friend WithEvents KryptonLabel1 As KryptonLabel
    Friend WithEvents txtCommandline As KryptonTextBox
    Friend WithEvents picCommandline As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmbStyle As KryptonComboBox
    Friend WithEvents KryptonLabel2 As KryptonLabel
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As KryptonLabel
    Friend WithEvents txtTimeout As KryptonTextBox
    Friend WithEvents KryptonLabel3 As KryptonLabel
    Friend WithEvents chkSetErrorOnTimeout As KryptonCheckBox
    Friend WithEvents chkTerminateOnTimeout As KryptonCheckBox
    Friend WithEvents chkWaitForExit As KryptonCheckBox
    Friend WithEvents chkShowSTDOUT As KryptonCheckBox
    Friend WithEvents chkUseExitCode As KryptonCheckBox
    Friend WithEvents KryptonLabel5 As KryptonLabel
    Friend WithEvents txtArguments As KryptonTextBox
    Friend WithEvents picArguments As System.Windows.Forms.PictureBox
    Friend WithEvents navWait As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkCapture As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbVarname As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents panelCapture As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
