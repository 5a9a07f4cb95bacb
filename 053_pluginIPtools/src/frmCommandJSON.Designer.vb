<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandJSON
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
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optNew = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optLegacy = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picJSONfile = New System.Windows.Forms.PictureBox()
        Me.txtJSONfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSelectedValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseJSONfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.tvwXpath = New ComponentFactory.Krypton.Toolkit.KryptonTreeView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdParseJson = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblParserInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picTableName = New System.Windows.Forms.PictureBox()
        Me.txtTableName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRecordSet = New System.Windows.Forms.PictureBox()
        Me.txtRecordSet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRootPath = New System.Windows.Forms.PictureBox()
        Me.lblQueryInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRootPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelNew = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbFloatParseHandling = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picJSONfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelNew.SuspendLayout()
        CType(Me.cmbFloatParseHandling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.txtSelectedValue)
        Me.KryptonPanel.Controls.Add(Me.optNew)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.optLegacy)
        Me.KryptonPanel.Controls.Add(Me.picJSONfile)
        Me.KryptonPanel.Controls.Add(Me.txtJSONfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseJSONfile)
        Me.KryptonPanel.Controls.Add(Me.tvwXpath)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdParseJson)
        Me.KryptonPanel.Controls.Add(Me.lblParserInfo)
        Me.KryptonPanel.Controls.Add(Me.picTableName)
        Me.KryptonPanel.Controls.Add(Me.txtTableName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picRecordSet)
        Me.KryptonPanel.Controls.Add(Me.txtRecordSet)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.picRootPath)
        Me.KryptonPanel.Controls.Add(Me.lblQueryInfo)
        Me.KryptonPanel.Controls.Add(Me.txtRootPath)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.panelNew)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.KryptonPanel.Size = New System.Drawing.Size(562, 442)
        Me.KryptonPanel.TabIndex = 1
        '
        'optNew
        '
        Me.optNew.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.optNew.Location = New System.Drawing.Point(109, 11)
        Me.optNew.Name = "optNew"
        Me.optNew.Size = New System.Drawing.Size(170, 29)
        Me.optNew.TabIndex = 0
        Me.optNew.Values.Text = "JSONPath Driver"
        '
        'optLegacy
        '
        Me.optLegacy.Checked = True
        Me.optLegacy.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.optLegacy.Location = New System.Drawing.Point(285, 11)
        Me.optLegacy.Name = "optLegacy"
        Me.optLegacy.Size = New System.Drawing.Size(143, 29)
        Me.optLegacy.TabIndex = 1
        Me.optLegacy.Values.Text = "Legacy Driver"
        '
        'picJSONfile
        '
        Me.picJSONfile.BackColor = System.Drawing.Color.Transparent
        Me.picJSONfile.Image = My.Resources.Resources.pin_blue
        Me.picJSONfile.Location = New System.Drawing.Point(10, 61)
        Me.picJSONfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picJSONfile.Name = "picJSONfile"
        Me.picJSONfile.Size = New System.Drawing.Size(16, 16)
        Me.picJSONfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJSONfile.TabIndex = 123
        Me.picJSONfile.TabStop = False
        '
        'txtJSONfile
        '
        Me.txtJSONfile.Location = New System.Drawing.Point(32, 59)
        Me.txtJSONfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtJSONfile.Name = "txtJSONfile"
        Me.txtJSONfile.Size = New System.Drawing.Size(456, 23)
        Me.txtJSONfile.TabIndex = 2
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(366, 296)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(126, 20)
        Me.KryptonLabel7.TabIndex = 201
        Me.KryptonLabel7.Values.Text = "Selected node value :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 37)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(66, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "JSON file :"
        '
        'txtSelectedValue
        '
        Me.txtSelectedValue.Location = New System.Drawing.Point(370, 318)
        Me.txtSelectedValue.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSelectedValue.Name = "txtSelectedValue"
        Me.txtSelectedValue.ReadOnly = True
        Me.txtSelectedValue.Size = New System.Drawing.Size(180, 23)
        Me.txtSelectedValue.TabIndex = 8
        '
        'cmdBrowseJSONfile
        '
        Me.cmdBrowseJSONfile.AutoSize = True
        Me.cmdBrowseJSONfile.Location = New System.Drawing.Point(494, 55)
        Me.cmdBrowseJSONfile.Name = "cmdBrowseJSONfile"
        Me.cmdBrowseJSONfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseJSONfile.TabIndex = 3
        Me.cmdBrowseJSONfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseJSONfile.Values.Text = ""
        '
        'tvwXpath
        '
        Me.tvwXpath.Location = New System.Drawing.Point(32, 109)
        Me.tvwXpath.Name = "tvwXpath"
        Me.tvwXpath.Size = New System.Drawing.Size(518, 181)
        Me.tvwXpath.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.json2recordset_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 398)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdParseJson
        '
        Me.cmdParseJson.AutoSize = True
        Me.cmdParseJson.Location = New System.Drawing.Point(525, 55)
        Me.cmdParseJson.Name = "cmdParseJson"
        Me.cmdParseJson.Size = New System.Drawing.Size(25, 24)
        Me.cmdParseJson.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdParseJson, "Parse file (max 100 records are loaded)")
        Me.cmdParseJson.Values.Image = My.Resources.Resources.refresh
        Me.cmdParseJson.Values.Text = ""
        '
        'lblParserInfo
        '
        Me.lblParserInfo.Location = New System.Drawing.Point(28, 87)
        Me.lblParserInfo.Name = "lblParserInfo"
        Me.lblParserInfo.Size = New System.Drawing.Size(257, 20)
        Me.lblParserInfo.TabIndex = 193
        Me.lblParserInfo.Values.Text = "JSON Parser, select the node to import from :"
        '
        'picTableName
        '
        Me.picTableName.BackColor = System.Drawing.Color.Transparent
        Me.picTableName.Image = My.Resources.Resources.pin_blue
        Me.picTableName.Location = New System.Drawing.Point(296, 368)
        Me.picTableName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTableName.Name = "picTableName"
        Me.picTableName.Size = New System.Drawing.Size(16, 16)
        Me.picTableName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTableName.TabIndex = 191
        Me.picTableName.TabStop = False
        '
        'txtTableName
        '
        Me.txtTableName.Location = New System.Drawing.Point(318, 366)
        Me.txtTableName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(232, 23)
        Me.txtTableName.TabIndex = 10
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(314, 344)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(136, 20)
        Me.KryptonLabel3.TabIndex = 192
        Me.KryptonLabel3.Values.Text = "Table name (optional) :"
        '
        'picRecordSet
        '
        Me.picRecordSet.BackColor = System.Drawing.Color.Transparent
        Me.picRecordSet.Image = My.Resources.Resources.pin_blue
        Me.picRecordSet.Location = New System.Drawing.Point(10, 368)
        Me.picRecordSet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecordSet.Name = "picRecordSet"
        Me.picRecordSet.Size = New System.Drawing.Size(16, 16)
        Me.picRecordSet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecordSet.TabIndex = 189
        Me.picRecordSet.TabStop = False
        '
        'txtRecordSet
        '
        Me.txtRecordSet.Location = New System.Drawing.Point(32, 366)
        Me.txtRecordSet.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRecordSet.Name = "txtRecordSet"
        Me.txtRecordSet.Size = New System.Drawing.Size(232, 23)
        Me.txtRecordSet.TabIndex = 9
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 344)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(139, 20)
        Me.KryptonLabel4.TabIndex = 190
        Me.KryptonLabel4.Values.Text = "Save data to recordset :"
        '
        'picRootPath
        '
        Me.picRootPath.BackColor = System.Drawing.Color.Transparent
        Me.picRootPath.Image = My.Resources.Resources.pin_blue
        Me.picRootPath.Location = New System.Drawing.Point(10, 320)
        Me.picRootPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRootPath.Name = "picRootPath"
        Me.picRootPath.Size = New System.Drawing.Size(16, 16)
        Me.picRootPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRootPath.TabIndex = 127
        Me.picRootPath.TabStop = False
        '
        'lblQueryInfo
        '
        Me.lblQueryInfo.Location = New System.Drawing.Point(28, 296)
        Me.lblQueryInfo.Name = "lblQueryInfo"
        Me.lblQueryInfo.Size = New System.Drawing.Size(108, 20)
        Me.lblQueryInfo.TabIndex = 128
        Me.lblQueryInfo.Values.Text = "Import root path :"
        '
        'txtRootPath
        '
        Me.txtRootPath.Location = New System.Drawing.Point(32, 318)
        Me.txtRootPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRootPath.Name = "txtRootPath"
        Me.txtRootPath.Size = New System.Drawing.Size(332, 23)
        Me.txtRootPath.TabIndex = 7
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.json2recordset_32
        Me.picIcon.Location = New System.Drawing.Point(12, 398)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 111
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 405)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(384, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(439, 405)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'panelNew
        '
        Me.panelNew.Controls.Add(Me.cmbFloatParseHandling)
        Me.panelNew.Controls.Add(Me.KryptonLabel6)
        Me.panelNew.Location = New System.Drawing.Point(304, 79)
        Me.panelNew.Name = "panelNew"
        Me.panelNew.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.panelNew.Size = New System.Drawing.Size(255, 37)
        Me.panelNew.TabIndex = 207
        '
        'cmbFloatParseHandling
        '
        Me.cmbFloatParseHandling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFloatParseHandling.DropDownWidth = 107
        Me.cmbFloatParseHandling.Items.AddRange(New Object() {"Decimal", "Double"})
        Me.cmbFloatParseHandling.Location = New System.Drawing.Point(139, 8)
        Me.cmbFloatParseHandling.Name = "cmbFloatParseHandling"
        Me.cmbFloatParseHandling.Size = New System.Drawing.Size(107, 21)
        Me.cmbFloatParseHandling.TabIndex = 5
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(11, 8)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(122, 20)
        Me.KryptonLabel6.TabIndex = 204
        Me.KryptonLabel6.Values.Text = "FloatParseHandling :"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandJSON
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(562, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandJSON"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JSON Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picJSONfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTableName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRootPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelNew.ResumeLayout(False)
        Me.panelNew.PerformLayout()
        CType(Me.cmbFloatParseHandling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents picJSONfile As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdBrowseJSONfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtJSONfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents lblQueryInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTableName As PictureBox
    Friend WithEvents txtTableName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRecordSet As PictureBox
    Friend WithEvents txtRecordSet As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdParseJson As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblParserInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents tvwXpath As ComponentFactory.Krypton.Toolkit.KryptonTreeView
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSelectedValue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmbFloatParseHandling As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optNew As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optLegacy As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelNew As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
