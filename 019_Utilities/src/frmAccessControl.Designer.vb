<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccessControl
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
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optDisable = New System.Windows.Forms.RadioButton()
        Me.optEnable = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdContinue
        '
        Me.cmdContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdContinue.Location = New System.Drawing.Point(12, 99)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(270, 31)
        Me.cmdContinue.TabIndex = 0
        Me.cmdContinue.Text = "Continue >>"
        Me.cmdContinue.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.optDisable)
        Me.Panel1.Controls.Add(Me.optEnable)
        Me.Panel1.Location = New System.Drawing.Point(-8, -9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 101)
        Me.Panel1.TabIndex = 1
        '
        'optDisable
        '
        Me.optDisable.AutoSize = True
        Me.optDisable.Checked = True
        Me.optDisable.Location = New System.Drawing.Point(52, 30)
        Me.optDisable.Name = "optDisable"
        Me.optDisable.Size = New System.Drawing.Size(150, 17)
        Me.optDisable.TabIndex = 1
        Me.optDisable.TabStop = True
        Me.optDisable.Text = "No access control"
        Me.optDisable.UseVisualStyleBackColor = True
        '
        'optEnable
        '
        Me.optEnable.AutoSize = True
        Me.optEnable.Location = New System.Drawing.Point(52, 54)
        Me.optEnable.Name = "optEnable"
        Me.optEnable.Size = New System.Drawing.Size(220, 17)
        Me.optEnable.TabIndex = 2
        Me.optEnable.Text = "Access control (set an admin password)"
        Me.optEnable.UseVisualStyleBackColor = True
        '
        'frmAccessControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccessControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Access Control"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optDisable As System.Windows.Forms.RadioButton
    Friend WithEvents optEnable As System.Windows.Forms.RadioButton
End Class
