<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandrsExport2File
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandrsExport2File))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optWord2007 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optWord2003 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.optExcel2007 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optExcel2003 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optXML = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmbInputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.optHTML = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picInputHandle = New System.Windows.Forms.PictureBox()
        Me.optPDF = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optCSV = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdBrowseOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOutputfile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkAutoCreate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbInputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkAutoCreate)
        Me.KryptonPanel.Controls.Add(Me.optWord2007)
        Me.KryptonPanel.Controls.Add(Me.optWord2003)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.optExcel2007)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.optExcel2003)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.optXML)
        Me.KryptonPanel.Controls.Add(Me.cmbInputHandle)
        Me.KryptonPanel.Controls.Add(Me.optHTML)
        Me.KryptonPanel.Controls.Add(Me.picInputHandle)
        Me.KryptonPanel.Controls.Add(Me.optPDF)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.optCSV)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutputfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picOutputfile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtOutputfile)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(361, 299)
        Me.KryptonPanel.TabIndex = 0
        '
        'optWord2007
        '
        Me.optWord2007.Location = New System.Drawing.Point(142, 147)
        Me.optWord2007.Name = "optWord2007"
        Me.optWord2007.Size = New System.Drawing.Size(77, 20)
        Me.optWord2007.TabIndex = 9
        Me.optWord2007.Values.Text = "word2007"
        '
        'optWord2003
        '
        Me.optWord2003.Location = New System.Drawing.Point(50, 147)
        Me.optWord2003.Name = "optWord2003"
        Me.optWord2003.Size = New System.Drawing.Size(77, 20)
        Me.optWord2003.TabIndex = 8
        Me.optWord2003.Values.Text = "word2003"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 255)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 178
        Me.picIcon.TabStop = False
        '
        'optExcel2007
        '
        Me.optExcel2007.Location = New System.Drawing.Point(142, 121)
        Me.optExcel2007.Name = "optExcel2007"
        Me.optExcel2007.Size = New System.Drawing.Size(76, 20)
        Me.optExcel2007.TabIndex = 7
        Me.optExcel2007.Values.Text = "excel2007"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 262)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(181, 25)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Values.Text = "&Ok"
        '
        'optExcel2003
        '
        Me.optExcel2003.Location = New System.Drawing.Point(50, 121)
        Me.optExcel2003.Name = "optExcel2003"
        Me.optExcel2003.Size = New System.Drawing.Size(76, 20)
        Me.optExcel2003.TabIndex = 6
        Me.optExcel2003.Values.Text = "excel2003"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(237, 262)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(114, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'optXML
        '
        Me.optXML.Location = New System.Drawing.Point(195, 95)
        Me.optXML.Name = "optXML"
        Me.optXML.Size = New System.Drawing.Size(42, 20)
        Me.optXML.TabIndex = 5
        Me.optXML.Values.Text = "xml"
        '
        'cmbInputHandle
        '
        Me.cmbInputHandle.DropDownWidth = 207
        Me.cmbInputHandle.Location = New System.Drawing.Point(33, 34)
        Me.cmbInputHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbInputHandle.Name = "cmbInputHandle"
        Me.cmbInputHandle.Size = New System.Drawing.Size(316, 21)
        Me.cmbInputHandle.Sorted = True
        Me.cmbInputHandle.TabIndex = 1
        '
        'optHTML
        '
        Me.optHTML.Location = New System.Drawing.Point(142, 95)
        Me.optHTML.Name = "optHTML"
        Me.optHTML.Size = New System.Drawing.Size(47, 20)
        Me.optHTML.TabIndex = 4
        Me.optHTML.Values.Text = "html"
        '
        'picInputHandle
        '
        Me.picInputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picInputHandle.Image = My.Resources.Resources.pin_blue
        Me.picInputHandle.Location = New System.Drawing.Point(11, 37)
        Me.picInputHandle.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.picInputHandle.Name = "picInputHandle"
        Me.picInputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picInputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInputHandle.TabIndex = 183
        Me.picInputHandle.TabStop = False
        '
        'optPDF
        '
        Me.optPDF.Location = New System.Drawing.Point(95, 95)
        Me.optPDF.Name = "optPDF"
        Me.optPDF.Size = New System.Drawing.Size(41, 20)
        Me.optPDF.TabIndex = 3
        Me.optPDF.Values.Text = "pdf"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 12)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(96, 20)
        Me.KryptonLabel2.TabIndex = 184
        Me.KryptonLabel2.Values.Text = "Source Handle :"
        '
        'optCSV
        '
        Me.optCSV.Checked = True
        Me.optCSV.Location = New System.Drawing.Point(50, 95)
        Me.optCSV.Name = "optCSV"
        Me.optCSV.Size = New System.Drawing.Size(39, 20)
        Me.optCSV.TabIndex = 2
        Me.optCSV.Values.Text = "csv"
        '
        'cmdBrowseOutputfile
        '
        Me.cmdBrowseOutputfile.AutoSize = True
        Me.cmdBrowseOutputfile.Location = New System.Drawing.Point(324, 196)
        Me.cmdBrowseOutputfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseOutputfile.Name = "cmdBrowseOutputfile"
        Me.cmdBrowseOutputfile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutputfile.TabIndex = 11
        Me.cmdBrowseOutputfile.Values.Image = CType(resources.GetObject("cmdBrowseOutputfile.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseOutputfile.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel3.Location = New System.Drawing.Point(29, 63)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(99, 26)
        Me.KryptonLabel3.TabIndex = 189
        Me.KryptonLabel3.Values.Text = "Output Format"
        '
        'picOutputfile
        '
        Me.picOutputfile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputfile.Image = My.Resources.Resources.pin_blue
        Me.picOutputfile.Location = New System.Drawing.Point(11, 202)
        Me.picOutputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputfile.Name = "picOutputfile"
        Me.picOutputfile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputfile.TabIndex = 185
        Me.picOutputfile.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 178)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(75, 20)
        Me.KryptonLabel1.TabIndex = 187
        Me.KryptonLabel1.Values.Text = "Output file :"
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(33, 200)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(285, 23)
        Me.txtOutputfile.TabIndex = 10
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkAutoCreate
        '
        Me.chkAutoCreate.Location = New System.Drawing.Point(33, 229)
        Me.chkAutoCreate.Name = "chkAutoCreate"
        Me.chkAutoCreate.Size = New System.Drawing.Size(147, 20)
        Me.chkAutoCreate.TabIndex = 12
        Me.chkAutoCreate.Values.Text = "AutoCreate Directories"
        '
        'frmCommandrsExport2File
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(361, 299)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandrsExport2File"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "rsExport2File Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbInputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInputHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbInputHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents optHTML As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optPDF As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCSV As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseOutputfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents optWord2007 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optWord2003 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optExcel2007 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optExcel2003 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optXML As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chkAutoCreate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
