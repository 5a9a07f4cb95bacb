<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRunCsharpDotNetCode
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
      Dim Document12 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandRunCsharpDotNetCode))
      Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
      Me.chkTriggerError = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
      Me.chkShowScript = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
      Me.picIcon = New System.Windows.Forms.PictureBox()
      Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
      Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
      Me.picScript = New System.Windows.Forms.PictureBox()
      Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
      Me.phScript = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
      Me.panelScript = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
      Me.rtScript = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
      Me.PictureBox1 = New System.Windows.Forms.PictureBox()
      Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
      CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.KryptonPanel.SuspendLayout()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picScript, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.phScript, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.phScript.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.phScript.Panel.SuspendLayout()
      Me.phScript.SuspendLayout()
      CType(Me.panelScript, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.panelScript.SuspendLayout()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'KryptonPanel
      '
      Me.KryptonPanel.Controls.Add(Me.chkTriggerError)
      Me.KryptonPanel.Controls.Add(Me.chkShowScript)
      Me.KryptonPanel.Controls.Add(Me.picIcon)
      Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
      Me.KryptonPanel.Controls.Add(Me.cmdOk)
      Me.KryptonPanel.Controls.Add(Me.picScript)
      Me.KryptonPanel.Controls.Add(Me.cmdCancel)
      Me.KryptonPanel.Controls.Add(Me.phScript)
      Me.KryptonPanel.Controls.Add(Me.PictureBox1)
      Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
      Me.KryptonPanel.Name = "KryptonPanel"
      Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
      Me.KryptonPanel.Size = New System.Drawing.Size(901, 412)
      Me.KryptonPanel.TabIndex = 0
      '
      'chkTriggerError
      '
      Me.chkTriggerError.Location = New System.Drawing.Point(156, 11)
      Me.chkTriggerError.Name = "chkTriggerError"
      Me.chkTriggerError.Size = New System.Drawing.Size(330, 20)
      Me.chkTriggerError.TabIndex = 2
      Me.chkTriggerError.Values.Text = "Trigger ErrorAction when return-value contains ""ERROR"""
      '
      'chkShowScript
      '
      Me.chkShowScript.Location = New System.Drawing.Point(29, 11)
      Me.chkShowScript.Name = "chkShowScript"
      Me.chkShowScript.Size = New System.Drawing.Size(121, 20)
      Me.chkShowScript.TabIndex = 1
      Me.chkShowScript.Values.Text = "Show script in log"
      '
      'picIcon
      '
      Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.picIcon.BackColor = System.Drawing.Color.Transparent
      Me.picIcon.Image = Global.pluginTools.My.Resources.Resources.il_RunVBscriptCS
      Me.picIcon.Location = New System.Drawing.Point(13, 368)
      Me.picIcon.Name = "picIcon"
      Me.picIcon.Size = New System.Drawing.Size(32, 32)
      Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.picIcon.TabIndex = 137
      Me.picIcon.TabStop = False
      '
      'cmdBrowseSource
      '
      Me.cmdBrowseSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.cmdBrowseSource.AutoSize = True
      Me.cmdBrowseSource.Location = New System.Drawing.Point(755, 7)
      Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
      Me.cmdBrowseSource.Name = "cmdBrowseSource"
      Me.cmdBrowseSource.Size = New System.Drawing.Size(134, 24)
      Me.cmdBrowseSource.TabIndex = 3
      Me.cmdBrowseSource.Values.Image = Global.pluginTools.My.Resources.Resources.hotfolder_16xp
      Me.cmdBrowseSource.Values.Text = "Import From File"
      '
      'cmdOk
      '
      Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.cmdOk.Location = New System.Drawing.Point(51, 375)
      Me.cmdOk.Name = "cmdOk"
      Me.cmdOk.Size = New System.Drawing.Size(626, 25)
      Me.cmdOk.TabIndex = 5
      Me.cmdOk.Values.Text = "&Ok"
      '
      'picScript
      '
      Me.picScript.BackColor = System.Drawing.Color.Transparent
      Me.picScript.Image = Global.pluginTools.My.Resources.Resources.pin_blue
      Me.picScript.Location = New System.Drawing.Point(7, 41)
      Me.picScript.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
      Me.picScript.Name = "picScript"
      Me.picScript.Size = New System.Drawing.Size(16, 16)
      Me.picScript.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.picScript.TabIndex = 140
      Me.picScript.TabStop = False
      '
      'cmdCancel
      '
      Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.cmdCancel.Location = New System.Drawing.Point(683, 375)
      Me.cmdCancel.Name = "cmdCancel"
      Me.cmdCancel.Size = New System.Drawing.Size(206, 25)
      Me.cmdCancel.TabIndex = 6
      Me.cmdCancel.Values.Text = "&Cancel"
      '
      'phScript
      '
      Me.phScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.phScript.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.GroupBoxNone
      Me.phScript.Location = New System.Drawing.Point(29, 37)
      Me.phScript.Name = "phScript"
      '
      'phScript.Panel
      '
      Me.phScript.Panel.Controls.Add(Me.panelScript)
      Me.phScript.Size = New System.Drawing.Size(860, 325)
      Me.phScript.TabIndex = 139
      '
      'panelScript
      '
      Me.panelScript.Controls.Add(Me.rtScript)
      Me.panelScript.Dock = System.Windows.Forms.DockStyle.Fill
      Me.panelScript.Location = New System.Drawing.Point(0, 0)
      Me.panelScript.Name = "panelScript"
      Me.panelScript.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
      Me.panelScript.Size = New System.Drawing.Size(856, 321)
      Me.panelScript.TabIndex = 0
      '
      'rtScript
      '
      Me.rtScript.CurrentLineHighlightingVisible = True
      Me.rtScript.Dock = System.Windows.Forms.DockStyle.Fill
      Me.rtScript.Document = Document12
      Me.rtScript.IndicatorMarginVisible = False
      Me.rtScript.LineNumberMarginVisible = True
      Me.rtScript.LineNumberMarginWidth = 30
      Me.rtScript.Location = New System.Drawing.Point(0, 0)
      Me.rtScript.Name = "rtScript"
      Me.rtScript.SelectionMarginWidth = 10
      Me.rtScript.Size = New System.Drawing.Size(856, 321)
      Me.rtScript.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
      Me.rtScript.TabIndex = 4
      '
      'PictureBox1
      '
      Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
      Me.PictureBox1.Image = Global.pluginTools.My.Resources.Resources.is_RunVBscriptCS
      Me.PictureBox1.Location = New System.Drawing.Point(51, 368)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
      Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.PictureBox1.TabIndex = 138
      Me.PictureBox1.TabStop = False
      Me.PictureBox1.Visible = False
      '
      'frmCommandRunCsharpDotNetCode
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.cmdCancel
      Me.ClientSize = New System.Drawing.Size(901, 412)
      Me.Controls.Add(Me.KryptonPanel)
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "frmCommandRunCsharpDotNetCode"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "RunCSharpDotNetCode Properties"
      Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
      CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
      Me.KryptonPanel.ResumeLayout(False)
      Me.KryptonPanel.PerformLayout()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picScript, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.phScript.Panel, System.ComponentModel.ISupportInitialize).EndInit()
      Me.phScript.Panel.ResumeLayout(False)
      CType(Me.phScript, System.ComponentModel.ISupportInitialize).EndInit()
      Me.phScript.ResumeLayout(False)
      CType(Me.panelScript, System.ComponentModel.ISupportInitialize).EndInit()
      Me.panelScript.ResumeLayout(False)
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
      InitializeComponent()
    End Sub
    Friend WithEvents chkShowScript As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
  Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
  Friend WithEvents picScript As PictureBox
  Friend WithEvents phScript As ComponentFactory.Krypton.Toolkit.KryptonGroup
  Friend WithEvents panelScript As ComponentFactory.Krypton.Toolkit.KryptonPanel
  Friend WithEvents rtScript As ActiproSoftware.SyntaxEditor.SyntaxEditor
  Friend WithEvents PictureBox1 As PictureBox
  Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
  Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
  Friend WithEvents picIcon As PictureBox
  Friend WithEvents OpenFileDialog As OpenFileDialog
  Friend WithEvents chkTriggerError As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
