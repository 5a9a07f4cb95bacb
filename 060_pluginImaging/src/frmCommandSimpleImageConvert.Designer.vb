<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandSimpleImageConvert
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
        Me.KryptonLabel21 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelCompression = New System.Windows.Forms.Panel()
        Me.cmbTiffCompression = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel19 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelQuality = New System.Windows.Forms.Panel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picQuality = New System.Windows.Forms.PictureBox()
        Me.txtQuality = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblQualityInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblQuality = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelICO = New System.Windows.Forms.Panel()
        Me.opt32 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt16 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdGetDimensions = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.panelRotate = New System.Windows.Forms.Panel()
        Me.cmbRotate = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel20 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkAutoRotate = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel18 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkNoResIfSmaller = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkNoResizeIfSmaller = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel14 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtHeight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picHeight = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel15 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtWidth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picWidth = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel16 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTop = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTop = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtLeft = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picLeft = New System.Windows.Forms.PictureBox()
        Me.picSetWidth = New System.Windows.Forms.PictureBox()
        Me.picSetHorizontal = New System.Windows.Forms.PictureBox()
        Me.txtSetWidth = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSetHorizontal = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSetVertical = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtSetHeight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSetHeight = New System.Windows.Forms.PictureBox()
        Me.picSetVertical = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSetHorizontal = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSetWidth = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkKeep = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSetHeight = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkSetVertical = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.chkUseGhostscript = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDestination = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDestination = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSource = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSource = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.picIconSmall = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.panelCompression.SuspendLayout()
        CType(Me.cmbTiffCompression, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelQuality.SuspendLayout()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelICO.SuspendLayout()
        Me.panelOptions.SuspendLayout()
        Me.panelRotate.SuspendLayout()
        CType(Me.cmbRotate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel21)
        Me.KryptonPanel.Controls.Add(Me.panelCompression)
        Me.KryptonPanel.Controls.Add(Me.panelQuality)
        Me.KryptonPanel.Controls.Add(Me.panelICO)
        Me.KryptonPanel.Controls.Add(Me.cmdGetDimensions)
        Me.KryptonPanel.Controls.Add(Me.panelOptions)
        Me.KryptonPanel.Controls.Add(Me.KryptonLinkLabel1)
        Me.KryptonPanel.Controls.Add(Me.chkUseGhostscript)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtDestination)
        Me.KryptonPanel.Controls.Add(Me.picDestination)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseSource)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtSource)
        Me.KryptonPanel.Controls.Add(Me.picSource)
        Me.KryptonPanel.Controls.Add(Me.picIconSmall)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel.Size = New System.Drawing.Size(739, 531)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel21
        '
        Me.KryptonLabel21.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel21.Location = New System.Drawing.Point(387, 90)
        Me.KryptonLabel21.Name = "KryptonLabel21"
        Me.KryptonLabel21.Size = New System.Drawing.Size(261, 38)
        Me.KryptonLabel21.TabIndex = 207
        Me.KryptonLabel21.Values.Text = "(Ghostscript is not required for PDF files." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SimpleImageConvert has built-in PDF support)"
        '
        'panelCompression
        '
        Me.panelCompression.BackColor = System.Drawing.Color.Transparent
        Me.panelCompression.Controls.Add(Me.cmbTiffCompression)
        Me.panelCompression.Controls.Add(Me.KryptonLabel19)
        Me.panelCompression.Location = New System.Drawing.Point(323, 181)
        Me.panelCompression.Name = "panelCompression"
        Me.panelCompression.Size = New System.Drawing.Size(251, 79)
        Me.panelCompression.TabIndex = 206
        Me.panelCompression.Visible = False
        '
        'cmbTiffCompression
        '
        Me.cmbTiffCompression.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiffCompression.DropDownWidth = 132
        Me.cmbTiffCompression.Items.AddRange(New Object() {"AUTO", "NONE", "ADOBEDEFLATE", "CCITT3", "CCITT4", "CCITTRLEW", "DEFLATE", "JPEG", "LZW", "NEXT", "OJPEG", "PACKBITS", "RLE", "THUNDERSCAN"})
        Me.cmbTiffCompression.Location = New System.Drawing.Point(112, 37)
        Me.cmbTiffCompression.Name = "cmbTiffCompression"
        Me.cmbTiffCompression.Size = New System.Drawing.Size(132, 21)
        Me.cmbTiffCompression.TabIndex = 6
        Me.cmbTiffCompression.Text = "AUTO"
        '
        'KryptonLabel19
        '
        Me.KryptonLabel19.Location = New System.Drawing.Point(3, 37)
        Me.KryptonLabel19.Name = "KryptonLabel19"
        Me.KryptonLabel19.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel19.TabIndex = 200
        Me.KryptonLabel19.Values.Text = "Tiff compression :"
        '
        'panelQuality
        '
        Me.panelQuality.BackColor = System.Drawing.Color.Transparent
        Me.panelQuality.Controls.Add(Me.KryptonLabel9)
        Me.panelQuality.Controls.Add(Me.picQuality)
        Me.panelQuality.Controls.Add(Me.txtQuality)
        Me.panelQuality.Controls.Add(Me.KryptonLabel10)
        Me.panelQuality.Controls.Add(Me.lblQualityInfo)
        Me.panelQuality.Controls.Add(Me.lblQuality)
        Me.panelQuality.Enabled = False
        Me.panelQuality.Location = New System.Drawing.Point(12, 181)
        Me.panelQuality.Name = "panelQuality"
        Me.panelQuality.Size = New System.Drawing.Size(309, 80)
        Me.panelQuality.TabIndex = 203
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel9.Location = New System.Drawing.Point(16, 5)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(261, 26)
        Me.KryptonLabel9.TabIndex = 197
        Me.KryptonLabel9.Values.Text = "Quality (only valid for JPEG & TIFF output)"
        '
        'picQuality
        '
        Me.picQuality.BackColor = System.Drawing.Color.Transparent
        Me.picQuality.Image = My.Resources.Resources.pin_blue
        Me.picQuality.Location = New System.Drawing.Point(136, 39)
        Me.picQuality.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQuality.Name = "picQuality"
        Me.picQuality.Size = New System.Drawing.Size(16, 16)
        Me.picQuality.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQuality.TabIndex = 196
        Me.picQuality.TabStop = False
        '
        'txtQuality
        '
        Me.txtQuality.Location = New System.Drawing.Point(158, 37)
        Me.txtQuality.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtQuality.Name = "txtQuality"
        Me.txtQuality.Size = New System.Drawing.Size(93, 20)
        Me.txtQuality.TabIndex = 5
        Me.txtQuality.Text = "75"
        Me.txtQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(42, 37)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(91, 20)
        Me.KryptonLabel10.TabIndex = 198
        Me.KryptonLabel10.Values.Text = "Image quality :"
        '
        'lblQualityInfo
        '
        Me.lblQualityInfo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.lblQualityInfo.Location = New System.Drawing.Point(155, 57)
        Me.lblQualityInfo.Name = "lblQualityInfo"
        Me.lblQualityInfo.Size = New System.Drawing.Size(114, 22)
        Me.lblQualityInfo.TabIndex = 200
        Me.lblQualityInfo.Values.Text = "(100 is best quality)"
        '
        'lblQuality
        '
        Me.lblQuality.Location = New System.Drawing.Point(257, 37)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Size = New System.Drawing.Size(50, 20)
        Me.lblQuality.TabIndex = 199
        Me.lblQuality.Values.Text = "(1-100)"
        '
        'panelICO
        '
        Me.panelICO.BackColor = System.Drawing.Color.Transparent
        Me.panelICO.Controls.Add(Me.opt32)
        Me.panelICO.Controls.Add(Me.opt16)
        Me.panelICO.Controls.Add(Me.KryptonLabel11)
        Me.panelICO.Location = New System.Drawing.Point(12, 181)
        Me.panelICO.Name = "panelICO"
        Me.panelICO.Size = New System.Drawing.Size(303, 79)
        Me.panelICO.TabIndex = 205
        Me.panelICO.Visible = False
        '
        'opt32
        '
        Me.opt32.Location = New System.Drawing.Point(99, 33)
        Me.opt32.Name = "opt32"
        Me.opt32.Size = New System.Drawing.Size(55, 20)
        Me.opt32.TabIndex = 7
        Me.opt32.Values.Text = "32x32"
        '
        'opt16
        '
        Me.opt16.Checked = True
        Me.opt16.Location = New System.Drawing.Point(38, 33)
        Me.opt16.Name = "opt16"
        Me.opt16.Size = New System.Drawing.Size(55, 20)
        Me.opt16.TabIndex = 6
        Me.opt16.Values.Text = "16x16"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel11.Location = New System.Drawing.Point(16, 4)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(59, 26)
        Me.KryptonLabel11.TabIndex = 186
        Me.KryptonLabel11.Values.Text = "Iconsize"
        '
        'cmdGetDimensions
        '
        Me.cmdGetDimensions.AutoSize = True
        Me.cmdGetDimensions.Location = New System.Drawing.Point(702, 31)
        Me.cmdGetDimensions.Name = "cmdGetDimensions"
        Me.cmdGetDimensions.Size = New System.Drawing.Size(25, 24)
        Me.cmdGetDimensions.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdGetDimensions, "Get Dimensions From File")
        Me.cmdGetDimensions.Values.Image = My.Resources.Resources.refresh
        Me.cmdGetDimensions.Values.Text = ""
        '
        'panelOptions
        '
        Me.panelOptions.BackColor = System.Drawing.Color.Transparent
        Me.panelOptions.Controls.Add(Me.panelRotate)
        Me.panelOptions.Controls.Add(Me.chkAutoRotate)
        Me.panelOptions.Controls.Add(Me.KryptonLabel18)
        Me.panelOptions.Controls.Add(Me.chkNoResIfSmaller)
        Me.panelOptions.Controls.Add(Me.chkNoResizeIfSmaller)
        Me.panelOptions.Controls.Add(Me.KryptonButton1)
        Me.panelOptions.Controls.Add(Me.KryptonLabel14)
        Me.panelOptions.Controls.Add(Me.txtHeight)
        Me.panelOptions.Controls.Add(Me.picHeight)
        Me.panelOptions.Controls.Add(Me.KryptonLabel15)
        Me.panelOptions.Controls.Add(Me.txtWidth)
        Me.panelOptions.Controls.Add(Me.picWidth)
        Me.panelOptions.Controls.Add(Me.KryptonLabel16)
        Me.panelOptions.Controls.Add(Me.txtTop)
        Me.panelOptions.Controls.Add(Me.picTop)
        Me.panelOptions.Controls.Add(Me.KryptonLabel17)
        Me.panelOptions.Controls.Add(Me.txtLeft)
        Me.panelOptions.Controls.Add(Me.picLeft)
        Me.panelOptions.Controls.Add(Me.picSetWidth)
        Me.panelOptions.Controls.Add(Me.picSetHorizontal)
        Me.panelOptions.Controls.Add(Me.txtSetWidth)
        Me.panelOptions.Controls.Add(Me.txtSetHorizontal)
        Me.panelOptions.Controls.Add(Me.KryptonLabel8)
        Me.panelOptions.Controls.Add(Me.KryptonLabel3)
        Me.panelOptions.Controls.Add(Me.KryptonLabel4)
        Me.panelOptions.Controls.Add(Me.KryptonLabel7)
        Me.panelOptions.Controls.Add(Me.txtSetVertical)
        Me.panelOptions.Controls.Add(Me.txtSetHeight)
        Me.panelOptions.Controls.Add(Me.picSetHeight)
        Me.panelOptions.Controls.Add(Me.picSetVertical)
        Me.panelOptions.Controls.Add(Me.KryptonLabel12)
        Me.panelOptions.Controls.Add(Me.KryptonLabel6)
        Me.panelOptions.Controls.Add(Me.KryptonLabel5)
        Me.panelOptions.Controls.Add(Me.chkSetHorizontal)
        Me.panelOptions.Controls.Add(Me.chkSetWidth)
        Me.panelOptions.Controls.Add(Me.chkKeep)
        Me.panelOptions.Controls.Add(Me.chkSetHeight)
        Me.panelOptions.Controls.Add(Me.chkSetVertical)
        Me.panelOptions.Location = New System.Drawing.Point(3, 259)
        Me.panelOptions.Name = "panelOptions"
        Me.panelOptions.Size = New System.Drawing.Size(733, 225)
        Me.panelOptions.TabIndex = 204
        '
        'panelRotate
        '
        Me.panelRotate.Controls.Add(Me.cmbRotate)
        Me.panelRotate.Controls.Add(Me.KryptonLabel20)
        Me.panelRotate.Location = New System.Drawing.Point(379, 192)
        Me.panelRotate.Name = "panelRotate"
        Me.panelRotate.Size = New System.Drawing.Size(227, 31)
        Me.panelRotate.TabIndex = 210
        '
        'cmbRotate
        '
        Me.cmbRotate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRotate.DropDownWidth = 132
        Me.cmbRotate.Items.AddRange(New Object() {"None", "90FlipNone", "90FlipX", "90FlipXY", "90FlipY", "180FlipNone", "180FlipX", "180FlipXY", "180FlipY", "270FlipNone", "270FlipX", "270FlipXY", "270FlipY", "FlipX", "FlipY", "FlipXY"})
        Me.cmbRotate.Location = New System.Drawing.Point(76, 7)
        Me.cmbRotate.Name = "cmbRotate"
        Me.cmbRotate.Size = New System.Drawing.Size(132, 21)
        Me.cmbRotate.TabIndex = 24
        '
        'KryptonLabel20
        '
        Me.KryptonLabel20.Location = New System.Drawing.Point(21, 7)
        Me.KryptonLabel20.Name = "KryptonLabel20"
        Me.KryptonLabel20.Size = New System.Drawing.Size(52, 20)
        Me.KryptonLabel20.TabIndex = 202
        Me.KryptonLabel20.Values.Text = "Rotate :"
        '
        'chkAutoRotate
        '
        Me.chkAutoRotate.Location = New System.Drawing.Point(400, 173)
        Me.chkAutoRotate.Name = "chkAutoRotate"
        Me.chkAutoRotate.Size = New System.Drawing.Size(235, 20)
        Me.chkAutoRotate.TabIndex = 23
        Me.chkAutoRotate.Values.Text = "Auto rotate (based on Orientation-tag)"
        '
        'KryptonLabel18
        '
        Me.KryptonLabel18.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel18.Location = New System.Drawing.Point(379, 141)
        Me.KryptonLabel18.Name = "KryptonLabel18"
        Me.KryptonLabel18.Size = New System.Drawing.Size(51, 26)
        Me.KryptonLabel18.TabIndex = 209
        Me.KryptonLabel18.Values.Text = "Rotate"
        '
        'chkNoResIfSmaller
        '
        Me.chkNoResIfSmaller.Enabled = False
        Me.chkNoResIfSmaller.Location = New System.Drawing.Point(400, 88)
        Me.chkNoResIfSmaller.Name = "chkNoResIfSmaller"
        Me.chkNoResIfSmaller.Size = New System.Drawing.Size(165, 20)
        Me.chkNoResIfSmaller.TabIndex = 18
        Me.chkNoResIfSmaller.Values.Text = "No change if image is less"
        '
        'chkNoResizeIfSmaller
        '
        Me.chkNoResizeIfSmaller.Enabled = False
        Me.chkNoResizeIfSmaller.Location = New System.Drawing.Point(46, 114)
        Me.chkNoResizeIfSmaller.Name = "chkNoResizeIfSmaller"
        Me.chkNoResizeIfSmaller.Size = New System.Drawing.Size(176, 20)
        Me.chkNoResizeIfSmaller.TabIndex = 13
        Me.chkNoResizeIfSmaller.Values.Text = "No resize if image is smaller"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.AutoSize = True
        Me.KryptonButton1.Location = New System.Drawing.Point(699, 195)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(25, 24)
        Me.KryptonButton1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.KryptonButton1, "Get Dimensions From File")
        Me.KryptonButton1.Values.Image = My.Resources.Resources.refresh
        Me.KryptonButton1.Values.Text = ""
        '
        'KryptonLabel14
        '
        Me.KryptonLabel14.Location = New System.Drawing.Point(207, 199)
        Me.KryptonLabel14.Name = "KryptonLabel14"
        Me.KryptonLabel14.Size = New System.Drawing.Size(53, 20)
        Me.KryptonLabel14.TabIndex = 207
        Me.KryptonLabel14.Values.Text = "Height :"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(285, 199)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(75, 20)
        Me.txtHeight.TabIndex = 22
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picHeight
        '
        Me.picHeight.BackColor = System.Drawing.Color.Transparent
        Me.picHeight.Image = My.Resources.Resources.pin_blue
        Me.picHeight.Location = New System.Drawing.Point(263, 201)
        Me.picHeight.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picHeight.Name = "picHeight"
        Me.picHeight.Size = New System.Drawing.Size(16, 16)
        Me.picHeight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHeight.TabIndex = 206
        Me.picHeight.TabStop = False
        '
        'KryptonLabel15
        '
        Me.KryptonLabel15.Location = New System.Drawing.Point(51, 199)
        Me.KryptonLabel15.Name = "KryptonLabel15"
        Me.KryptonLabel15.Size = New System.Drawing.Size(50, 20)
        Me.KryptonLabel15.TabIndex = 205
        Me.KryptonLabel15.Values.Text = "Width :"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(126, 199)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(75, 20)
        Me.txtWidth.TabIndex = 21
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picWidth
        '
        Me.picWidth.BackColor = System.Drawing.Color.Transparent
        Me.picWidth.Image = My.Resources.Resources.pin_blue
        Me.picWidth.Location = New System.Drawing.Point(104, 201)
        Me.picWidth.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picWidth.Name = "picWidth"
        Me.picWidth.Size = New System.Drawing.Size(16, 16)
        Me.picWidth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWidth.TabIndex = 204
        Me.picWidth.TabStop = False
        '
        'KryptonLabel16
        '
        Me.KryptonLabel16.Location = New System.Drawing.Point(222, 173)
        Me.KryptonLabel16.Name = "KryptonLabel16"
        Me.KryptonLabel16.Size = New System.Drawing.Size(38, 20)
        Me.KryptonLabel16.TabIndex = 203
        Me.KryptonLabel16.Values.Text = "Top :"
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(285, 173)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(75, 20)
        Me.txtTop.TabIndex = 20
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.Transparent
        Me.picTop.Image = My.Resources.Resources.pin_blue
        Me.picTop.Location = New System.Drawing.Point(263, 175)
        Me.picTop.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(16, 16)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTop.TabIndex = 202
        Me.picTop.TabStop = False
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.Location = New System.Drawing.Point(64, 173)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(37, 20)
        Me.KryptonLabel17.TabIndex = 201
        Me.KryptonLabel17.Values.Text = "Left :"
        '
        'txtLeft
        '
        Me.txtLeft.Location = New System.Drawing.Point(126, 173)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(75, 20)
        Me.txtLeft.TabIndex = 19
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picLeft
        '
        Me.picLeft.BackColor = System.Drawing.Color.Transparent
        Me.picLeft.Image = My.Resources.Resources.pin_blue
        Me.picLeft.Location = New System.Drawing.Point(104, 175)
        Me.picLeft.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picLeft.Name = "picLeft"
        Me.picLeft.Size = New System.Drawing.Size(16, 16)
        Me.picLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLeft.TabIndex = 200
        Me.picLeft.TabStop = False
        '
        'picSetWidth
        '
        Me.picSetWidth.BackColor = System.Drawing.Color.Transparent
        Me.picSetWidth.Enabled = False
        Me.picSetWidth.Image = My.Resources.Resources.pin_blue
        Me.picSetWidth.Location = New System.Drawing.Point(145, 38)
        Me.picSetWidth.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSetWidth.Name = "picSetWidth"
        Me.picSetWidth.Size = New System.Drawing.Size(16, 16)
        Me.picSetWidth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetWidth.TabIndex = 188
        Me.picSetWidth.TabStop = False
        '
        'picSetHorizontal
        '
        Me.picSetHorizontal.BackColor = System.Drawing.Color.Transparent
        Me.picSetHorizontal.Enabled = False
        Me.picSetHorizontal.Image = My.Resources.Resources.pin_blue
        Me.picSetHorizontal.Location = New System.Drawing.Point(574, 38)
        Me.picSetHorizontal.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSetHorizontal.Name = "picSetHorizontal"
        Me.picSetHorizontal.Size = New System.Drawing.Size(16, 16)
        Me.picSetHorizontal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetHorizontal.TabIndex = 179
        Me.picSetHorizontal.TabStop = False
        '
        'txtSetWidth
        '
        Me.txtSetWidth.Enabled = False
        Me.txtSetWidth.Location = New System.Drawing.Point(167, 36)
        Me.txtSetWidth.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSetWidth.Name = "txtSetWidth"
        Me.txtSetWidth.Size = New System.Drawing.Size(93, 20)
        Me.txtSetWidth.TabIndex = 9
        Me.txtSetWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetHorizontal
        '
        Me.txtSetHorizontal.Enabled = False
        Me.txtSetHorizontal.Location = New System.Drawing.Point(596, 36)
        Me.txtSetHorizontal.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSetHorizontal.Name = "txtSetHorizontal"
        Me.txtSetHorizontal.Size = New System.Drawing.Size(93, 20)
        Me.txtSetHorizontal.TabIndex = 15
        Me.txtSetHorizontal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(266, 36)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel8.TabIndex = 189
        Me.KryptonLabel8.Values.Text = "pixels"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(695, 36)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(28, 20)
        Me.KryptonLabel3.TabIndex = 180
        Me.KryptonLabel3.Values.Text = "dpi"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(695, 62)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(28, 20)
        Me.KryptonLabel4.TabIndex = 184
        Me.KryptonLabel4.Values.Text = "dpi"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(266, 62)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(41, 20)
        Me.KryptonLabel7.TabIndex = 193
        Me.KryptonLabel7.Values.Text = "pixels"
        '
        'txtSetVertical
        '
        Me.txtSetVertical.Enabled = False
        Me.txtSetVertical.Location = New System.Drawing.Point(596, 62)
        Me.txtSetVertical.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSetVertical.Name = "txtSetVertical"
        Me.txtSetVertical.Size = New System.Drawing.Size(93, 20)
        Me.txtSetVertical.TabIndex = 17
        Me.txtSetVertical.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetHeight
        '
        Me.txtSetHeight.Enabled = False
        Me.txtSetHeight.Location = New System.Drawing.Point(167, 62)
        Me.txtSetHeight.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSetHeight.Name = "txtSetHeight"
        Me.txtSetHeight.Size = New System.Drawing.Size(93, 20)
        Me.txtSetHeight.TabIndex = 11
        Me.txtSetHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picSetHeight
        '
        Me.picSetHeight.BackColor = System.Drawing.Color.Transparent
        Me.picSetHeight.Enabled = False
        Me.picSetHeight.Image = My.Resources.Resources.pin_blue
        Me.picSetHeight.Location = New System.Drawing.Point(145, 64)
        Me.picSetHeight.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSetHeight.Name = "picSetHeight"
        Me.picSetHeight.Size = New System.Drawing.Size(16, 16)
        Me.picSetHeight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetHeight.TabIndex = 192
        Me.picSetHeight.TabStop = False
        '
        'picSetVertical
        '
        Me.picSetVertical.BackColor = System.Drawing.Color.Transparent
        Me.picSetVertical.Enabled = False
        Me.picSetVertical.Image = My.Resources.Resources.pin_blue
        Me.picSetVertical.Location = New System.Drawing.Point(574, 64)
        Me.picSetVertical.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSetVertical.Name = "picSetVertical"
        Me.picSetVertical.Size = New System.Drawing.Size(16, 16)
        Me.picSetVertical.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetVertical.TabIndex = 183
        Me.picSetVertical.TabStop = False
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel12.Location = New System.Drawing.Point(25, 141)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(40, 26)
        Me.KryptonLabel12.TabIndex = 195
        Me.KryptonLabel12.Values.Text = "Crop"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel6.Location = New System.Drawing.Point(25, 4)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(36, 26)
        Me.KryptonLabel6.TabIndex = 194
        Me.KryptonLabel6.Values.Text = "Size"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.PanelInternal
        Me.KryptonLabel5.Location = New System.Drawing.Point(379, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(75, 26)
        Me.KryptonLabel5.TabIndex = 185
        Me.KryptonLabel5.Values.Text = "Resolution"
        '
        'chkSetHorizontal
        '
        Me.chkSetHorizontal.Location = New System.Drawing.Point(400, 36)
        Me.chkSetHorizontal.Name = "chkSetHorizontal"
        Me.chkSetHorizontal.Size = New System.Drawing.Size(178, 20)
        Me.chkSetHorizontal.TabIndex = 14
        Me.chkSetHorizontal.Values.Text = "Set horizontal resolution to :"
        '
        'chkSetWidth
        '
        Me.chkSetWidth.Location = New System.Drawing.Point(46, 36)
        Me.chkSetWidth.Name = "chkSetWidth"
        Me.chkSetWidth.Size = New System.Drawing.Size(95, 20)
        Me.chkSetWidth.TabIndex = 8
        Me.chkSetWidth.Values.Text = "Set width to :"
        '
        'chkKeep
        '
        Me.chkKeep.Enabled = False
        Me.chkKeep.Location = New System.Drawing.Point(46, 88)
        Me.chkKeep.Name = "chkKeep"
        Me.chkKeep.Size = New System.Drawing.Size(123, 20)
        Me.chkKeep.TabIndex = 12
        Me.chkKeep.Values.Text = "Keep Aspect Ratio"
        '
        'chkSetHeight
        '
        Me.chkSetHeight.Location = New System.Drawing.Point(46, 62)
        Me.chkSetHeight.Name = "chkSetHeight"
        Me.chkSetHeight.Size = New System.Drawing.Size(100, 20)
        Me.chkSetHeight.TabIndex = 10
        Me.chkSetHeight.Values.Text = "Set height to :"
        '
        'chkSetVertical
        '
        Me.chkSetVertical.Location = New System.Drawing.Point(400, 62)
        Me.chkSetVertical.Name = "chkSetVertical"
        Me.chkSetVertical.Size = New System.Drawing.Size(162, 20)
        Me.chkSetVertical.TabIndex = 16
        Me.chkSetVertical.Values.Text = "Set vertical resolution to :"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(257, 99)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(124, 20)
        Me.KryptonLinkLabel1.TabIndex = 202
        Me.KryptonLinkLabel1.Values.Text = "Get Ghostscript Here"
        '
        'chkUseGhostscript
        '
        Me.chkUseGhostscript.Location = New System.Drawing.Point(33, 99)
        Me.chkUseGhostscript.Margin = New System.Windows.Forms.Padding(2)
        Me.chkUseGhostscript.Name = "chkUseGhostscript"
        Me.chkUseGhostscript.Size = New System.Drawing.Size(219, 20)
        Me.chkUseGhostscript.TabIndex = 2
        Me.chkUseGhostscript.Values.Text = "Use Ghostscript (only for PDF input)"
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel13.Location = New System.Drawing.Point(33, 59)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(546, 38)
        Me.KryptonLabel13.TabIndex = 201
        Me.KryptonLabel13.Values.Text = "If source file is a PDF file you can specify the pagenum to convert, like: path\" &
    "filename.pdf:pagenum" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If no pagenum is configu" &
    "red all pages will be converted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(702, 151)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 4
        Me.cmdBrowseDestination.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 133)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel2.TabIndex = 176
        Me.KryptonLabel2.Values.Text = "Destination file :"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(33, 155)
        Me.txtDestination.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(663, 20)
        Me.txtDestination.TabIndex = 3
        '
        'picDestination
        '
        Me.picDestination.BackColor = System.Drawing.Color.Transparent
        Me.picDestination.Image = My.Resources.Resources.pin_blue
        Me.picDestination.Location = New System.Drawing.Point(11, 157)
        Me.picDestination.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(16, 16)
        Me.picDestination.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDestination.TabIndex = 175
        Me.picDestination.TabStop = False
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.AutoSize = True
        Me.cmdBrowseSource.Location = New System.Drawing.Point(671, 31)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSource.TabIndex = 1
        Me.cmdBrowseSource.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseSource.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 13)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(74, 20)
        Me.KryptonLabel1.TabIndex = 172
        Me.KryptonLabel1.Values.Text = "Source file :"
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(33, 35)
        Me.txtSource.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(632, 20)
        Me.txtSource.TabIndex = 0
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.Color.Transparent
        Me.picSource.Image = My.Resources.Resources.pin_blue
        Me.picSource.Location = New System.Drawing.Point(11, 37)
        Me.picSource.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(16, 16)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSource.TabIndex = 171
        Me.picSource.TabStop = False
        '
        'picIconSmall
        '
        Me.picIconSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIconSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmall.Image = My.Resources.Resources.is_SimpleImageConvert
        Me.picIconSmall.Location = New System.Drawing.Point(50, 487)
        Me.picIconSmall.Name = "picIconSmall"
        Me.picIconSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmall.TabIndex = 168
        Me.picIconSmall.TabStop = False
        Me.picIconSmall.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(616, 494)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 494)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(560, 25)
        Me.cmdOk.TabIndex = 25
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SimpleImageConvert
        Me.picIcon.Location = New System.Drawing.Point(12, 487)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 167
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSimpleImageConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(739, 531)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSimpleImageConvert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SimpleImageConvert Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.panelCompression.ResumeLayout(False)
        Me.panelCompression.PerformLayout()
        CType(Me.cmbTiffCompression, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelQuality.ResumeLayout(False)
        Me.panelQuality.PerformLayout()
        CType(Me.picQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelICO.ResumeLayout(False)
        Me.panelICO.PerformLayout()
        Me.panelOptions.ResumeLayout(False)
        Me.panelOptions.PerformLayout()
        Me.panelRotate.ResumeLayout(False)
        Me.panelRotate.PerformLayout()
        CType(Me.cmbRotate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDestination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

    End Sub

    Friend WithEvents picIconSmall As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestination As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestination As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseSource As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSetVertical As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSetVertical As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetVertical As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSetHorizontal As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSetHorizontal As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetHorizontal As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSetHeight As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSetHeight As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetHeight As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSetWidth As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSetWidth As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetWidth As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblQuality As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtQuality As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picQuality As System.Windows.Forms.PictureBox
    Friend WithEvents lblQualityInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkKeep As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkUseGhostscript As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents panelQuality As System.Windows.Forms.Panel
    Friend WithEvents panelICO As System.Windows.Forms.Panel
    Friend WithEvents panelOptions As System.Windows.Forms.Panel
    Friend WithEvents opt32 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt16 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHeight As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picHeight As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtWidth As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picWidth As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTop As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTop As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtLeft As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLeft As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGetDimensions As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkNoResizeIfSmaller As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkNoResIfSmaller As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelCompression As Panel
    Friend WithEvents cmbTiffCompression As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAutoRotate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelRotate As Panel
    Friend WithEvents cmbRotate As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel21 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
