<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandrsGetTables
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandrsGetTables))
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.txtOutputHandle = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdRefreshTables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblTableName = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTableName = New System.Windows.Forms.PictureBox()
        Me.cmbTableName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOutputHandle = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHandle = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTableName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.txtOutputHandle)
        Me.KryptonPanel1.Controls.Add(Me.cmdRefreshTables)
        Me.KryptonPanel1.Controls.Add(Me.lblTableName)
        Me.KryptonPanel1.Controls.Add(Me.picTableName)
        Me.KryptonPanel1.Controls.Add(Me.cmbTableName)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel1.Controls.Add(Me.picOutputHandle)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel1.Controls.Add(Me.picHandle)
        Me.KryptonPanel1.Controls.Add(Me.picIcon)
        Me.KryptonPanel1.Controls.Add(Me.cmbHandle)
        Me.KryptonPanel1.Controls.Add(Me.cmdOk)
        Me.KryptonPanel1.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel1.Size = New System.Drawing.Size(379, 144)
        Me.KryptonPanel1.TabIndex = 0
        '
        'txtOutputHandle
        '
        Me.txtOutputHandle.Location = New System.Drawing.Point(129, 70)
        Me.txtOutputHandle.Name = "txtOutputHandle"
        Me.txtOutputHandle.Size = New System.Drawing.Size(240, 20)
        Me.txtOutputHandle.TabIndex = 3
        '
        'cmdRefreshTables
        '
        Me.cmdRefreshTables.Enabled = False
        Me.cmdRefreshTables.Location = New System.Drawing.Point(345, 39)
        Me.cmdRefreshTables.Name = "cmdRefreshTables"
        Me.cmdRefreshTables.Size = New System.Drawing.Size(24, 24)
        Me.cmdRefreshTables.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdRefreshTables, "Refresh Table List")
        Me.cmdRefreshTables.Values.Image = CType(resources.GetObject("cmdRefreshTables.Values.Image"), System.Drawing.Image)
        Me.cmdRefreshTables.Values.Text = ""
        '
        'lblTableName
        '
        Me.lblTableName.Enabled = False
        Me.lblTableName.Location = New System.Drawing.Point(24, 43)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Size = New System.Drawing.Size(80, 20)
        Me.lblTableName.TabIndex = 167
        Me.lblTableName.Values.Text = "Table name :"
        '
        'picTableName
        '
        Me.picTableName.BackColor = System.Drawing.Color.Transparent
        Me.picTableName.Enabled = False
        Me.picTableName.Image = My.Resources.Resources.pin_blue
        Me.picTableName.Location = New System.Drawing.Point(107, 45)
        Me.picTableName.Name = "picTableName"
        Me.picTableName.Size = New System.Drawing.Size(16, 16)
        Me.picTableName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTableName.TabIndex = 166
        Me.picTableName.TabStop = False
        '
        'cmbTableName
        '
        Me.cmbTableName.DropDownWidth = 207
        Me.cmbTableName.Enabled = False
        Me.cmbTableName.Location = New System.Drawing.Point(129, 42)
        Me.cmbTableName.Name = "cmbTableName"
        Me.cmbTableName.Size = New System.Drawing.Size(210, 21)
        Me.cmbTableName.Sorted = True
        Me.cmbTableName.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(6, 70)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel1.TabIndex = 164
        Me.KryptonLabel1.Values.Text = "Output Handle :"
        '
        'picOutputHandle
        '
        Me.picOutputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picOutputHandle.Image = My.Resources.Resources.pin_blue
        Me.picOutputHandle.Location = New System.Drawing.Point(107, 72)
        Me.picOutputHandle.Name = "picOutputHandle"
        Me.picOutputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picOutputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputHandle.TabIndex = 163
        Me.picOutputHandle.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(49, 13)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel2.TabIndex = 161
        Me.KryptonLabel2.Values.Text = "Handle :"
        '
        'picHandle
        '
        Me.picHandle.BackColor = System.Drawing.Color.Transparent
        Me.picHandle.Image = My.Resources.Resources.pin_blue
        Me.picHandle.Location = New System.Drawing.Point(107, 15)
        Me.picHandle.Name = "picHandle"
        Me.picHandle.Size = New System.Drawing.Size(16, 16)
        Me.picHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHandle.TabIndex = 160
        Me.picHandle.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(14, 100)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 156
        Me.picIcon.TabStop = False
        '
        'cmbHandle
        '
        Me.cmbHandle.DropDownWidth = 207
        Me.cmbHandle.Location = New System.Drawing.Point(129, 12)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(240, 21)
        Me.cmbHandle.Sorted = True
        Me.cmbHandle.TabIndex = 0
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(52, 107)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(200, 25)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(258, 107)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandrsGetTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 144)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandrsGetTables"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "rsGetTables Properties"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTableName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picOutputHandle As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblTableName As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picTableName As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTableName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdRefreshTables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtOutputHandle As ComponentFactory.Krypton.Toolkit.KryptonTextBox
End Class
