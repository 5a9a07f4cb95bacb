<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredentialsEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCredentialsEdit))
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblHeader = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtUNCpath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkRemoteControl = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbDriveLetter = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.listDaemons = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picService = New System.Windows.Forms.PictureBox()
        Me.cmdToggleAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnabled = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.cmbDriveLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(469, 232)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(127, 25)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(12, 232)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(451, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'lblHeader
        '
        Me.lblHeader.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.lblHeader.Location = New System.Drawing.Point(12, 12)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(229, 29)
        Me.lblHeader.TabIndex = 9
        Me.lblHeader.Values.Text = "Credential Configuration"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(35, 69)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel1.TabIndex = 10
        Me.KryptonLabel1.Values.Text = "UNC path :"
        '
        'txtUNCpath
        '
        Me.txtUNCpath.Location = New System.Drawing.Point(108, 71)
        Me.txtUNCpath.Name = "txtUNCpath"
        Me.txtUNCpath.Size = New System.Drawing.Size(185, 23)
        Me.txtUNCpath.TabIndex = 2
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(108, 124)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(185, 23)
        Me.txtUsername.TabIndex = 4
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(34, 122)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel2.TabIndex = 12
        Me.KryptonLabel2.Values.Text = "Username :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(108, 150)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(185, 23)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(37, 148)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel3.TabIndex = 14
        Me.KryptonLabel3.Values.Text = "Password :"
        '
        'chkRemoteControl
        '
        Me.chkRemoteControl.Location = New System.Drawing.Point(108, 202)
        Me.chkRemoteControl.Name = "chkRemoteControl"
        Me.chkRemoteControl.Size = New System.Drawing.Size(166, 20)
        Me.chkRemoteControl.TabIndex = 7
        Me.chkRemoteControl.Values.Text = "Include in Remote Control"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(108, 176)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(185, 23)
        Me.txtDescription.TabIndex = 6
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(26, 174)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel4.TabIndex = 17
        Me.KryptonLabel4.Values.Text = "Description :"
        '
        'cmbDriveLetter
        '
        Me.cmbDriveLetter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDriveLetter.DropDownWidth = 79
        Me.cmbDriveLetter.Items.AddRange(New Object() {"None", "D:", "E:", "F:", "G:", "H:", "I:", "J:", "K:", "L:", "M:", "N:", "O:", "P:", "Q:", "R:", "S:", "T:", "U:", "V:", "W:", "X:", "Y:", "Z:"})
        Me.cmbDriveLetter.Location = New System.Drawing.Point(108, 97)
        Me.cmbDriveLetter.Name = "cmbDriveLetter"
        Me.cmbDriveLetter.Size = New System.Drawing.Size(79, 21)
        Me.cmbDriveLetter.TabIndex = 3
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(24, 97)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(81, 20)
        Me.KryptonLabel5.TabIndex = 20
        Me.KryptonLabel5.Values.Text = "Driver letter :"
        '
        'listDaemons
        '
        Me.listDaemons.Location = New System.Drawing.Point(299, 45)
        Me.listDaemons.Name = "listDaemons"
        Me.listDaemons.Size = New System.Drawing.Size(297, 177)
        Me.listDaemons.TabIndex = 8
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(295, 19)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(162, 20)
        Me.KryptonLabel6.TabIndex = 22
        Me.KryptonLabel6.Values.Text = "Use credential in Daemons :"
        '
        'picService
        '
        Me.picService.Image = CType(resources.GetObject("picService.Image"), System.Drawing.Image)
        Me.picService.Location = New System.Drawing.Point(580, 3)
        Me.picService.Name = "picService"
        Me.picService.Size = New System.Drawing.Size(16, 16)
        Me.picService.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picService.TabIndex = 24
        Me.picService.TabStop = False
        Me.picService.Visible = False
        '
        'cmdToggleAll
        '
        Me.cmdToggleAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdToggleAll.Location = New System.Drawing.Point(530, 17)
        Me.cmdToggleAll.Name = "cmdToggleAll"
        Me.cmdToggleAll.Size = New System.Drawing.Size(66, 24)
        Me.cmdToggleAll.TabIndex = 9
        Me.cmdToggleAll.Values.Text = "toggle all"
        '
        'chkEnabled
        '
        Me.chkEnabled.Location = New System.Drawing.Point(108, 45)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(67, 20)
        Me.chkEnabled.TabIndex = 1
        Me.chkEnabled.Values.Text = "Enabled"
        '
        'frmCredentialsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(608, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkEnabled)
        Me.Controls.Add(Me.cmdToggleAll)
        Me.Controls.Add(Me.picService)
        Me.Controls.Add(Me.KryptonLabel6)
        Me.Controls.Add(Me.listDaemons)
        Me.Controls.Add(Me.KryptonLabel5)
        Me.Controls.Add(Me.cmbDriveLetter)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.KryptonLabel4)
        Me.Controls.Add(Me.chkRemoteControl)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.KryptonLabel3)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.KryptonLabel2)
        Me.Controls.Add(Me.txtUNCpath)
        Me.Controls.Add(Me.KryptonLabel1)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCredentialsEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Network Credential"
        CType(Me.cmbDriveLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblHeader As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUNCpath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkRemoteControl As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbDriveLetter As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents listDaemons As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picService As System.Windows.Forms.PictureBox
    Friend WithEvents cmdToggleAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkEnabled As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
