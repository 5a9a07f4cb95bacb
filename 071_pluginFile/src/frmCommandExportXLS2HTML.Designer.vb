<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandExportXLS2HTML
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
        Me.txtSkipColumns = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.txtSkipRows = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSkipColumns = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkSkipColumns = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picExcelFile = New System.Windows.Forms.PictureBox()
        Me.picSkipRows = New System.Windows.Forms.PictureBox()
        Me.txtExcelfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkSkipRows = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseExcel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSheetName = New System.Windows.Forms.PictureBox()
        Me.txtSheetName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picHTMLoutput = New System.Windows.Forms.PictureBox()
        Me.txtHTMLoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseCSV = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkSkipFirst = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAlwaysOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSkipColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSkipRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSheetName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHTMLoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.txtSkipColumns)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.txtSkipRows)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picSkipColumns)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.chkSkipColumns)
        Me.KryptonPanel.Controls.Add(Me.picExcelFile)
        Me.KryptonPanel.Controls.Add(Me.picSkipRows)
        Me.KryptonPanel.Controls.Add(Me.txtExcelfile)
        Me.KryptonPanel.Controls.Add(Me.chkSkipRows)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseExcel)
        Me.KryptonPanel.Controls.Add(Me.picSheetName)
        Me.KryptonPanel.Controls.Add(Me.txtSheetName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picHTMLoutput)
        Me.KryptonPanel.Controls.Add(Me.txtHTMLoutput)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.chkAutoCreate)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseCSV)
        Me.KryptonPanel.Controls.Add(Me.chkSkipFirst)
        Me.KryptonPanel.Controls.Add(Me.chkAlwaysOverwrite)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 347)
        Me.KryptonPanel.TabIndex = 1
        '
        'txtSkipColumns
        '
        Me.txtSkipColumns.Enabled = False
        Me.txtSkipColumns.Location = New System.Drawing.Point(152, 257)
        Me.txtSkipColumns.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSkipColumns.Name = "txtSkipColumns"
        Me.txtSkipColumns.Size = New System.Drawing.Size(217, 20)
        Me.txtSkipColumns.TabIndex = 18
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel7.Location = New System.Drawing.Point(189, 276)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(134, 22)
        Me.KryptonLabel7.TabIndex = 136
        Me.KryptonLabel7.Values.Text = "(comma-separated list)"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.ExportXLS2HTML_32
        Me.picIcon.Location = New System.Drawing.Point(12, 303)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'txtSkipRows
        '
        Me.txtSkipRows.Enabled = False
        Me.txtSkipRows.Location = New System.Drawing.Point(152, 206)
        Me.txtSkipRows.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSkipRows.Name = "txtSkipRows"
        Me.txtSkipRows.Size = New System.Drawing.Size(217, 20)
        Me.txtSkipRows.TabIndex = 16
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 310)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(237, 25)
        Me.cmdOk.TabIndex = 19
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(189, 225)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(134, 22)
        Me.KryptonLabel4.TabIndex = 135
        Me.KryptonLabel4.Values.Text = "(comma-separated list)"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(293, 310)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(107, 25)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picSkipColumns
        '
        Me.picSkipColumns.BackColor = System.Drawing.Color.Transparent
        Me.picSkipColumns.Enabled = False
        Me.picSkipColumns.Image = My.Resources.Resources.pin_blue
        Me.picSkipColumns.Location = New System.Drawing.Point(130, 259)
        Me.picSkipColumns.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSkipColumns.Name = "picSkipColumns"
        Me.picSkipColumns.Size = New System.Drawing.Size(16, 16)
        Me.picSkipColumns.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSkipColumns.TabIndex = 134
        Me.picSkipColumns.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.ExportXLS2HTML_16
        Me.PictureBox1.Location = New System.Drawing.Point(50, 303)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chkSkipColumns
        '
        Me.chkSkipColumns.Location = New System.Drawing.Point(29, 257)
        Me.chkSkipColumns.Name = "chkSkipColumns"
        Me.chkSkipColumns.Size = New System.Drawing.Size(104, 20)
        Me.chkSkipColumns.TabIndex = 17
        Me.chkSkipColumns.Values.Text = "Skip Columns :"
        '
        'picExcelFile
        '
        Me.picExcelFile.BackColor = System.Drawing.Color.Transparent
        Me.picExcelFile.Image = My.Resources.Resources.pin_blue
        Me.picExcelFile.Location = New System.Drawing.Point(7, 35)
        Me.picExcelFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExcelFile.Name = "picExcelFile"
        Me.picExcelFile.Size = New System.Drawing.Size(16, 16)
        Me.picExcelFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcelFile.TabIndex = 101
        Me.picExcelFile.TabStop = False
        '
        'picSkipRows
        '
        Me.picSkipRows.BackColor = System.Drawing.Color.Transparent
        Me.picSkipRows.Enabled = False
        Me.picSkipRows.Image = My.Resources.Resources.pin_blue
        Me.picSkipRows.Location = New System.Drawing.Point(130, 208)
        Me.picSkipRows.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSkipRows.Name = "picSkipRows"
        Me.picSkipRows.Size = New System.Drawing.Size(16, 16)
        Me.picSkipRows.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSkipRows.TabIndex = 131
        Me.picSkipRows.TabStop = False
        '
        'txtExcelfile
        '
        Me.txtExcelfile.Location = New System.Drawing.Point(29, 33)
        Me.txtExcelfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtExcelfile.Name = "txtExcelfile"
        Me.txtExcelfile.Size = New System.Drawing.Size(340, 20)
        Me.txtExcelfile.TabIndex = 2
        '
        'chkSkipRows
        '
        Me.chkSkipRows.Location = New System.Drawing.Point(29, 206)
        Me.chkSkipRows.Name = "chkSkipRows"
        Me.chkSkipRows.Size = New System.Drawing.Size(85, 20)
        Me.chkSkipRows.TabIndex = 15
        Me.chkSkipRows.Values.Text = "Skip Rows :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 11)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(63, 20)
        Me.KryptonLabel1.TabIndex = 103
        Me.KryptonLabel1.Values.Text = "Excel file :"
        '
        'cmdBrowseExcel
        '
        Me.cmdBrowseExcel.AutoSize = True
        Me.cmdBrowseExcel.Location = New System.Drawing.Point(375, 29)
        Me.cmdBrowseExcel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseExcel.Name = "cmdBrowseExcel"
        Me.cmdBrowseExcel.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseExcel.TabIndex = 3
        Me.cmdBrowseExcel.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseExcel.Values.Text = ""
        '
        'picSheetName
        '
        Me.picSheetName.BackColor = System.Drawing.Color.Transparent
        Me.picSheetName.Image = My.Resources.Resources.pin_blue
        Me.picSheetName.Location = New System.Drawing.Point(167, 68)
        Me.picSheetName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSheetName.Name = "picSheetName"
        Me.picSheetName.Size = New System.Drawing.Size(16, 16)
        Me.picSheetName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSheetName.TabIndex = 105
        Me.picSheetName.TabStop = False
        '
        'txtSheetName
        '
        Me.txtSheetName.Location = New System.Drawing.Point(189, 66)
        Me.txtSheetName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSheetName.Name = "txtSheetName"
        Me.txtSheetName.Size = New System.Drawing.Size(180, 20)
        Me.txtSheetName.TabIndex = 4
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(82, 66)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(83, 20)
        Me.KryptonLabel2.TabIndex = 107
        Me.KryptonLabel2.Values.Text = "Sheet Name :"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel6.Location = New System.Drawing.Point(191, 84)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(175, 22)
        Me.KryptonLabel6.TabIndex = 126
        Me.KryptonLabel6.Values.Text = "(leave empty for default sheet)"
        '
        'picHTMLoutput
        '
        Me.picHTMLoutput.BackColor = System.Drawing.Color.Transparent
        Me.picHTMLoutput.Image = My.Resources.Resources.pin_blue
        Me.picHTMLoutput.Location = New System.Drawing.Point(7, 117)
        Me.picHTMLoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHTMLoutput.Name = "picHTMLoutput"
        Me.picHTMLoutput.Size = New System.Drawing.Size(16, 16)
        Me.picHTMLoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHTMLoutput.TabIndex = 108
        Me.picHTMLoutput.TabStop = False
        '
        'txtHTMLoutput
        '
        Me.txtHTMLoutput.Location = New System.Drawing.Point(29, 115)
        Me.txtHTMLoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtHTMLoutput.Name = "txtHTMLoutput"
        Me.txtHTMLoutput.Size = New System.Drawing.Size(340, 20)
        Me.txtHTMLoutput.TabIndex = 5
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(25, 93)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel3.TabIndex = 110
        Me.KryptonLabel3.Values.Text = "HTML output file :"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(152, 141)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(151, 20)
        Me.chkAutoCreate.TabIndex = 8
        Me.chkAutoCreate.Values.Text = "Auto Create Directories"
        '
        'cmdBrowseCSV
        '
        Me.cmdBrowseCSV.AutoSize = True
        Me.cmdBrowseCSV.Location = New System.Drawing.Point(375, 111)
        Me.cmdBrowseCSV.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseCSV.Name = "cmdBrowseCSV"
        Me.cmdBrowseCSV.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseCSV.TabIndex = 6
        Me.cmdBrowseCSV.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseCSV.Values.Text = ""
        '
        'chkSkipFirst
        '
        Me.chkSkipFirst.Location = New System.Drawing.Point(29, 167)
        Me.chkSkipFirst.Name = "chkSkipFirst"
        Me.chkSkipFirst.Size = New System.Drawing.Size(114, 20)
        Me.chkSkipFirst.TabIndex = 9
        Me.chkSkipFirst.Values.Text = "Skip First Record"
        '
        'chkAlwaysOverwrite
        '
        Me.chkAlwaysOverwrite.Location = New System.Drawing.Point(29, 141)
        Me.chkAlwaysOverwrite.Name = "chkAlwaysOverwrite"
        Me.chkAlwaysOverwrite.Size = New System.Drawing.Size(117, 20)
        Me.chkAlwaysOverwrite.TabIndex = 7
        Me.chkAlwaysOverwrite.Values.Text = "Always Overwrite"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandExportXLS2HTML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandExportXLS2HTML"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportXLS2HTML Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSkipColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSkipRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSheetName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHTMLoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents txtSkipColumns As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtSkipRows As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSkipColumns As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkSkipColumns As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents picExcelFile As System.Windows.Forms.PictureBox
    Friend WithEvents picSkipRows As System.Windows.Forms.PictureBox
    Friend WithEvents txtExcelfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkSkipRows As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseExcel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSheetName As Windows.Forms.PictureBox
    Friend WithEvents txtSheetName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHTMLoutput As Windows.Forms.PictureBox
    Friend WithEvents txtHTMLoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseCSV As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkSkipFirst As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAlwaysOverwrite As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ErrorProvider1 As Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
End Class
