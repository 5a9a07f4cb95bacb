<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChat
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChat))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.myHTML = New TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel()
        Me.gridStatus = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colUsername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KryptonHeader1 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.panelMessage = New System.Windows.Forms.Panel()
        Me.cmdSend = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtMessage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.tmrChat = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRefreshUsers = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.tmrUserRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gridStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.SplitContainer1)
        Me.KryptonPanel.Controls.Add(Me.panelMessage)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMainClient
        Me.KryptonPanel.Size = New System.Drawing.Size(1065, 556)
        Me.KryptonPanel.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.myHTML)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gridStatus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.KryptonHeader1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1065, 507)
        Me.SplitContainer1.SplitterDistance = 588
        Me.SplitContainer1.TabIndex = 1
        '
        'myHTML
        '
        Me.myHTML.AutoScroll = True
        Me.myHTML.BackColor = System.Drawing.SystemColors.Window
        Me.myHTML.BaseStylesheet = Nothing
        Me.myHTML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.myHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.myHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myHTML.Location = New System.Drawing.Point(0, 0)
        Me.myHTML.Name = "myHTML"
        Me.myHTML.Size = New System.Drawing.Size(588, 507)
        Me.myHTML.TabIndex = 2
        Me.myHTML.Text = Nothing
        '
        'gridStatus
        '
        Me.gridStatus.AllowUserToAddRows = False
        Me.gridStatus.AllowUserToDeleteRows = False
        Me.gridStatus.AllowUserToResizeColumns = False
        Me.gridStatus.AllowUserToResizeRows = False
        Me.gridStatus.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUsername, Me.colDescription})
        Me.gridStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridStatus.Location = New System.Drawing.Point(0, 22)
        Me.gridStatus.Name = "gridStatus"
        Me.gridStatus.ReadOnly = True
        Me.gridStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridStatus.Size = New System.Drawing.Size(473, 485)
        Me.gridStatus.TabIndex = 17
        '
        'colUsername
        '
        Me.colUsername.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colUsername.HeaderText = "Username"
        Me.colUsername.Name = "colUsername"
        Me.colUsername.ReadOnly = True
        Me.colUsername.Width = 89
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        '
        'KryptonHeader1
        '
        Me.KryptonHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader1.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeader1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader1.Name = "KryptonHeader1"
        Me.KryptonHeader1.Size = New System.Drawing.Size(473, 22)
        Me.KryptonHeader1.TabIndex = 18
        Me.KryptonHeader1.Values.Description = ""
        Me.KryptonHeader1.Values.Heading = "Online Users"
        Me.KryptonHeader1.Values.Image = CType(resources.GetObject("KryptonHeader1.Values.Image"), System.Drawing.Image)
        '
        'panelMessage
        '
        Me.panelMessage.Controls.Add(Me.cmdSend)
        Me.panelMessage.Controls.Add(Me.txtMessage)
        Me.panelMessage.Controls.Add(Me.KryptonLabel1)
        Me.panelMessage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelMessage.Enabled = False
        Me.panelMessage.Location = New System.Drawing.Point(0, 507)
        Me.panelMessage.Name = "panelMessage"
        Me.panelMessage.Size = New System.Drawing.Size(1065, 49)
        Me.panelMessage.TabIndex = 2
        '
        'cmdSend
        '
        Me.cmdSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSend.Location = New System.Drawing.Point(924, 14)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(99, 25)
        Me.cmdSend.TabIndex = 2
        Me.cmdSend.Values.Text = "Send"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(111, 16)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(807, 23)
        Me.txtMessage.StateCommon.Content.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(12, 15)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(93, 23)
        Me.KryptonLabel1.StateCommon.ShortText.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Message :"
        '
        'tmrChat
        '
        Me.tmrChat.Interval = 500
        '
        'cmdRefreshUsers
        '
        Me.cmdRefreshUsers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefreshUsers.Location = New System.Drawing.Point(1029, 521)
        Me.cmdRefreshUsers.Name = "cmdRefreshUsers"
        Me.cmdRefreshUsers.Size = New System.Drawing.Size(24, 25)
        Me.cmdRefreshUsers.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdRefreshUsers, "Refresh Userlist")
        Me.cmdRefreshUsers.Values.Image = CType(resources.GetObject("cmdRefreshUsers.Values.Image"), System.Drawing.Image)
        Me.cmdRefreshUsers.Values.Text = ""
        '
        'tmrUserRefresh
        '
        Me.tmrUserRefresh.Enabled = True
        Me.tmrUserRefresh.Interval = 30000
        '
        'frmChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 556)
        Me.Controls.Add(Me.cmdRefreshUsers)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Chat"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gridStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMessage.ResumeLayout(False)
        Me.panelMessage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gridStatus As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents panelMessage As System.Windows.Forms.Panel
    Friend WithEvents cmdSend As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtMessage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents tmrChat As System.Windows.Forms.Timer
    Friend WithEvents colUsername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents myHTML As TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmrUserRefresh As System.Windows.Forms.Timer
    Friend WithEvents cmdRefreshUsers As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonHeader1 As ComponentFactory.Krypton.Toolkit.KryptonHeader
End Class
