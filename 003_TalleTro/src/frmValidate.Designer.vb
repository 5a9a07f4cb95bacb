<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValidate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValidate))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.lblOption1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblOption3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdIgnoreAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblOption2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdFix = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblProblem = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblCommand = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblWorkflow = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkGlobalIgnore = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroup1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(504, 209)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.GroupBorderStyle = CType(24, ComponentFactory.Krypton.Toolkit.PaletteBorderStyle)
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblOption1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblOption3)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdIgnoreAll)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblOption2)
        Me.KryptonGroup1.Panel.Controls.Add(Me.PictureBox1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdFix)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdOk)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblProblem)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblCommand)
        Me.KryptonGroup1.Panel.Controls.Add(Me.lblWorkflow)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.chkGlobalIgnore)
        Me.KryptonGroup1.Size = New System.Drawing.Size(504, 209)
        Me.KryptonGroup1.TabIndex = 0
        '
        'lblOption1
        '
        Me.lblOption1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblOption1.Location = New System.Drawing.Point(68, 85)
        Me.lblOption1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.lblOption1.Name = "lblOption1"
        Me.lblOption1.Size = New System.Drawing.Size(79, 26)
        Me.lblOption1.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.Highlight
        Me.lblOption1.TabIndex = 2
        Me.lblOption1.Values.Text = "Command :"
        '
        'lblOption3
        '
        Me.lblOption3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblOption3.Location = New System.Drawing.Point(84, 85)
        Me.lblOption3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.lblOption3.Name = "lblOption3"
        Me.lblOption3.Size = New System.Drawing.Size(62, 26)
        Me.lblOption3.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.Highlight
        Me.lblOption3.TabIndex = 64
        Me.lblOption3.Values.Text = "Trigger :"
        Me.lblOption3.Visible = False
        '
        'cmdIgnoreAll
        '
        Me.cmdIgnoreAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdIgnoreAll.Location = New System.Drawing.Point(153, 166)
        Me.cmdIgnoreAll.Name = "cmdIgnoreAll"
        Me.cmdIgnoreAll.Size = New System.Drawing.Size(132, 25)
        Me.cmdIgnoreAll.TabIndex = 61
        Me.cmdIgnoreAll.Values.Text = "Ignore &All"
        '
        'lblOption2
        '
        Me.lblOption2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblOption2.Location = New System.Drawing.Point(75, 85)
        Me.lblOption2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.lblOption2.Name = "lblOption2"
        Me.lblOption2.Size = New System.Drawing.Size(70, 26)
        Me.lblOption2.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.Highlight
        Me.lblOption2.TabIndex = 63
        Me.lblOption2.Values.Text = "Property :"
        Me.lblOption2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(433, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 62
        Me.PictureBox1.TabStop = False
        '
        'cmdFix
        '
        Me.cmdFix.Location = New System.Drawing.Point(291, 166)
        Me.cmdFix.Name = "cmdFix"
        Me.cmdFix.Size = New System.Drawing.Size(190, 25)
        Me.cmdFix.TabIndex = 62
        Me.cmdFix.Values.Text = "Manually &Fix"
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.Location = New System.Drawing.Point(15, 166)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(132, 25)
        Me.cmdOk.TabIndex = 60
        Me.cmdOk.Values.Text = "&Ignore"
        '
        'lblProblem
        '
        Me.lblProblem.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblProblem.Location = New System.Drawing.Point(148, 119)
        Me.lblProblem.Name = "lblProblem"
        Me.lblProblem.Size = New System.Drawing.Size(62, 26)
        Me.lblProblem.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.WindowText
        Me.lblProblem.TabIndex = 6
        Me.lblProblem.Values.Text = "problem"
        '
        'lblCommand
        '
        Me.lblCommand.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblCommand.Location = New System.Drawing.Point(148, 85)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(70, 26)
        Me.lblCommand.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.WindowText
        Me.lblCommand.TabIndex = 5
        Me.lblCommand.Values.Text = "command"
        '
        'lblWorkflow
        '
        Me.lblWorkflow.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblWorkflow.Location = New System.Drawing.Point(148, 51)
        Me.lblWorkflow.Name = "lblWorkflow"
        Me.lblWorkflow.Size = New System.Drawing.Size(45, 26)
        Me.lblWorkflow.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.WindowText
        Me.lblWorkflow.TabIndex = 4
        Me.lblWorkflow.Values.Text = "name"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel4.Location = New System.Drawing.Point(78, 119)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(69, 26)
        Me.KryptonLabel4.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.Highlight
        Me.KryptonLabel4.TabIndex = 3
        Me.KryptonLabel4.Values.Text = "Problem :"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel2.Location = New System.Drawing.Point(70, 51)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(77, 26)
        Me.KryptonLabel2.StateCommon.ShortText.Color1 = System.Drawing.SystemColors.Highlight
        Me.KryptonLabel2.TabIndex = 1
        Me.KryptonLabel2.Values.Text = "Workflow :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel1.Location = New System.Drawing.Point(15, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(255, 27)
        Me.KryptonLabel1.StateCommon.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Workflow Validation Failed!"
        '
        'chkGlobalIgnore
        '
        Me.chkGlobalIgnore.Location = New System.Drawing.Point(326, 140)
        Me.chkGlobalIgnore.Name = "chkGlobalIgnore"
        Me.chkGlobalIgnore.Size = New System.Drawing.Size(155, 22)
        Me.chkGlobalIgnore.TabIndex = 65
        Me.chkGlobalIgnore.Values.Text = "Save to global ignorelist"
        Me.chkGlobalIgnore.Visible = False
        '
        'frmValidate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(504, 209)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmValidate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Workflow Validation"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents KryptonGroup1 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblOption1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblWorkflow As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblCommand As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblProblem As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdFix As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblOption2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdIgnoreAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblOption3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkGlobalIgnore As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
