<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandExportXLS2PDF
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkAlwaysOverwrite = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonGroupBox4 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSheetNames = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSheetNames = New System.Windows.Forms.PictureBox()
        Me.chkIncludeHidden = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDPI = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picDPI = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtToPage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtFromPage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picToPage = New System.Windows.Forms.PictureBox()
        Me.picFromPage = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picExcelFile = New System.Windows.Forms.PictureBox()
        Me.cmdBrowsePDF = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtExcelfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPDFoutput = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseExcel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picPDFoutput = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox4.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox4.Panel.SuspendLayout()
        Me.KryptonGroupBox4.SuspendLayout()
        CType(Me.picSheetNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picToPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFromPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPDFoutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkAlwaysOverwrite)
        Me.KryptonPanel.Controls.Add(Me.chkAutoCreate)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox4)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.picExcelFile)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowsePDF)
        Me.KryptonPanel.Controls.Add(Me.txtExcelfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtPDFoutput)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseExcel)
        Me.KryptonPanel.Controls.Add(Me.picPDFoutput)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(429, 383)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkAlwaysOverwrite
        '
        Me.chkAlwaysOverwrite.Location = New System.Drawing.Point(29, 106)
        Me.chkAlwaysOverwrite.Name = "chkAlwaysOverwrite"
        Me.chkAlwaysOverwrite.Size = New System.Drawing.Size(117, 20)
        Me.chkAlwaysOverwrite.TabIndex = 10
        Me.chkAlwaysOverwrite.Values.Text = "Always Overwrite"
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(152, 106)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(151, 20)
        Me.chkAutoCreate.TabIndex = 11
        Me.chkAutoCreate.Values.Text = "Auto Create Directories"
        '
        'KryptonGroupBox4
        '
        Me.KryptonGroupBox4.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonGroupBox4.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonGroupBox4.Location = New System.Drawing.Point(29, 135)
        Me.KryptonGroupBox4.Name = "KryptonGroupBox4"
        '
        'KryptonGroupBox4.Panel
        '
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.txtSheetNames)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.picSheetNames)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.chkIncludeHidden)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.txtDPI)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.picDPI)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.txtToPage)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.txtFromPage)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.picToPage)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.picFromPage)
        Me.KryptonGroupBox4.Panel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonGroupBox4.Size = New System.Drawing.Size(388, 191)
        Me.KryptonGroupBox4.TabIndex = 159
        Me.KryptonGroupBox4.Values.Heading = "Options"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(28, 59)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(263, 20)
        Me.KryptonLabel8.TabIndex = 157
        Me.KryptonLabel8.Values.Text = "Sheet-names to export (; separated, optional) :"
        '
        'txtSheetNames
        '
        Me.txtSheetNames.Location = New System.Drawing.Point(33, 81)
        Me.txtSheetNames.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSheetNames.Name = "txtSheetNames"
        Me.txtSheetNames.Size = New System.Drawing.Size(340, 20)
        Me.txtSheetNames.TabIndex = 8
        '
        'picSheetNames
        '
        Me.picSheetNames.BackColor = System.Drawing.Color.Transparent
        Me.picSheetNames.Image = My.Resources.Resources.pin_blue
        Me.picSheetNames.Location = New System.Drawing.Point(11, 83)
        Me.picSheetNames.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSheetNames.Name = "picSheetNames"
        Me.picSheetNames.Size = New System.Drawing.Size(16, 16)
        Me.picSheetNames.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSheetNames.TabIndex = 156
        Me.picSheetNames.TabStop = False
        '
        'chkIncludeHidden
        '
        Me.chkIncludeHidden.Location = New System.Drawing.Point(33, 133)
        Me.chkIncludeHidden.Name = "chkIncludeHidden"
        Me.chkIncludeHidden.Size = New System.Drawing.Size(146, 20)
        Me.chkIncludeHidden.TabIndex = 10
        Me.chkIncludeHidden.Values.Text = "Include Hidden Sheets"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(243, 107)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(28, 20)
        Me.KryptonLabel7.TabIndex = 153
        Me.KryptonLabel7.Values.Text = "dpi"
        '
        'txtDPI
        '
        Me.txtDPI.Location = New System.Drawing.Point(162, 107)
        Me.txtDPI.Name = "txtDPI"
        Me.txtDPI.Size = New System.Drawing.Size(78, 20)
        Me.txtDPI.TabIndex = 9
        Me.txtDPI.Text = "72"
        Me.txtDPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 107)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel5.TabIndex = 151
        Me.KryptonLabel5.Values.Text = "Image resolution :"
        '
        'picDPI
        '
        Me.picDPI.BackColor = System.Drawing.Color.Transparent
        Me.picDPI.Image = My.Resources.Resources.pin_blue
        Me.picDPI.Location = New System.Drawing.Point(140, 109)
        Me.picDPI.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDPI.Name = "picDPI"
        Me.picDPI.Size = New System.Drawing.Size(16, 16)
        Me.picDPI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDPI.TabIndex = 152
        Me.picDPI.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalPanel
        Me.KryptonLabel6.Location = New System.Drawing.Point(169, 31)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(187, 22)
        Me.KryptonLabel6.TabIndex = 149
        Me.KryptonLabel6.Values.Text = "(leave empty to export all pages)"
        '
        'txtToPage
        '
        Me.txtToPage.Location = New System.Drawing.Point(295, 8)
        Me.txtToPage.Name = "txtToPage"
        Me.txtToPage.Size = New System.Drawing.Size(78, 20)
        Me.txtToPage.TabIndex = 7
        Me.txtToPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFromPage
        '
        Me.txtFromPage.Location = New System.Drawing.Point(114, 8)
        Me.txtFromPage.Name = "txtFromPage"
        Me.txtFromPage.Size = New System.Drawing.Size(78, 20)
        Me.txtFromPage.TabIndex = 6
        Me.txtFromPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(10, 8)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel2.TabIndex = 143
        Me.KryptonLabel2.Values.Text = "From Sheet :"
        '
        'picToPage
        '
        Me.picToPage.BackColor = System.Drawing.Color.Transparent
        Me.picToPage.Image = My.Resources.Resources.pin_blue
        Me.picToPage.Location = New System.Drawing.Point(273, 10)
        Me.picToPage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picToPage.Name = "picToPage"
        Me.picToPage.Size = New System.Drawing.Size(16, 16)
        Me.picToPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picToPage.TabIndex = 147
        Me.picToPage.TabStop = False
        '
        'picFromPage
        '
        Me.picFromPage.BackColor = System.Drawing.Color.Transparent
        Me.picFromPage.Image = My.Resources.Resources.pin_blue
        Me.picFromPage.Location = New System.Drawing.Point(92, 10)
        Me.picFromPage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFromPage.Name = "picFromPage"
        Me.picFromPage.Size = New System.Drawing.Size(16, 16)
        Me.picFromPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFromPage.TabIndex = 144
        Me.picFromPage.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(206, 8)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel4.TabIndex = 146
        Me.KryptonLabel4.Values.Text = "To Sheet :"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_ExportXLS2PDF
        Me.picIcon.Location = New System.Drawing.Point(12, 339)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 128
        Me.picIcon.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 346)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(219, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(275, 346)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(142, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_ExportXLS2PDF
        Me.PictureBox1.Location = New System.Drawing.Point(50, 339)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'picExcelFile
        '
        Me.picExcelFile.BackColor = System.Drawing.Color.Transparent
        Me.picExcelFile.Image = My.Resources.Resources.pin_blue
        Me.picExcelFile.Location = New System.Drawing.Point(7, 34)
        Me.picExcelFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picExcelFile.Name = "picExcelFile"
        Me.picExcelFile.Size = New System.Drawing.Size(16, 16)
        Me.picExcelFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcelFile.TabIndex = 133
        Me.picExcelFile.TabStop = False
        '
        'cmdBrowsePDF
        '
        Me.cmdBrowsePDF.AutoSize = True
        Me.cmdBrowsePDF.Location = New System.Drawing.Point(392, 76)
        Me.cmdBrowsePDF.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowsePDF.Name = "cmdBrowsePDF"
        Me.cmdBrowsePDF.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowsePDF.TabIndex = 4
        Me.cmdBrowsePDF.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowsePDF.Values.Text = ""
        '
        'txtExcelfile
        '
        Me.txtExcelfile.Location = New System.Drawing.Point(29, 32)
        Me.txtExcelfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtExcelfile.Name = "txtExcelfile"
        Me.txtExcelfile.Size = New System.Drawing.Size(357, 20)
        Me.txtExcelfile.TabIndex = 1
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(24, 58)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(98, 20)
        Me.KryptonLabel3.TabIndex = 138
        Me.KryptonLabel3.Values.Text = "PDF output file :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(24, 10)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(63, 20)
        Me.KryptonLabel1.TabIndex = 134
        Me.KryptonLabel1.Values.Text = "Excel file :"
        '
        'txtPDFoutput
        '
        Me.txtPDFoutput.Location = New System.Drawing.Point(29, 80)
        Me.txtPDFoutput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPDFoutput.Name = "txtPDFoutput"
        Me.txtPDFoutput.Size = New System.Drawing.Size(357, 20)
        Me.txtPDFoutput.TabIndex = 3
        '
        'cmdBrowseExcel
        '
        Me.cmdBrowseExcel.AutoSize = True
        Me.cmdBrowseExcel.Location = New System.Drawing.Point(392, 28)
        Me.cmdBrowseExcel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseExcel.Name = "cmdBrowseExcel"
        Me.cmdBrowseExcel.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseExcel.TabIndex = 2
        Me.cmdBrowseExcel.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseExcel.Values.Text = ""
        '
        'picPDFoutput
        '
        Me.picPDFoutput.BackColor = System.Drawing.Color.Transparent
        Me.picPDFoutput.Image = My.Resources.Resources.pin_blue
        Me.picPDFoutput.Location = New System.Drawing.Point(7, 82)
        Me.picPDFoutput.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPDFoutput.Name = "picPDFoutput"
        Me.picPDFoutput.Size = New System.Drawing.Size(16, 16)
        Me.picPDFoutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPDFoutput.TabIndex = 137
        Me.picPDFoutput.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandExportXLS2PDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(429, 383)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandExportXLS2PDF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportXLS2PDF Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonGroupBox4.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox4.Panel.ResumeLayout(False)
        Me.KryptonGroupBox4.Panel.PerformLayout()
        CType(Me.KryptonGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox4.ResumeLayout(False)
        CType(Me.picSheetNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDPI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picToPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFromPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcelFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPDFoutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseExcel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtExcelfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picExcelFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowsePDF As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPDFoutput As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPDFoutput As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picToPage As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtToPage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFromPage As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFromPage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAlwaysOverwrite As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonGroupBox4 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDPI As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDPI As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeHidden As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSheetNames As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSheetNames As System.Windows.Forms.PictureBox
End Class
