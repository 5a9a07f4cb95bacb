<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmZoom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZoom))
        Dim Document4 As ActiproSoftware.SyntaxEditor.Document = New ActiproSoftware.SyntaxEditor.Document()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picDataA1 = New System.Windows.Forms.PictureBox()
        Me.cmdTestRE = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtData = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        CType(Me.picDataA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(195, 324)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(519, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(720, 324)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(152, 25)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picDataA1
        '
        Me.picDataA1.BackColor = System.Drawing.Color.Transparent
        Me.picDataA1.Image = My.Resources.Resources.pin_green
        Me.picDataA1.Location = New System.Drawing.Point(12, 12)
        Me.picDataA1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDataA1.Name = "picDataA1"
        Me.picDataA1.Size = New System.Drawing.Size(16, 16)
        Me.picDataA1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDataA1.TabIndex = 131
        Me.picDataA1.TabStop = False
        '
        'cmdTestRE
        '
        Me.cmdTestRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTestRE.Location = New System.Drawing.Point(12, 324)
        Me.cmdTestRE.Name = "cmdTestRE"
        Me.cmdTestRE.Size = New System.Drawing.Size(177, 25)
        Me.cmdTestRE.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.cmdTestRE.TabIndex = 2
        Me.cmdTestRE.Values.Image = CType(resources.GetObject("cmdTestRE.Values.Image"), System.Drawing.Image)
        Me.cmdTestRE.Values.Text = "Test Regular-Expression"
        '
        'txtData
        '
        Me.txtData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtData.Document = Document4
        Me.txtData.IndicatorMarginVisible = False
        Me.txtData.LineNumberMarginVisible = True
        Me.txtData.LineNumberMarginWidth = 30
        Me.txtData.Location = New System.Drawing.Point(34, 10)
        Me.txtData.Margin = New System.Windows.Forms.Padding(3, 5, 5, 5)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(836, 306)
        Me.txtData.SplitType = ActiproSoftware.SyntaxEditor.SyntaxEditorSplitType.None
        Me.txtData.TabIndex = 1
        '
        'frmZoom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(884, 361)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.cmdTestRE)
        Me.Controls.Add(Me.picDataA1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 200)
        Me.Name = "frmZoom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zoom Edit"
        Me.TopMost = True
        CType(Me.picDataA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picDataA1 As PictureBox
    Friend WithEvents cmdTestRE As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtData As ActiproSoftware.SyntaxEditor.SyntaxEditor
End Class
