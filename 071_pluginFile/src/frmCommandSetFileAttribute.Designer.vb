<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandSetFileAttribute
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
        Me.chkEnableTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkEnableAttributes = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.navTimestamp = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.optTimeTouch = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optTimeRelative = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optTimeAbsolute = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.lblInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblTimestampOption = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSetModified = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSetCreation = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtTimestamp = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimestamp = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navAttributes = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage5 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkArchive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkReadonly = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSystem = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkHidden = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNormal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.optAttributeSubtract = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optAttributeAdd = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optAttributeAbsolute = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.txtSourcefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navTimestamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navTimestamp.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picTimestamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navAttributes.SuspendLayout()
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnableTimestamp)
        Me.KryptonPanel.Controls.Add(Me.chkEnableAttributes)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.navTimestamp)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.navAttributes)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.txtSourcefile)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 397)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnableTimestamp
        '
        Me.chkEnableTimestamp.Location = New System.Drawing.Point(31, 198)
        Me.chkEnableTimestamp.Name = "chkEnableTimestamp"
        Me.chkEnableTimestamp.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableTimestamp.TabIndex = 12
        Me.chkEnableTimestamp.Values.Text = "Enable"
        '
        'chkEnableAttributes
        '
        Me.chkEnableAttributes.Location = New System.Drawing.Point(31, 66)
        Me.chkEnableAttributes.Name = "chkEnableAttributes"
        Me.chkEnableAttributes.Size = New System.Drawing.Size(60, 20)
        Me.chkEnableAttributes.TabIndex = 3
        Me.chkEnableAttributes.Values.Text = "Enable"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SetFileAttribute
        Me.picIcon.Location = New System.Drawing.Point(12, 353)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'navTimestamp
        '
        Me.navTimestamp.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navTimestamp.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navTimestamp.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navTimestamp.Enabled = False
        Me.navTimestamp.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupBoxTabGroup
        Me.navTimestamp.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Primary
        Me.navTimestamp.Header.HeaderVisibleSecondary = False
        Me.navTimestamp.Location = New System.Drawing.Point(29, 197)
        Me.navTimestamp.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.navTimestamp.Name = "navTimestamp"
        Me.navTimestamp.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderTabOnly
        Me.navTimestamp.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navTimestamp.SelectedIndex = 0
        Me.navTimestamp.Size = New System.Drawing.Size(371, 144)
        Me.navTimestamp.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navTimestamp.TabIndex = 132
        Me.navTimestamp.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.optTimeTouch)
        Me.KryptonPage1.Controls.Add(Me.optTimeRelative)
        Me.KryptonPage1.Controls.Add(Me.optTimeAbsolute)
        Me.KryptonPage1.Controls.Add(Me.lblInfo)
        Me.KryptonPage1.Controls.Add(Me.lblTimestampOption)
        Me.KryptonPage1.Controls.Add(Me.chkSetModified)
        Me.KryptonPage1.Controls.Add(Me.chkSetCreation)
        Me.KryptonPage1.Controls.Add(Me.txtTimestamp)
        Me.KryptonPage1.Controls.Add(Me.picTimestamp)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(367, 120)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Modify Timestamp"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'optTimeTouch
        '
        Me.optTimeTouch.Location = New System.Drawing.Point(10, 65)
        Me.optTimeTouch.Name = "optTimeTouch"
        Me.optTimeTouch.Size = New System.Drawing.Size(56, 20)
        Me.optTimeTouch.TabIndex = 15
        Me.optTimeTouch.Values.Text = "Touch"
        '
        'optTimeRelative
        '
        Me.optTimeRelative.Checked = True
        Me.optTimeRelative.Location = New System.Drawing.Point(10, 39)
        Me.optTimeRelative.Name = "optTimeRelative"
        Me.optTimeRelative.Size = New System.Drawing.Size(65, 20)
        Me.optTimeRelative.TabIndex = 14
        Me.optTimeRelative.Values.Text = "Relative"
        '
        'optTimeAbsolute
        '
        Me.optTimeAbsolute.Location = New System.Drawing.Point(10, 13)
        Me.optTimeAbsolute.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optTimeAbsolute.Name = "optTimeAbsolute"
        Me.optTimeAbsolute.Size = New System.Drawing.Size(71, 20)
        Me.optTimeAbsolute.TabIndex = 13
        Me.optTimeAbsolute.Values.Text = "Absolute"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.lblInfo.Location = New System.Drawing.Point(10, 91)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(346, 31)
        Me.lblInfo.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblInfo.StateCommon.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.lblInfo.TabIndex = 106
        Me.lblInfo.Values.Text = "Offset in hour(s)"
        '
        'lblTimestampOption
        '
        Me.lblTimestampOption.AutoSize = False
        Me.lblTimestampOption.Location = New System.Drawing.Point(37, 13)
        Me.lblTimestampOption.Name = "lblTimestampOption"
        Me.lblTimestampOption.Size = New System.Drawing.Size(135, 31)
        Me.lblTimestampOption.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblTimestampOption.StateCommon.ShortText.TextV = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.lblTimestampOption.TabIndex = 104
        Me.lblTimestampOption.Values.Text = "Offset (+/-) :"
        '
        'chkSetModified
        '
        Me.chkSetModified.Location = New System.Drawing.Point(200, 65)
        Me.chkSetModified.Name = "chkSetModified"
        Me.chkSetModified.Size = New System.Drawing.Size(157, 20)
        Me.chkSetModified.TabIndex = 18
        Me.chkSetModified.Values.Text = "Set Modified Timestamp"
        '
        'chkSetCreation
        '
        Me.chkSetCreation.Location = New System.Drawing.Point(200, 39)
        Me.chkSetCreation.Name = "chkSetCreation"
        Me.chkSetCreation.Size = New System.Drawing.Size(154, 20)
        Me.chkSetCreation.TabIndex = 17
        Me.chkSetCreation.Values.Text = "Set Creation Timestamp"
        '
        'txtTimestamp
        '
        Me.txtTimestamp.Location = New System.Drawing.Point(200, 13)
        Me.txtTimestamp.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimestamp.Name = "txtTimestamp"
        Me.txtTimestamp.Size = New System.Drawing.Size(156, 20)
        Me.txtTimestamp.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtTimestamp, "hour(s)")
        '
        'picTimestamp
        '
        Me.picTimestamp.BackColor = System.Drawing.Color.Transparent
        Me.picTimestamp.Image = My.Resources.Resources.pin_blue
        Me.picTimestamp.Location = New System.Drawing.Point(178, 15)
        Me.picTimestamp.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimestamp.Name = "picTimestamp"
        Me.picTimestamp.Size = New System.Drawing.Size(16, 16)
        Me.picTimestamp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimestamp.TabIndex = 105
        Me.picTimestamp.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 360)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(237, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'navAttributes
        '
        Me.navAttributes.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Context
        Me.navAttributes.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navAttributes.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navAttributes.Enabled = False
        Me.navAttributes.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupBoxTabGroup
        Me.navAttributes.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Primary
        Me.navAttributes.Header.HeaderVisibleSecondary = False
        Me.navAttributes.Location = New System.Drawing.Point(29, 65)
        Me.navAttributes.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.navAttributes.Name = "navAttributes"
        Me.navAttributes.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderTabOnly
        Me.navAttributes.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage5})
        Me.navAttributes.SelectedIndex = 0
        Me.navAttributes.Size = New System.Drawing.Size(371, 119)
        Me.navAttributes.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navAttributes.TabIndex = 131
        Me.navAttributes.Text = "KryptonNavigator1"
        '
        'KryptonPage5
        '
        Me.KryptonPage5.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage5.Controls.Add(Me.chkArchive)
        Me.KryptonPage5.Controls.Add(Me.chkReadonly)
        Me.KryptonPage5.Controls.Add(Me.chkSystem)
        Me.KryptonPage5.Controls.Add(Me.chkHidden)
        Me.KryptonPage5.Controls.Add(Me.chkNormal)
        Me.KryptonPage5.Controls.Add(Me.optAttributeSubtract)
        Me.KryptonPage5.Controls.Add(Me.optAttributeAdd)
        Me.KryptonPage5.Controls.Add(Me.optAttributeAbsolute)
        Me.KryptonPage5.Flags = 65535
        Me.KryptonPage5.LastVisibleSet = True
        Me.KryptonPage5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonPage5.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage5.Name = "KryptonPage5"
        Me.KryptonPage5.Size = New System.Drawing.Size(367, 95)
        Me.KryptonPage5.Text = "KryptonPage5"
        Me.KryptonPage5.TextTitle = "Modify Attributes"
        Me.KryptonPage5.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage5.UniqueName = "BEB20855427D4A33BEB20855427D4A33"
        '
        'chkArchive
        '
        Me.chkArchive.Location = New System.Drawing.Point(252, 39)
        Me.chkArchive.Name = "chkArchive"
        Me.chkArchive.Size = New System.Drawing.Size(64, 20)
        Me.chkArchive.TabIndex = 11
        Me.chkArchive.Values.Text = "Archive"
        '
        'chkReadonly
        '
        Me.chkReadonly.Location = New System.Drawing.Point(252, 13)
        Me.chkReadonly.Name = "chkReadonly"
        Me.chkReadonly.Size = New System.Drawing.Size(79, 20)
        Me.chkReadonly.TabIndex = 10
        Me.chkReadonly.Values.Text = "Read-only"
        '
        'chkSystem
        '
        Me.chkSystem.Location = New System.Drawing.Point(174, 65)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(63, 20)
        Me.chkSystem.TabIndex = 9
        Me.chkSystem.Values.Text = "System"
        '
        'chkHidden
        '
        Me.chkHidden.Location = New System.Drawing.Point(173, 38)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(63, 20)
        Me.chkHidden.TabIndex = 8
        Me.chkHidden.Values.Text = "Hidden"
        '
        'chkNormal
        '
        Me.chkNormal.Location = New System.Drawing.Point(173, 12)
        Me.chkNormal.Name = "chkNormal"
        Me.chkNormal.Size = New System.Drawing.Size(64, 20)
        Me.chkNormal.TabIndex = 7
        Me.chkNormal.Values.Text = "Normal"
        '
        'optAttributeSubtract
        '
        Me.optAttributeSubtract.Location = New System.Drawing.Point(10, 65)
        Me.optAttributeSubtract.Name = "optAttributeSubtract"
        Me.optAttributeSubtract.Size = New System.Drawing.Size(142, 20)
        Me.optAttributeSubtract.TabIndex = 6
        Me.optAttributeSubtract.Values.Text = "Subtract from Current"
        '
        'optAttributeAdd
        '
        Me.optAttributeAdd.Location = New System.Drawing.Point(10, 39)
        Me.optAttributeAdd.Name = "optAttributeAdd"
        Me.optAttributeAdd.Size = New System.Drawing.Size(104, 20)
        Me.optAttributeAdd.TabIndex = 5
        Me.optAttributeAdd.Values.Text = "Add to Current"
        '
        'optAttributeAbsolute
        '
        Me.optAttributeAbsolute.Checked = True
        Me.optAttributeAbsolute.Location = New System.Drawing.Point(10, 13)
        Me.optAttributeAbsolute.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.optAttributeAbsolute.Name = "optAttributeAbsolute"
        Me.optAttributeAbsolute.Size = New System.Drawing.Size(91, 20)
        Me.optAttributeAbsolute.TabIndex = 4
        Me.optAttributeAbsolute.Values.Text = "Set Absolute"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(293, 360)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(107, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(375, 28)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SetFileAttribute
        Me.PictureBox1.Location = New System.Drawing.Point(50, 353)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel1.TabIndex = 103
        Me.KryptonLabel1.Values.Text = "Sourcefile :"
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(7, 34)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 101
        Me.picSource.TabStop = False
        '
        'txtSourcefile
        '
        Me.txtSourcefile.Location = New System.Drawing.Point(29, 32)
        Me.txtSourcefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourcefile.Name = "txtSourcefile"
        Me.txtSourcefile.Size = New System.Drawing.Size(340, 20)
        Me.txtSourcefile.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSetFileAttribute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 397)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSetFileAttribute"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SetFileAttribute Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navTimestamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navTimestamp.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picTimestamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navAttributes.ResumeLayout(False)
        CType(Me.KryptonPage5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage5.ResumeLayout(False)
        Me.KryptonPage5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourcefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents chkEnableTimestamp As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkEnableAttributes As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navTimestamp As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navAttributes As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage5 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkArchive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkReadonly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSystem As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkHidden As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkNormal As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optAttributeSubtract As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optAttributeAdd As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optAttributeAbsolute As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optTimeTouch As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optTimeRelative As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optTimeAbsolute As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkSetModified As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSetCreation As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtTimestamp As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents picTimestamp As PictureBox
    Friend WithEvents lblTimestampOption As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
