<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandPaymentAnalyze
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageReadFile = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkDebug = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkIncludeRemittId = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSpreadsheetReport = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseSpreadsheetReport = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSpreadsheetReport = New System.Windows.Forms.PictureBox()
        Me.picCompany = New System.Windows.Forms.PictureBox()
        Me.txtCompany = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRecordSet = New System.Windows.Forms.PictureBox()
        Me.txtRecordSet = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFiletype = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtInputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdReadBrowseInputfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picInputfile = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pageReadFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageReadFile.SuspendLayout()
        CType(Me.picSpreadsheetReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFiletype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(493, 332)
        Me.KryptonPanel.TabIndex = 1
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Bar.ItemSizing = ComponentFactory.Krypton.Navigator.BarItemSizing.SameWidthAndHeight
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(12, 12)
        Me.navMain.Name = "navMain"
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageReadFile})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(469, 265)
        Me.navMain.TabIndex = 203
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pageReadFile
        '
        Me.pageReadFile.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageReadFile.Controls.Add(Me.chkAutoCreate)
        Me.pageReadFile.Controls.Add(Me.chkDebug)
        Me.pageReadFile.Controls.Add(Me.chkIncludeRemittId)
        Me.pageReadFile.Controls.Add(Me.KryptonLabel5)
        Me.pageReadFile.Controls.Add(Me.txtSpreadsheetReport)
        Me.pageReadFile.Controls.Add(Me.cmdBrowseSpreadsheetReport)
        Me.pageReadFile.Controls.Add(Me.picSpreadsheetReport)
        Me.pageReadFile.Controls.Add(Me.picCompany)
        Me.pageReadFile.Controls.Add(Me.txtCompany)
        Me.pageReadFile.Controls.Add(Me.KryptonLabel3)
        Me.pageReadFile.Controls.Add(Me.picRecordSet)
        Me.pageReadFile.Controls.Add(Me.txtRecordSet)
        Me.pageReadFile.Controls.Add(Me.KryptonLabel4)
        Me.pageReadFile.Controls.Add(Me.cmbFiletype)
        Me.pageReadFile.Controls.Add(Me.KryptonLabel2)
        Me.pageReadFile.Controls.Add(Me.KryptonLabel1)
        Me.pageReadFile.Controls.Add(Me.txtInputfile)
        Me.pageReadFile.Controls.Add(Me.cmdReadBrowseInputfile)
        Me.pageReadFile.Controls.Add(Me.picInputfile)
        Me.pageReadFile.Flags = 65534
        Me.pageReadFile.LastVisibleSet = True
        Me.pageReadFile.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageReadFile.Name = "pageReadFile"
        Me.pageReadFile.Size = New System.Drawing.Size(467, 238)
        Me.pageReadFile.Text = "Proces File"
        Me.pageReadFile.ToolTipTitle = "Page ToolTip"
        Me.pageReadFile.UniqueName = "3FF9E2CE1EFF49F337BA3484704F74B8"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Checked = True
        Me.chkAutoCreate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoCreate.Location = New System.Drawing.Point(312, 173)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(147, 20)
        Me.chkAutoCreate.TabIndex = 216
        Me.chkAutoCreate.Values.Text = "AutoCreate Directories"
        '
        'chkDebug
        '
        Me.chkDebug.Location = New System.Drawing.Point(312, 111)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(60, 20)
        Me.chkDebug.TabIndex = 215
        Me.chkDebug.Values.Text = "Debug"
        '
        'chkIncludeRemittId
        '
        Me.chkIncludeRemittId.Location = New System.Drawing.Point(312, 85)
        Me.chkIncludeRemittId.Name = "chkIncludeRemittId"
        Me.chkIncludeRemittId.Size = New System.Drawing.Size(113, 20)
        Me.chkIncludeRemittId.TabIndex = 4
        Me.chkIncludeRemittId.Values.Text = "Include RemittId"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(29, 181)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(121, 20)
        Me.KryptonLabel5.TabIndex = 214
        Me.KryptonLabel5.Values.Text = "Spreadsheet report :"
        '
        'txtSpreadsheetReport
        '
        Me.txtSpreadsheetReport.Location = New System.Drawing.Point(34, 203)
        Me.txtSpreadsheetReport.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSpreadsheetReport.Name = "txtSpreadsheetReport"
        Me.txtSpreadsheetReport.Size = New System.Drawing.Size(391, 23)
        Me.txtSpreadsheetReport.TabIndex = 6
        '
        'cmdBrowseSpreadsheetReport
        '
        Me.cmdBrowseSpreadsheetReport.AutoSize = True
        Me.cmdBrowseSpreadsheetReport.Location = New System.Drawing.Point(431, 199)
        Me.cmdBrowseSpreadsheetReport.Name = "cmdBrowseSpreadsheetReport"
        Me.cmdBrowseSpreadsheetReport.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSpreadsheetReport.TabIndex = 7
        Me.cmdBrowseSpreadsheetReport.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSpreadsheetReport.Values.Text = ""
        '
        'picSpreadsheetReport
        '
        Me.picSpreadsheetReport.BackColor = System.Drawing.Color.Transparent
        Me.picSpreadsheetReport.Image = My.Resources.Resources.pin_blue
        Me.picSpreadsheetReport.Location = New System.Drawing.Point(12, 205)
        Me.picSpreadsheetReport.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSpreadsheetReport.Name = "picSpreadsheetReport"
        Me.picSpreadsheetReport.Size = New System.Drawing.Size(16, 16)
        Me.picSpreadsheetReport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSpreadsheetReport.TabIndex = 213
        Me.picSpreadsheetReport.TabStop = False
        '
        'picCompany
        '
        Me.picCompany.BackColor = System.Drawing.Color.Transparent
        Me.picCompany.Image = My.Resources.Resources.pin_blue
        Me.picCompany.Location = New System.Drawing.Point(12, 109)
        Me.picCompany.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCompany.Name = "picCompany"
        Me.picCompany.Size = New System.Drawing.Size(16, 16)
        Me.picCompany.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCompany.TabIndex = 209
        Me.picCompany.TabStop = False
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(34, 107)
        Me.txtCompany.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(190, 23)
        Me.txtCompany.TabIndex = 3
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(30, 85)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(89, 20)
        Me.KryptonLabel3.TabIndex = 210
        Me.KryptonLabel3.Values.Text = "Company no. :"
        '
        'picRecordSet
        '
        Me.picRecordSet.BackColor = System.Drawing.Color.Transparent
        Me.picRecordSet.Image = My.Resources.Resources.pin_blue
        Me.picRecordSet.Location = New System.Drawing.Point(12, 157)
        Me.picRecordSet.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecordSet.Name = "picRecordSet"
        Me.picRecordSet.Size = New System.Drawing.Size(16, 16)
        Me.picRecordSet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecordSet.TabIndex = 206
        Me.picRecordSet.TabStop = False
        '
        'txtRecordSet
        '
        Me.txtRecordSet.Location = New System.Drawing.Point(34, 155)
        Me.txtRecordSet.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtRecordSet.Name = "txtRecordSet"
        Me.txtRecordSet.Size = New System.Drawing.Size(190, 23)
        Me.txtRecordSet.TabIndex = 5
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(30, 133)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel4.TabIndex = 207
        Me.KryptonLabel4.Values.Text = "Save data to dataset :"
        '
        'cmbFiletype
        '
        Me.cmbFiletype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiletype.DropDownWidth = 121
        Me.cmbFiletype.Items.AddRange(New Object() {"From BGC Payments", "From BGC Cancellations", "From BGC Reconciliation Report", "From BGC Rejected Payments", "From BGC Returned Money Orders", "From BGC Stopped Payments", "To BGC Domestic Payments", "To BGC International Payments", "To BGC Salary", "From NORDEA DA1 (Domestic Payments)", "From NORDEA POR (Domestic Payments)", "From NORDEA DA1 (Cross-Border Payments)", "From NORDEA POR (Cross-Border Payments)", "To NORDEA Salary", "To NORDEA PO3 (Domestic Payments)", "To NORDEA PO3 (Cross-Border Payments)", "From SUS Payments", "From SUS Salary", "To SUS Payments", "To SUS Salary", "BGMAX", "TOTALIN"})
        Me.cmbFiletype.Location = New System.Drawing.Point(94, 58)
        Me.cmbFiletype.Name = "cmbFiletype"
        Me.cmbFiletype.Size = New System.Drawing.Size(331, 21)
        Me.cmbFiletype.TabIndex = 2
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 59)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel2.TabIndex = 202
        Me.KryptonLabel2.Values.Text = "Filetype :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(62, 20)
        Me.KryptonLabel1.TabIndex = 201
        Me.KryptonLabel1.Values.Text = "Inputfile :"
        '
        'txtInputfile
        '
        Me.txtInputfile.Location = New System.Drawing.Point(34, 32)
        Me.txtInputfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtInputfile.Name = "txtInputfile"
        Me.txtInputfile.Size = New System.Drawing.Size(391, 23)
        Me.txtInputfile.TabIndex = 0
        '
        'cmdReadBrowseInputfile
        '
        Me.cmdReadBrowseInputfile.AutoSize = True
        Me.cmdReadBrowseInputfile.Location = New System.Drawing.Point(431, 28)
        Me.cmdReadBrowseInputfile.Name = "cmdReadBrowseInputfile"
        Me.cmdReadBrowseInputfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdReadBrowseInputfile.TabIndex = 1
        Me.cmdReadBrowseInputfile.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdReadBrowseInputfile.Values.Text = ""
        '
        'picInputfile
        '
        Me.picInputfile.BackColor = System.Drawing.Color.Transparent
        Me.picInputfile.Image = My.Resources.Resources.pin_blue
        Me.picInputfile.Location = New System.Drawing.Point(12, 34)
        Me.picInputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picInputfile.Name = "picInputfile"
        Me.picInputfile.Size = New System.Drawing.Size(16, 16)
        Me.picInputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInputfile.TabIndex = 200
        Me.picInputfile.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.cash_register_view1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 288)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 199
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(370, 295)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 295)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(315, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.cash_register_view
        Me.picIcon.Location = New System.Drawing.Point(12, 288)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 198
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandPaymentAnalyze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandPaymentAnalyze"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PaymentAnalyze Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pageReadFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageReadFile.ResumeLayout(False)
        Me.pageReadFile.PerformLayout()
        CType(Me.picSpreadsheetReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecordSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFiletype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdReadBrowseInputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picInputfile As PictureBox
    Friend WithEvents txtInputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageReadFile As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbFiletype As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents picRecordSet As PictureBox
    Friend WithEvents txtRecordSet As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picCompany As PictureBox
    Friend WithEvents txtCompany As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSpreadsheetReport As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseSpreadsheetReport As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSpreadsheetReport As PictureBox
    Friend WithEvents chkIncludeRemittId As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDebug As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
