Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit
Imports ActiproSoftware.SyntaxEditor



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRunScript
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim doc3 As New ActiproSoftware.SyntaxEditor.Document
        Dim doc2 As New ActiproSoftware.SyntaxEditor.Document
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.panelC = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.phScript = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.panelScript = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.rtC = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.picC = New System.Windows.Forms.PictureBox()
        Me.panelVB = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.picVB = New System.Windows.Forms.PictureBox()
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.rtVB = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optVB = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optC = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.chkTriggerError = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkShowScript = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.panelC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelC.SuspendLayout()
        CType(Me.phScript, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.phScript.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.phScript.Panel.SuspendLayout()
        Me.phScript.SuspendLayout()
        CType(Me.panelScript, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelScript.SuspendLayout()
        CType(Me.picC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelVB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelVB.SuspendLayout()
        CType(Me.picVB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.panelVB)
        Me.KryptonPanel.Controls.Add(Me.panelC)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.optVB)
        Me.KryptonPanel.Controls.Add(Me.optC)
        Me.KryptonPanel.Controls.Add(Me.chkTriggerError)
        Me.KryptonPanel.Controls.Add(Me.chkShowScript)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(1002, 618)
        Me.KryptonPanel.TabIndex = 1
        '
        'panelC
        '
        Me.panelC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelC.Controls.Add(Me.phScript)
        Me.panelC.Controls.Add(Me.picC)
        Me.panelC.Location = New System.Drawing.Point(12, 47)
        Me.panelC.Name = "panelC"
        Me.panelC.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelC.Size = New System.Drawing.Size(987, 493)
        Me.panelC.TabIndex = 143
        '
        'phScript
        '
        Me.phScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.phScript.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.phScript.Location = New System.Drawing.Point(26, 12)
        Me.phScript.Name = "phScript"
        '
        'phScript.Panel
        '
        Me.phScript.Panel.Controls.Add(Me.panelScript)
        Me.phScript.Size = New System.Drawing.Size(943, 474)
        Me.phScript.TabIndex = 139
        '
        'panelScript
        '
        Me.panelScript.Controls.Add(Me.rtC)
        Me.panelScript.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelScript.Location = New System.Drawing.Point(0, 0)
        Me.panelScript.Name = "panelScript"
        Me.panelScript.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelScript.Size = New System.Drawing.Size(939, 470)
        Me.panelScript.TabIndex = 0
        '
        'rtC
        '
        Me.rtC.CurrentLineHighlightingVisible = True
        Me.rtC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtC.Document = doc3
        Me.rtC.IndicatorMarginVisible = False
        Me.rtC.LineNumberMarginVisible = True
        Me.rtC.LineNumberMarginWidth = 30
        Me.rtC.Location = New System.Drawing.Point(0, 0)
        Me.rtC.Name = "rtC"
        Me.rtC.SelectionMarginWidth = 10
        Me.rtC.Size = New System.Drawing.Size(939, 470)
        Me.rtC.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.rtC.TabIndex = 3
        '
        'picC
        '
        Me.picC.BackColor = System.Drawing.Color.Transparent
        Me.picC.Image = My.Resources.Resources.pin_blue
        Me.picC.Location = New System.Drawing.Point(4, 16)
        Me.picC.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picC.Name = "picC"
        Me.picC.Size = New System.Drawing.Size(16, 16)
        Me.picC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picC.TabIndex = 140
        Me.picC.TabStop = False
        '
        'panelVB
        '
        Me.panelVB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelVB.Controls.Add(Me.picVB)
        Me.panelVB.Controls.Add(Me.KryptonGroup1)
        Me.panelVB.Location = New System.Drawing.Point(12, 47)
        Me.panelVB.Name = "panelVB"
        Me.panelVB.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelVB.Size = New System.Drawing.Size(987, 493)
        Me.panelVB.TabIndex = 144
        '
        'picVB
        '
        Me.picVB.BackColor = System.Drawing.Color.Transparent
        Me.picVB.Image = My.Resources.Resources.pin_blue
        Me.picVB.Location = New System.Drawing.Point(4, 16)
        Me.picVB.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVB.Name = "picVB"
        Me.picVB.Size = New System.Drawing.Size(16, 16)
        Me.picVB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVB.TabIndex = 134
        Me.picVB.TabStop = False
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonGroup1.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ControlRibbonAppMenu
        Me.KryptonGroup1.Location = New System.Drawing.Point(26, 12)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonPanel1)
        Me.KryptonGroup1.Size = New System.Drawing.Size(943, 474)
        Me.KryptonGroup1.TabIndex = 133
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.rtVB)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel1.Size = New System.Drawing.Size(939, 470)
        Me.KryptonPanel1.TabIndex = 0
        '
        'rtVB
        '
        Me.rtVB.CurrentLineHighlightingVisible = True
        Me.rtVB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtVB.Document = doc2
        Me.rtVB.IndicatorMarginVisible = False
        Me.rtVB.LineNumberMarginVisible = True
        Me.rtVB.LineNumberMarginWidth = 30
        Me.rtVB.Location = New System.Drawing.Point(0, 0)
        Me.rtVB.Name = "rtVB"
        Me.rtVB.SelectionMarginWidth = 10
        Me.rtVB.Size = New System.Drawing.Size(939, 470)
        Me.rtVB.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.rtVB.TabIndex = 4
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(36, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(107, 29)
        Me.KryptonLabel1.TabIndex = 145
        Me.KryptonLabel1.Values.Text = "Language :"
        '
        'optVB
        '
        Me.optVB.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optVB.Location = New System.Drawing.Point(202, 14)
        Me.optVB.Name = "optVB"
        Me.optVB.Size = New System.Drawing.Size(86, 29)
        Me.optVB.TabIndex = 1
        Me.optVB.Values.Text = "VB.Net"
        '
        'optC
        '
        Me.optC.Checked = True
        Me.optC.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optC.Location = New System.Drawing.Point(149, 14)
        Me.optC.Name = "optC"
        Me.optC.Size = New System.Drawing.Size(47, 29)
        Me.optC.TabIndex = 0
        Me.optC.Values.Text = "C#"
        '
        'chkTriggerError
        '
        Me.chkTriggerError.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTriggerError.Location = New System.Drawing.Point(165, 547)
        Me.chkTriggerError.Name = "chkTriggerError"
        Me.chkTriggerError.Size = New System.Drawing.Size(330, 20)
        Me.chkTriggerError.TabIndex = 6
        Me.chkTriggerError.Values.Text = "Trigger ErrorAction when return-value contains ""ERROR"""
        '
        'chkShowScript
        '
        Me.chkShowScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowScript.Location = New System.Drawing.Point(38, 547)
        Me.chkShowScript.Name = "chkShowScript"
        Me.chkShowScript.Size = New System.Drawing.Size(121, 20)
        Me.chkShowScript.TabIndex = 5
        Me.chkShowScript.Values.Text = "Show script in log"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.code
        Me.picIcon.Location = New System.Drawing.Point(13, 574)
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
        Me.cmdBrowseSource.Location = New System.Drawing.Point(856, 14)
        Me.cmdBrowseSource.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(134, 24)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = "Import From File"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 581)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(727, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(784, 581)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(206, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'frmCommandRunScript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1002, 618)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(1018, 657)
        Me.Name = "frmCommandRunScript"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RunScript Properties"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.panelC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelC.ResumeLayout(False)
        Me.panelC.PerformLayout()
        CType(Me.phScript.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.phScript.Panel.ResumeLayout(False)
        CType(Me.phScript, System.ComponentModel.ISupportInitialize).EndInit()
        Me.phScript.ResumeLayout(False)
        CType(Me.panelScript, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelScript.ResumeLayout(False)
        CType(Me.picC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelVB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelVB.ResumeLayout(False)
        Me.panelVB.PerformLayout()
        CType(Me.picVB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As KryptonPanel
    Friend WithEvents chkTriggerError As KryptonCheckBox
    Friend WithEvents chkShowScript As KryptonCheckBox
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmdBrowseSource As KryptonButton
    Friend WithEvents cmdOk As KryptonButton
    Friend WithEvents picC As PictureBox
    Friend WithEvents cmdCancel As KryptonButton
    Friend WithEvents phScript As KryptonGroup
    Friend WithEvents panelScript As KryptonPanel
    Friend WithEvents rtC As SyntaxEditor
    Friend WithEvents panelC As KryptonPanel
    Friend WithEvents optVB As KryptonRadioButton
    Friend WithEvents optC As KryptonRadioButton
    Friend WithEvents panelVB As KryptonPanel
    Friend WithEvents picVB As PictureBox
    Friend WithEvents KryptonGroup1 As KryptonGroup
    Friend WithEvents KryptonPanel1 As KryptonPanel
    Friend WithEvents rtVB As SyntaxEditor
    Friend WithEvents KryptonLabel1 As KryptonLabel
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
