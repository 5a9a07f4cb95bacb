<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandWriteIPTC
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
        Me.picQuality = New System.Windows.Forms.PictureBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtQuality = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelOutput = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picOutputfile = New System.Windows.Forms.PictureBox()
        Me.txtOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblQualityInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkUpdateSource = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblQuality = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picValue = New System.Windows.Forms.PictureBox()
        Me.cmdLoadFromFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbIPTCtag = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picIPTCtag = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseImagefile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtImagefile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picImagefile = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOutput.SuspendLayout()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIPTCtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIPTCtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.picQuality)
        Me.KryptonPanel.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel.Controls.Add(Me.txtQuality)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.panelOutput)
        Me.KryptonPanel.Controls.Add(Me.lblQualityInfo)
        Me.KryptonPanel.Controls.Add(Me.chkUpdateSource)
        Me.KryptonPanel.Controls.Add(Me.lblQuality)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtValue)
        Me.KryptonPanel.Controls.Add(Me.picValue)
        Me.KryptonPanel.Controls.Add(Me.cmdLoadFromFile)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmbIPTCtag)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picIPTCtag)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseImagefile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtImagefile)
        Me.KryptonPanel.Controls.Add(Me.picImagefile)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(472, 323)
        Me.KryptonPanel.TabIndex = 0
        '
        'picQuality
        '
        Me.picQuality.BackColor = System.Drawing.Color.Transparent
        Me.picQuality.Image = Global.pluginImaging.My.Resources.Resources.pin_blue
        Me.picQuality.Location = New System.Drawing.Point(130, 138)
        Me.picQuality.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQuality.Name = "picQuality"
        Me.picQuality.Size = New System.Drawing.Size(16, 16)
        Me.picQuality.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuality.TabIndex = 205
        Me.picQuality.TabStop = False
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(404, 196)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.KryptonButton1, "Load IPTC Tag List")
        Me.KryptonButton1.Values.Image = Global.pluginImaging.My.Resources.Resources.refresh
        Me.KryptonButton1.Values.Text = ""
        '
        'txtQuality
        '
        Me.txtQuality.Location = New System.Drawing.Point(152, 136)
        Me.txtQuality.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtQuality.Name = "txtQuality"
        Me.txtQuality.Size = New System.Drawing.Size(93, 20)
        Me.txtQuality.TabIndex = 5
        Me.txtQuality.Text = "100"
        Me.txtQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(36, 136)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel10.TabIndex = 207
        Me.KryptonLabel10.Values.Text = "Image quality :"
        '
        'panelOutput
        '
        Me.panelOutput.Controls.Add(Me.KryptonLabel4)
        Me.panelOutput.Controls.Add(Me.cmdBrowseOutput)
        Me.panelOutput.Controls.Add(Me.picOutputfile)
        Me.panelOutput.Controls.Add(Me.txtOutputfile)
        Me.panelOutput.Enabled = False
        Me.panelOutput.Location = New System.Drawing.Point(7, 78)
        Me.panelOutput.Name = "panelOutput"
        Me.panelOutput.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.panelOutput.Size = New System.Drawing.Size(457, 49)
        Me.panelOutput.TabIndex = 204
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(24, 5)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel4.TabIndex = 203
        Me.KryptonLabel4.Values.Text = "Outputfile :"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(428, 23)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 4
        Me.cmdBrowseOutput.Values.Image = Global.pluginImaging.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'picOutputfile
        '
        Me.picOutputfile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputfile.Image = Global.pluginImaging.My.Resources.Resources.pin_blue
        Me.picOutputfile.Location = New System.Drawing.Point(7, 29)
        Me.picOutputfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputfile.Name = "picOutputfile"
        Me.picOutputfile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputfile.TabIndex = 202
        Me.picOutputfile.TabStop = False
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(29, 27)
        Me.txtOutputfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(393, 20)
        Me.txtOutputfile.TabIndex = 3
        '
        'lblQualityInfo
        '
        Me.lblQualityInfo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ToolTip
        Me.lblQualityInfo.Location = New System.Drawing.Point(149, 156)
        Me.lblQualityInfo.Name = "lblQualityInfo"
        Me.lblQualityInfo.Size = New System.Drawing.Size(114, 22)
        Me.lblQualityInfo.TabIndex = 209
        Me.lblQualityInfo.Values.Text = "(100 is best quality)"
        '
        'chkUpdateSource
        '
        Me.chkUpdateSource.Checked = True
        Me.chkUpdateSource.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateSource.Location = New System.Drawing.Point(36, 57)
        Me.chkUpdateSource.Name = "chkUpdateSource"
        Me.chkUpdateSource.Size = New System.Drawing.Size(119, 20)
        Me.chkUpdateSource.TabIndex = 2
        Me.chkUpdateSource.Values.Text = "Update sourcefile"
        '
        'lblQuality
        '
        Me.lblQuality.Location = New System.Drawing.Point(251, 136)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Size = New System.Drawing.Size(50, 20)
        Me.lblQuality.TabIndex = 208
        Me.lblQuality.Values.Text = "(1-100)"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(31, 226)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(73, 20)
        Me.KryptonLabel3.TabIndex = 198
        Me.KryptonLabel3.Values.Text = "New value :"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(36, 248)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(424, 20)
        Me.txtValue.TabIndex = 9
        '
        'picValue
        '
        Me.picValue.BackColor = System.Drawing.Color.Transparent
        Me.picValue.Image = Global.pluginImaging.My.Resources.Resources.pin_blue
        Me.picValue.Location = New System.Drawing.Point(14, 250)
        Me.picValue.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picValue.Name = "picValue"
        Me.picValue.Size = New System.Drawing.Size(16, 16)
        Me.picValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picValue.TabIndex = 197
        Me.picValue.TabStop = False
        '
        'cmdLoadFromFile
        '
        Me.cmdLoadFromFile.AutoSize = True
        Me.cmdLoadFromFile.Location = New System.Drawing.Point(435, 196)
        Me.cmdLoadFromFile.Name = "cmdLoadFromFile"
        Me.cmdLoadFromFile.Size = New System.Drawing.Size(25, 24)
        Me.cmdLoadFromFile.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmdLoadFromFile, "Import Tags From File")
        Me.cmdLoadFromFile.Values.Image = Global.pluginImaging.My.Resources.Resources.document_down
        Me.cmdLoadFromFile.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.pluginImaging.My.Resources.Resources.is_WriteIPTC
        Me.PictureBox1.Location = New System.Drawing.Point(48, 279)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 195
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = Global.pluginImaging.My.Resources.Resources.il_WriteIPTC
        Me.picIcon.Location = New System.Drawing.Point(12, 279)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 194
        Me.picIcon.TabStop = False
        '
        'cmbIPTCtag
        '
        Me.cmbIPTCtag.DropDownWidth = 197
        Me.cmbIPTCtag.Location = New System.Drawing.Point(36, 199)
        Me.cmbIPTCtag.Name = "cmbIPTCtag"
        Me.cmbIPTCtag.Size = New System.Drawing.Size(362, 21)
        Me.cmbIPTCtag.Sorted = True
        Me.cmbIPTCtag.TabIndex = 6
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(31, 178)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel2.TabIndex = 192
        Me.KryptonLabel2.Values.Text = "Tag name :"
        '
        'picIPTCtag
        '
        Me.picIPTCtag.BackColor = System.Drawing.Color.Transparent
        Me.picIPTCtag.Image = Global.pluginImaging.My.Resources.Resources.pin_blue
        Me.picIPTCtag.Location = New System.Drawing.Point(14, 202)
        Me.picIPTCtag.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picIPTCtag.Name = "picIPTCtag"
        Me.picIPTCtag.Size = New System.Drawing.Size(16, 16)
        Me.picIPTCtag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIPTCtag.TabIndex = 191
        Me.picIPTCtag.TabStop = False
        '
        'cmdBrowseImagefile
        '
        Me.cmdBrowseImagefile.AutoSize = True
        Me.cmdBrowseImagefile.Location = New System.Drawing.Point(435, 27)
        Me.cmdBrowseImagefile.Name = "cmdBrowseImagefile"
        Me.cmdBrowseImagefile.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseImagefile.TabIndex = 1
        Me.cmdBrowseImagefile.Values.Image = Global.pluginImaging.My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseImagefile.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(31, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(67, 20)
        Me.KryptonLabel1.TabIndex = 190
        Me.KryptonLabel1.Values.Text = "Imagefile :"
        '
        'txtImagefile
        '
        Me.txtImagefile.Location = New System.Drawing.Point(36, 31)
        Me.txtImagefile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtImagefile.Name = "txtImagefile"
        Me.txtImagefile.Size = New System.Drawing.Size(393, 20)
        Me.txtImagefile.TabIndex = 0
        '
        'picImagefile
        '
        Me.picImagefile.BackColor = System.Drawing.Color.Transparent
        Me.picImagefile.Image = Global.pluginImaging.My.Resources.Resources.pin_blue
        Me.picImagefile.Location = New System.Drawing.Point(14, 33)
        Me.picImagefile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picImagefile.Name = "picImagefile"
        Me.picImagefile.Size = New System.Drawing.Size(16, 16)
        Me.picImagefile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picImagefile.TabIndex = 189
        Me.picImagefile.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 286)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 286)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(293, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandWriteIPTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 323)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandWriteIPTC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WriteIPTC Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOutput.ResumeLayout(False)
        Me.panelOutput.PerformLayout()
        CType(Me.picOutputfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIPTCtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIPTCtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagefile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdLoadFromFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmbIPTCtag As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picIPTCtag As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseImagefile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtImagefile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picImagefile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtValue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picValue As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputfile As System.Windows.Forms.PictureBox
    Friend WithEvents chkUpdateSource As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents panelOutput As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picQuality As System.Windows.Forms.PictureBox
    Friend WithEvents txtQuality As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblQualityInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblQuality As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
