<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblExpiration = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCredits = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblCompany = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblLicLabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.LabelVersion = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.LabelMachineInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.txtMachineInfo = New System.Windows.Forms.TextBox()
        Me.cmdActivate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblExpiration
        '
        Me.lblExpiration.AutoSize = False
        Me.lblExpiration.Location = New System.Drawing.Point(290, 8)
        Me.lblExpiration.Name = "lblExpiration"
        Me.lblExpiration.Size = New System.Drawing.Size(132, 31)
        Me.lblExpiration.StateCommon.ShortText.Color1 = System.Drawing.Color.Red
        Me.lblExpiration.StateCommon.ShortText.Color2 = System.Drawing.Color.Transparent
        Me.lblExpiration.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblExpiration.TabIndex = 58
        Me.lblExpiration.Values.Text = "expiration"
        Me.lblExpiration.Visible = False
        '
        'cmdCredits
        '
        Me.cmdCredits.Location = New System.Drawing.Point(294, 362)
        Me.cmdCredits.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.cmdCredits.Name = "cmdCredits"
        Me.cmdCredits.Size = New System.Drawing.Size(117, 25)
        Me.cmdCredits.TabIndex = 55
        Me.cmdCredits.Values.Text = "Credits"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(14, 362)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(274, 25)
        Me.cmdClose.TabIndex = 54
        Me.cmdClose.Values.Text = "&Close"
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(16, 336)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(61, 20)
        Me.lblCompany.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblCompany.TabIndex = 50
        Me.lblCompany.Values.Text = "company"
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(16, 318)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(64, 20)
        Me.lblUsername.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblUsername.TabIndex = 49
        Me.lblUsername.Values.Text = "username"
        '
        'lblLicLabel
        '
        Me.lblLicLabel.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.lblLicLabel.Location = New System.Drawing.Point(14, 294)
        Me.lblLicLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.lblLicLabel.Name = "lblLicLabel"
        Me.lblLicLabel.Size = New System.Drawing.Size(175, 26)
        Me.lblLicLabel.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblLicLabel.TabIndex = 48
        Me.lblLicLabel.Values.Text = "This program is licensed to :"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = False
        Me.LabelVersion.Location = New System.Drawing.Point(279, 293)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(132, 27)
        Me.LabelVersion.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.LabelVersion.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.LabelVersion.TabIndex = 47
        Me.LabelVersion.Values.Text = "7.0.3.12345"
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(430, 287)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 8
        Me.LogoPictureBox.TabStop = False
        '
        'LabelMachineInfo
        '
        Me.LabelMachineInfo.AutoSize = False
        Me.LabelMachineInfo.Location = New System.Drawing.Point(234, 329)
        Me.LabelMachineInfo.Name = "LabelMachineInfo"
        Me.LabelMachineInfo.Size = New System.Drawing.Size(181, 28)
        Me.LabelMachineInfo.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.LabelMachineInfo.TabIndex = 59
        Me.LabelMachineInfo.Values.Text = "machineinfo"
        '
        'picAbout
        '
        Me.picAbout.BackColor = System.Drawing.Color.Transparent
        Me.picAbout.Location = New System.Drawing.Point(0, 287)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(430, 108)
        Me.picAbout.TabIndex = 71
        Me.picAbout.TabStop = False
        '
        'txtMachineInfo
        '
        Me.txtMachineInfo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineInfo.Location = New System.Drawing.Point(12, 252)
        Me.txtMachineInfo.Name = "txtMachineInfo"
        Me.txtMachineInfo.ReadOnly = True
        Me.txtMachineInfo.Size = New System.Drawing.Size(406, 21)
        Me.txtMachineInfo.TabIndex = 72
        Me.txtMachineInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMachineInfo.Visible = False
        '
        'cmdActivate
        '
        Me.cmdActivate.Location = New System.Drawing.Point(12, 10)
        Me.cmdActivate.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(117, 25)
        Me.cmdActivate.TabIndex = 74
        Me.cmdActivate.Values.Text = "&Activate"
        Me.cmdActivate.Visible = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(430, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.txtMachineInfo)
        Me.Controls.Add(Me.LabelMachineInfo)
        Me.Controls.Add(Me.lblExpiration)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.cmdCredits)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblLicLabel)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.picAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblCompany As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblLicLabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents LabelVersion As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdCredits As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblExpiration As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents LabelMachineInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents txtMachineInfo As TextBox
    Friend WithEvents cmdActivate As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
