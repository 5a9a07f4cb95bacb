<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandUnmapNetworkDrive
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optUNC = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optDrive = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelMap = New System.Windows.Forms.Panel()
        Me.picDriveLetter = New System.Windows.Forms.PictureBox()
        Me.cmbDriveLetter = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.panelUNC = New System.Windows.Forms.Panel()
        Me.picUNCpath = New System.Windows.Forms.PictureBox()
        Me.txtUNCpath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMap.SuspendLayout()
        CType(Me.picDriveLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDriveLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelUNC.SuspendLayout()
        CType(Me.picUNCpath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.optUNC)
        Me.KryptonPanel.Controls.Add(Me.optDrive)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.panelMap)
        Me.KryptonPanel.Controls.Add(Me.panelUNC)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(394, 153)
        Me.KryptonPanel.TabIndex = 0
        '
        'optUNC
        '
        Me.optUNC.Location = New System.Drawing.Point(12, 71)
        Me.optUNC.Name = "optUNC"
        Me.optUNC.Size = New System.Drawing.Size(157, 20)
        Me.optUNC.TabIndex = 2
        Me.optUNC.Values.Text = "Cancel UNC connection :"
        '
        'optDrive
        '
        Me.optDrive.Checked = True
        Me.optDrive.Location = New System.Drawing.Point(12, 14)
        Me.optDrive.Name = "optDrive"
        Me.optDrive.Size = New System.Drawing.Size(131, 20)
        Me.optDrive.TabIndex = 0
        Me.optDrive.Values.Text = "Unmap drive letter :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_UnmapNetworkDrive
        Me.picIcon.Location = New System.Drawing.Point(12, 109)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 105
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 116)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(215, 25)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Values.Text = "&Ok"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_UnmapNetworkDrive
        Me.PictureBox1.Location = New System.Drawing.Point(50, 109)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 108
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(271, 116)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'panelMap
        '
        Me.panelMap.BackColor = System.Drawing.Color.Transparent
        Me.panelMap.Controls.Add(Me.picDriveLetter)
        Me.panelMap.Controls.Add(Me.cmbDriveLetter)
        Me.panelMap.Location = New System.Drawing.Point(144, 7)
        Me.panelMap.Name = "panelMap"
        Me.panelMap.Size = New System.Drawing.Size(243, 34)
        Me.panelMap.TabIndex = 117
        '
        'picDriveLetter
        '
        Me.picDriveLetter.BackColor = System.Drawing.Color.Transparent
        Me.picDriveLetter.Image = My.Resources.Resources.pin_blue
        Me.picDriveLetter.Location = New System.Drawing.Point(26, 7)
        Me.picDriveLetter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDriveLetter.Name = "picDriveLetter"
        Me.picDriveLetter.Size = New System.Drawing.Size(16, 16)
        Me.picDriveLetter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDriveLetter.TabIndex = 113
        Me.picDriveLetter.TabStop = False
        '
        'cmbDriveLetter
        '
        Me.cmbDriveLetter.DropDownWidth = 144
        Me.cmbDriveLetter.Location = New System.Drawing.Point(48, 5)
        Me.cmbDriveLetter.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.cmbDriveLetter.Name = "cmbDriveLetter"
        Me.cmbDriveLetter.Size = New System.Drawing.Size(190, 21)
        Me.cmbDriveLetter.TabIndex = 1
        '
        'panelUNC
        '
        Me.panelUNC.BackColor = System.Drawing.Color.Transparent
        Me.panelUNC.Controls.Add(Me.picUNCpath)
        Me.panelUNC.Controls.Add(Me.txtUNCpath)
        Me.panelUNC.Controls.Add(Me.KryptonLabel1)
        Me.panelUNC.Enabled = False
        Me.panelUNC.Location = New System.Drawing.Point(144, 44)
        Me.panelUNC.Name = "panelUNC"
        Me.panelUNC.Size = New System.Drawing.Size(243, 64)
        Me.panelUNC.TabIndex = 118
        '
        'picUNCpath
        '
        Me.picUNCpath.BackColor = System.Drawing.Color.Transparent
        Me.picUNCpath.Image = My.Resources.Resources.pin_blue
        Me.picUNCpath.Location = New System.Drawing.Point(26, 27)
        Me.picUNCpath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUNCpath.Name = "picUNCpath"
        Me.picUNCpath.Size = New System.Drawing.Size(16, 16)
        Me.picUNCpath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUNCpath.TabIndex = 114
        Me.picUNCpath.TabStop = False
        '
        'txtUNCpath
        '
        Me.txtUNCpath.Location = New System.Drawing.Point(48, 25)
        Me.txtUNCpath.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtUNCpath.Name = "txtUNCpath"
        Me.txtUNCpath.Size = New System.Drawing.Size(190, 20)
        Me.txtUNCpath.TabIndex = 3
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(48, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(157, 20)
        Me.KryptonLabel1.TabIndex = 116
        Me.KryptonLabel1.Values.Text = "UNC Path (\\server\share) :"
        '
        'frmCommandUnmapNetworkDrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(394, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandUnmapNetworkDrive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnmapNetworkDrive Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMap.ResumeLayout(False)
        Me.panelMap.PerformLayout()
        CType(Me.picDriveLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDriveLetter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelUNC.ResumeLayout(False)
        Me.panelUNC.PerformLayout()
        CType(Me.picUNCpath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents picDriveLetter As PictureBox
    Friend WithEvents cmbDriveLetter As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picUNCpath As PictureBox
    Friend WithEvents txtUNCpath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optDrive As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optUNC As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelMap As Panel
    Friend WithEvents panelUNC As Panel
End Class
