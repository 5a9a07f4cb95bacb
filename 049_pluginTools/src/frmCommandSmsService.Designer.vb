<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSmsService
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelSendSMS = New System.Windows.Forms.Panel()
        Me.cmbRequestReply = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picMessage = New System.Windows.Forms.PictureBox()
        Me.txtMessage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRequestReply = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picReplyMail = New System.Windows.Forms.PictureBox()
        Me.txtReplyMail = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picMobileNr = New System.Windows.Forms.PictureBox()
        Me.txtMobileNr = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFromField = New System.Windows.Forms.PictureBox()
        Me.txtFromField = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picReferral = New System.Windows.Forms.PictureBox()
        Me.txtReferral = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCustomerID = New System.Windows.Forms.PictureBox()
        Me.txtCustomerID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdReloadVariables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbVarName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.panelGetSmsStatus = New System.Windows.Forms.Panel()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picSMSid = New System.Windows.Forms.PictureBox()
        Me.txtSMSid = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdRefreshID = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbVarNumID = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFunction = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.panelSendSMS.SuspendLayout()
        CType(Me.cmbRequestReply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRequestReply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReplyMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMobileNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFromField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReferral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCustomerID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelGetSmsStatus.SuspendLayout()
        CType(Me.picSMSid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVarNumID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.panelSendSMS)
        Me.KryptonPanel.Controls.Add(Me.panelGetSmsStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.cmbFunction)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(683, 381)
        Me.KryptonPanel.TabIndex = 1
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.AlternateLabel
        Me.KryptonLabel11.Location = New System.Drawing.Point(154, 314)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(374, 26)
        Me.KryptonLabel11.TabIndex = 188
        Me.KryptonLabel11.Values.Text = "This plugin uses 'http://sms.datatal.se' to send SMS messages."
        '
        'panelSendSMS
        '
        Me.panelSendSMS.BackColor = System.Drawing.Color.Transparent
        Me.panelSendSMS.Controls.Add(Me.cmbRequestReply)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel10)
        Me.panelSendSMS.Controls.Add(Me.picMessage)
        Me.panelSendSMS.Controls.Add(Me.txtMessage)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel9)
        Me.panelSendSMS.Controls.Add(Me.picRequestReply)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel8)
        Me.panelSendSMS.Controls.Add(Me.picReplyMail)
        Me.panelSendSMS.Controls.Add(Me.txtReplyMail)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel7)
        Me.panelSendSMS.Controls.Add(Me.picMobileNr)
        Me.panelSendSMS.Controls.Add(Me.txtMobileNr)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel6)
        Me.panelSendSMS.Controls.Add(Me.picFromField)
        Me.panelSendSMS.Controls.Add(Me.txtFromField)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel5)
        Me.panelSendSMS.Controls.Add(Me.picReferral)
        Me.panelSendSMS.Controls.Add(Me.txtReferral)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel4)
        Me.panelSendSMS.Controls.Add(Me.picPassword)
        Me.panelSendSMS.Controls.Add(Me.txtPassword)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel1)
        Me.panelSendSMS.Controls.Add(Me.picCustomerID)
        Me.panelSendSMS.Controls.Add(Me.txtCustomerID)
        Me.panelSendSMS.Controls.Add(Me.KryptonLabel3)
        Me.panelSendSMS.Controls.Add(Me.cmdReloadVariables)
        Me.panelSendSMS.Controls.Add(Me.cmbVarName)
        Me.panelSendSMS.Location = New System.Drawing.Point(3, 48)
        Me.panelSendSMS.Name = "panelSendSMS"
        Me.panelSendSMS.Size = New System.Drawing.Size(676, 272)
        Me.panelSendSMS.TabIndex = 183
        Me.panelSendSMS.Visible = False
        '
        'cmbRequestReply
        '
        Me.cmbRequestReply.DropDownWidth = 299
        Me.cmbRequestReply.Items.AddRange(New Object() {"0", "1"})
        Me.cmbRequestReply.Location = New System.Drawing.Point(364, 129)
        Me.cmbRequestReply.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbRequestReply.Name = "cmbRequestReply"
        Me.cmbRequestReply.Size = New System.Drawing.Size(298, 21)
        Me.cmbRequestReply.TabIndex = 7
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(28, 158)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel10.TabIndex = 203
        Me.KryptonLabel10.Values.Text = "Message :"
        '
        'picMessage
        '
        Me.picMessage.BackColor = System.Drawing.Color.Transparent
        Me.picMessage.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picMessage.Location = New System.Drawing.Point(11, 182)
        Me.picMessage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMessage.Name = "picMessage"
        Me.picMessage.Size = New System.Drawing.Size(16, 16)
        Me.picMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMessage.TabIndex = 202
        Me.picMessage.TabStop = False
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(33, 180)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(298, 79)
        Me.txtMessage.TabIndex = 4
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(359, 107)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(94, 20)
        Me.KryptonLabel9.TabIndex = 200
        Me.KryptonLabel9.Values.Text = "Request Reply :"
        '
        'picRequestReply
        '
        Me.picRequestReply.BackColor = System.Drawing.Color.Transparent
        Me.picRequestReply.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picRequestReply.Location = New System.Drawing.Point(342, 131)
        Me.picRequestReply.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRequestReply.Name = "picRequestReply"
        Me.picRequestReply.Size = New System.Drawing.Size(16, 16)
        Me.picRequestReply.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRequestReply.TabIndex = 199
        Me.picRequestReply.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(359, 158)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel8.TabIndex = 197
        Me.KryptonLabel8.Values.Text = "Reply Mail :"
        '
        'picReplyMail
        '
        Me.picReplyMail.BackColor = System.Drawing.Color.Transparent
        Me.picReplyMail.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picReplyMail.Location = New System.Drawing.Point(342, 182)
        Me.picReplyMail.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReplyMail.Name = "picReplyMail"
        Me.picReplyMail.Size = New System.Drawing.Size(16, 16)
        Me.picReplyMail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReplyMail.TabIndex = 196
        Me.picReplyMail.TabStop = False
        '
        'txtReplyMail
        '
        Me.txtReplyMail.Location = New System.Drawing.Point(364, 180)
        Me.txtReplyMail.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReplyMail.Name = "txtReplyMail"
        Me.txtReplyMail.Size = New System.Drawing.Size(298, 23)
        Me.txtReplyMail.TabIndex = 8
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(359, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(74, 20)
        Me.KryptonLabel7.TabIndex = 194
        Me.KryptonLabel7.Values.Text = "Mobile Nr. :"
        '
        'picMobileNr
        '
        Me.picMobileNr.BackColor = System.Drawing.Color.Transparent
        Me.picMobileNr.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picMobileNr.Location = New System.Drawing.Point(342, 80)
        Me.picMobileNr.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMobileNr.Name = "picMobileNr"
        Me.picMobileNr.Size = New System.Drawing.Size(16, 16)
        Me.picMobileNr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMobileNr.TabIndex = 193
        Me.picMobileNr.TabStop = False
        '
        'txtMobileNr
        '
        Me.txtMobileNr.Location = New System.Drawing.Point(364, 78)
        Me.txtMobileNr.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtMobileNr.Name = "txtMobileNr"
        Me.txtMobileNr.Size = New System.Drawing.Size(298, 23)
        Me.txtMobileNr.TabIndex = 6
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(359, 5)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(74, 20)
        Me.KryptonLabel6.TabIndex = 191
        Me.KryptonLabel6.Values.Text = "From Field :"
        '
        'picFromField
        '
        Me.picFromField.BackColor = System.Drawing.Color.Transparent
        Me.picFromField.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picFromField.Location = New System.Drawing.Point(342, 29)
        Me.picFromField.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFromField.Name = "picFromField"
        Me.picFromField.Size = New System.Drawing.Size(16, 16)
        Me.picFromField.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFromField.TabIndex = 190
        Me.picFromField.TabStop = False
        '
        'txtFromField
        '
        Me.txtFromField.Location = New System.Drawing.Point(364, 27)
        Me.txtFromField.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFromField.Name = "txtFromField"
        Me.txtFromField.Size = New System.Drawing.Size(298, 23)
        Me.txtFromField.TabIndex = 5
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 107)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel5.TabIndex = 188
        Me.KryptonLabel5.Values.Text = "Referral :"
        '
        'picReferral
        '
        Me.picReferral.BackColor = System.Drawing.Color.Transparent
        Me.picReferral.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picReferral.Location = New System.Drawing.Point(11, 131)
        Me.picReferral.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReferral.Name = "picReferral"
        Me.picReferral.Size = New System.Drawing.Size(16, 16)
        Me.picReferral.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReferral.TabIndex = 187
        Me.picReferral.TabStop = False
        '
        'txtReferral
        '
        Me.txtReferral.Location = New System.Drawing.Point(33, 129)
        Me.txtReferral.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReferral.Name = "txtReferral"
        Me.txtReferral.Size = New System.Drawing.Size(298, 23)
        Me.txtReferral.TabIndex = 3
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 56)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 185
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(11, 80)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 184
        Me.picPassword.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(33, 78)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(298, 23)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 5)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel1.TabIndex = 120
        Me.KryptonLabel1.Values.Text = "Customer Id :"
        '
        'picCustomerID
        '
        Me.picCustomerID.BackColor = System.Drawing.Color.Transparent
        Me.picCustomerID.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picCustomerID.Location = New System.Drawing.Point(11, 29)
        Me.picCustomerID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCustomerID.Name = "picCustomerID"
        Me.picCustomerID.Size = New System.Drawing.Size(16, 16)
        Me.picCustomerID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCustomerID.TabIndex = 119
        Me.picCustomerID.TabStop = False
        '
        'txtCustomerID
        '
        Me.txtCustomerID.Location = New System.Drawing.Point(33, 27)
        Me.txtCustomerID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCustomerID.Name = "txtCustomerID"
        Me.txtCustomerID.Size = New System.Drawing.Size(298, 23)
        Me.txtCustomerID.TabIndex = 1
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(359, 216)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(175, 20)
        Me.KryptonLabel3.TabIndex = 124
        Me.KryptonLabel3.Values.Text = "Save Response ID to Variable :"
        '
        'cmdReloadVariables
        '
        Me.cmdReloadVariables.Location = New System.Drawing.Point(638, 236)
        Me.cmdReloadVariables.Name = "cmdReloadVariables"
        Me.cmdReloadVariables.Size = New System.Drawing.Size(24, 23)
        Me.cmdReloadVariables.TabIndex = 10
        Me.cmdReloadVariables.Values.Image = Global.pluginTools.My.Resources.Resources.refresh
        Me.cmdReloadVariables.Values.Text = ""
        '
        'cmbVarName
        '
        Me.cmbVarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarName.DropDownWidth = 299
        Me.cmbVarName.Location = New System.Drawing.Point(364, 238)
        Me.cmbVarName.Name = "cmbVarName"
        Me.cmbVarName.Size = New System.Drawing.Size(268, 21)
        Me.cmbVarName.TabIndex = 9
        '
        'panelGetSmsStatus
        '
        Me.panelGetSmsStatus.BackColor = System.Drawing.Color.Transparent
        Me.panelGetSmsStatus.Controls.Add(Me.KryptonLabel18)
        Me.panelGetSmsStatus.Controls.Add(Me.picSMSid)
        Me.panelGetSmsStatus.Controls.Add(Me.txtSMSid)
        Me.panelGetSmsStatus.Controls.Add(Me.KryptonLabel19)
        Me.panelGetSmsStatus.Controls.Add(Me.cmdRefreshID)
        Me.panelGetSmsStatus.Controls.Add(Me.cmbVarNumID)
        Me.panelGetSmsStatus.Location = New System.Drawing.Point(3, 48)
        Me.panelGetSmsStatus.Name = "panelGetSmsStatus"
        Me.panelGetSmsStatus.Size = New System.Drawing.Size(676, 272)
        Me.panelGetSmsStatus.TabIndex = 187
        Me.panelGetSmsStatus.Visible = False
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.Location = New System.Drawing.Point(28, 5)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel18.TabIndex = 120
        Me.KryptonLabel18.Values.Text = "SMS Id :"
        '
        'picSMSid
        '
        Me.picSMSid.BackColor = System.Drawing.Color.Transparent
        Me.picSMSid.Image = Global.pluginTools.My.Resources.Resources.pin_blue
        Me.picSMSid.Location = New System.Drawing.Point(11, 29)
        Me.picSMSid.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSMSid.Name = "picSMSid"
        Me.picSMSid.Size = New System.Drawing.Size(16, 16)
        Me.picSMSid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSMSid.TabIndex = 119
        Me.picSMSid.TabStop = False
        '
        'txtSMSid
        '
        Me.txtSMSid.Location = New System.Drawing.Point(33, 27)
        Me.txtSMSid.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSMSid.Name = "txtSMSid"
        Me.txtSMSid.Size = New System.Drawing.Size(298, 23)
        Me.txtSMSid.TabIndex = 11
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(28, 56)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(160, 20)
        Me.KryptonLabel19.TabIndex = 124
        Me.KryptonLabel19.Values.Text = "Save Response to Variable :"
        '
        'cmdRefreshID
        '
        Me.cmdRefreshID.Location = New System.Drawing.Point(307, 76)
        Me.cmdRefreshID.Name = "cmdRefreshID"
        Me.cmdRefreshID.Size = New System.Drawing.Size(24, 23)
        Me.cmdRefreshID.TabIndex = 13
        Me.cmdRefreshID.Values.Image = Global.pluginTools.My.Resources.Resources.refresh
        Me.cmdRefreshID.Values.Text = ""
        '
        'cmbVarNumID
        '
        Me.cmbVarNumID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarNumID.DropDownWidth = 299
        Me.cmbVarNumID.Location = New System.Drawing.Point(33, 78)
        Me.cmbVarNumID.Name = "cmbVarNumID"
        Me.cmbVarNumID.Size = New System.Drawing.Size(268, 21)
        Me.cmbVarNumID.TabIndex = 12
        '
        'cmbFunction
        '
        Me.cmbFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunction.DropDownWidth = 299
        Me.cmbFunction.Items.AddRange(New Object() {"SendSMS", "GetSmsStatus"})
        Me.cmbFunction.Location = New System.Drawing.Point(91, 15)
        Me.cmbFunction.Margin = New System.Windows.Forms.Padding(10, 3, 15, 3)
        Me.cmbFunction.Name = "cmbFunction"
        Me.cmbFunction.Size = New System.Drawing.Size(243, 21)
        Me.cmbFunction.TabIndex = 0
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.AlternateLabel
        Me.KryptonLabel2.Location = New System.Drawing.Point(19, 12)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(70, 26)
        Me.KryptonLabel2.TabIndex = 185
        Me.KryptonLabel2.Values.Text = "Function :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(560, 344)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 344)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(505, 25)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginTools.My.Resources.Resources.sms1
        Me.picIcon.Location = New System.Drawing.Point(12, 337)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 115
        Me.picIcon.TabStop = False
        '
        'frmCommandSmsService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(683, 381)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommandSmsService"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SmsService Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.panelSendSMS.ResumeLayout(False)
        Me.panelSendSMS.PerformLayout()
        CType(Me.cmbRequestReply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRequestReply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReplyMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMobileNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFromField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReferral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCustomerID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelGetSmsStatus.ResumeLayout(False)
        Me.panelGetSmsStatus.PerformLayout()
        CType(Me.picSMSid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVarNumID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFunction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdReloadVariables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbVarName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCustomerID As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCustomerID As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents cmbFunction As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelSendSMS As Panel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMessage As PictureBox
    Friend WithEvents txtMessage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRequestReply As PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picReplyMail As PictureBox
    Friend WithEvents txtReplyMail As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMobileNr As PictureBox
    Friend WithEvents txtMobileNr As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFromField As PictureBox
    Friend WithEvents txtFromField As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picReferral As PictureBox
    Friend WithEvents txtReferral As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmbRequestReply As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents panelGetSmsStatus As Panel
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picSMSid As PictureBox
    Friend WithEvents txtSMSid As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdRefreshID As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbVarNumID As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
