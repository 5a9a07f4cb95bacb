<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandRestartDaemon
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandRestartDaemon))
      Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
      Me.picValue = New System.Windows.Forms.PictureBox()
      Me.cmbDaemons = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
      Me.picIcon = New System.Windows.Forms.PictureBox()
      Me.optOtherDaemon = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
      Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
      Me.optThisDaemon = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
      Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
      CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.KryptonPanel.SuspendLayout()
      CType(Me.picValue, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cmbDaemons, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'KryptonPanel
      '
      Me.KryptonPanel.Controls.Add(Me.picValue)
      Me.KryptonPanel.Controls.Add(Me.cmbDaemons)
      Me.KryptonPanel.Controls.Add(Me.picIcon)
      Me.KryptonPanel.Controls.Add(Me.optOtherDaemon)
      Me.KryptonPanel.Controls.Add(Me.cmdOk)
      Me.KryptonPanel.Controls.Add(Me.optThisDaemon)
      Me.KryptonPanel.Controls.Add(Me.cmdCancel)
      Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
      Me.KryptonPanel.Name = "KryptonPanel"
      Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
      Me.KryptonPanel.Size = New System.Drawing.Size(292, 125)
      Me.KryptonPanel.TabIndex = 0
      '
      'picValue
      '
      Me.picValue.BackColor = System.Drawing.Color.Transparent
      Me.picValue.Enabled = False
      Me.picValue.Image = My.Resources.Resources.pin_blue
      Me.picValue.Location = New System.Drawing.Point(177, 49)
      Me.picValue.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
      Me.picValue.Name = "picValue"
      Me.picValue.Size = New System.Drawing.Size(16, 16)
      Me.picValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.picValue.TabIndex = 91
      Me.picValue.TabStop = False
      '
      'cmbDaemons
      '
      Me.cmbDaemons.DropDownWidth = 55
      Me.cmbDaemons.Enabled = False
      Me.cmbDaemons.Location = New System.Drawing.Point(199, 47)
      Me.cmbDaemons.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
      Me.cmbDaemons.Name = "cmbDaemons"
      Me.cmbDaemons.Size = New System.Drawing.Size(83, 21)
      Me.cmbDaemons.TabIndex = 89
      '
      'picIcon
      '
      Me.picIcon.BackColor = System.Drawing.Color.Transparent
      Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
      Me.picIcon.Location = New System.Drawing.Point(12, 81)
      Me.picIcon.Name = "picIcon"
      Me.picIcon.Size = New System.Drawing.Size(32, 32)
      Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.picIcon.TabIndex = 84
      Me.picIcon.TabStop = False
      '
      'optOtherDaemon
      '
      Me.optOtherDaemon.Location = New System.Drawing.Point(49, 48)
      Me.optOtherDaemon.Margin = New System.Windows.Forms.Padding(20, 10, 3, 3)
      Me.optOtherDaemon.Name = "optOtherDaemon"
      Me.optOtherDaemon.Size = New System.Drawing.Size(131, 20)
      Me.optOtherDaemon.TabIndex = 88
      Me.optOtherDaemon.Values.Text = "Other       Daemon#"
      '
      'cmdOk
      '
      Me.cmdOk.Location = New System.Drawing.Point(50, 88)
      Me.cmdOk.Name = "cmdOk"
      Me.cmdOk.Size = New System.Drawing.Size(115, 25)
      Me.cmdOk.TabIndex = 85
      Me.cmdOk.Values.Text = "&Ok"
      '
      'optThisDaemon
      '
      Me.optThisDaemon.Checked = True
      Me.optThisDaemon.Location = New System.Drawing.Point(49, 15)
      Me.optThisDaemon.Margin = New System.Windows.Forms.Padding(20, 10, 3, 3)
      Me.optThisDaemon.Name = "optThisDaemon"
      Me.optThisDaemon.Size = New System.Drawing.Size(94, 20)
      Me.optThisDaemon.TabIndex = 87
      Me.optThisDaemon.Values.Text = "This Daemon"
      '
      'cmdCancel
      '
      Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.cmdCancel.Location = New System.Drawing.Point(171, 88)
      Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
      Me.cmdCancel.Name = "cmdCancel"
      Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
      Me.cmdCancel.TabIndex = 86
      Me.cmdCancel.Values.Text = "&Cancel"
      '
      'frmCommandRestartDaemon
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.cmdCancel
      Me.ClientSize = New System.Drawing.Size(292, 125)
      Me.ControlBox = False
      Me.Controls.Add(Me.KryptonPanel)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Name = "frmCommandRestartDaemon"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "RestartDaemon Properties"
      CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
      Me.KryptonPanel.ResumeLayout(False)
      Me.KryptonPanel.PerformLayout()
      CType(Me.picValue, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cmbDaemons, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
   Friend WithEvents cmbDaemons As ComponentFactory.Krypton.Toolkit.KryptonComboBox
   Friend WithEvents optOtherDaemon As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
   Friend WithEvents optThisDaemon As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
   Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
   Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
   Friend WithEvents picIcon As PictureBox
   Friend WithEvents picValue As PictureBox
End Class
