<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.LabelCopyright = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblUsername = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblCompany = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.LabelVersion = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblExpiration = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.picEyes = New System.Windows.Forms.PictureBox()
        Me.lblInit = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblLicLabel = New System.Windows.Forms.Label()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEyes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(430, 287)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 49
        Me.LogoPictureBox.TabStop = False
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Location = New System.Drawing.Point(555, 142)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(64, 20)
        Me.LabelCopyright.TabIndex = 54
        Me.LabelCopyright.Values.Text = "Copyright"
        Me.LabelCopyright.Visible = False
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(11, 317)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(41, 20)
        Me.lblUsername.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblUsername.StateCommon.ShortText.Color2 = System.Drawing.SystemColors.ControlDark
        Me.lblUsername.TabIndex = 65
        Me.lblUsername.Values.Text = "name"
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(11, 337)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(61, 20)
        Me.lblCompany.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblCompany.StateCommon.ShortText.Color2 = System.Drawing.SystemColors.ControlDark
        Me.lblCompany.TabIndex = 71
        Me.lblCompany.Values.Text = "company"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = False
        Me.LabelVersion.Location = New System.Drawing.Point(334, 296)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(88, 26)
        Me.LabelVersion.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.LabelVersion.StateCommon.ShortText.Color2 = System.Drawing.SystemColors.ControlDark
        Me.LabelVersion.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.LabelVersion.TabIndex = 67
        Me.LabelVersion.Values.Text = "v5.0.0"
        '
        'lblExpiration
        '
        Me.lblExpiration.AutoSize = False
        Me.lblExpiration.Location = New System.Drawing.Point(269, 8)
        Me.lblExpiration.Name = "lblExpiration"
        Me.lblExpiration.Size = New System.Drawing.Size(154, 36)
        Me.lblExpiration.StateCommon.ShortText.Color1 = System.Drawing.Color.Black
        Me.lblExpiration.StateCommon.ShortText.Color2 = System.Drawing.Color.Transparent
        Me.lblExpiration.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblExpiration.TabIndex = 68
        Me.lblExpiration.Values.Text = ""
        Me.lblExpiration.Visible = False
        '
        'picAbout
        '
        Me.picAbout.BackColor = System.Drawing.Color.Transparent
        Me.picAbout.Location = New System.Drawing.Point(0, 287)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(430, 78)
        Me.picAbout.TabIndex = 70
        Me.picAbout.TabStop = False
        '
        'picEyes
        '
        Me.picEyes.BackColor = System.Drawing.Color.Transparent
        Me.picEyes.Image = CType(resources.GetObject("picEyes.Image"), System.Drawing.Image)
        Me.picEyes.Location = New System.Drawing.Point(436, 257)
        Me.picEyes.Name = "picEyes"
        Me.picEyes.Size = New System.Drawing.Size(29, 17)
        Me.picEyes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEyes.TabIndex = 74
        Me.picEyes.TabStop = False
        Me.picEyes.Visible = False
        '
        'lblInit
        '
        Me.lblInit.AutoSize = False
        Me.lblInit.Location = New System.Drawing.Point(89, 334)
        Me.lblInit.Name = "lblInit"
        Me.lblInit.Size = New System.Drawing.Size(334, 26)
        Me.lblInit.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.lblInit.TabIndex = 76
        Me.lblInit.Values.Text = ".....initializing"
        '
        'lblLicLabel
        '
        Me.lblLicLabel.AutoSize = True
        Me.lblLicLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicLabel.Location = New System.Drawing.Point(12, 296)
        Me.lblLicLabel.Name = "lblLicLabel"
        Me.lblLicLabel.Size = New System.Drawing.Size(167, 13)
        Me.lblLicLabel.TabIndex = 83
        Me.lblLicLabel.Text = "This program is licensed to :"
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(430, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLicLabel)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblInit)
        Me.Controls.Add(Me.picEyes)
        Me.Controls.Add(Me.lblExpiration)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.picAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEyes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCopyright As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblCompany As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents LabelVersion As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblExpiration As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents picEyes As System.Windows.Forms.PictureBox
    Friend WithEvents lblInit As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblLicLabel As System.Windows.Forms.Label

End Class
