<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupProperties))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.txtDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.chkMultiLine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.panelOption = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdBrowseTextColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelBG = New System.Windows.Forms.Panel()
        Me.lblSampleText = New System.Windows.Forms.Label()
        Me.txtBGcolor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdDefault = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTEXTcolor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblTextlabel = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtData = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.panelOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelOption.SuspendLayout()
        Me.panelBG.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.txtDescription)
        Me.KryptonPanel.Controls.Add(Me.chkMultiLine)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.panelOption)
        Me.KryptonPanel.Controls.Add(Me.lblTextlabel)
        Me.KryptonPanel.Controls.Add(Me.txtData)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(353, 271)
        Me.KryptonPanel.TabIndex = 0
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 82)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(329, 23)
        Me.txtDescription.TabIndex = 1
        '
        'chkMultiLine
        '
        Me.chkMultiLine.Location = New System.Drawing.Point(270, 61)
        Me.chkMultiLine.Name = "chkMultiLine"
        Me.chkMultiLine.Size = New System.Drawing.Size(76, 20)
        Me.chkMultiLine.TabIndex = 2
        Me.chkMultiLine.Values.Text = "multi-line"
        Me.chkMultiLine.Visible = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(8, 59)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel1.TabIndex = 26
        Me.KryptonLabel1.Values.Text = "Description :"
        '
        'panelOption
        '
        Me.panelOption.Controls.Add(Me.cmdBrowseTextColor)
        Me.panelOption.Controls.Add(Me.panelBG)
        Me.panelOption.Controls.Add(Me.txtBGcolor)
        Me.panelOption.Controls.Add(Me.cmdDefault)
        Me.panelOption.Controls.Add(Me.KryptonLabel2)
        Me.panelOption.Controls.Add(Me.cmdBrowseColor)
        Me.panelOption.Controls.Add(Me.KryptonLabel3)
        Me.panelOption.Controls.Add(Me.txtTEXTcolor)
        Me.panelOption.Location = New System.Drawing.Point(3, 115)
        Me.panelOption.Name = "panelOption"
        Me.panelOption.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.panelOption.Size = New System.Drawing.Size(347, 111)
        Me.panelOption.TabIndex = 27
        '
        'cmdBrowseTextColor
        '
        Me.cmdBrowseTextColor.Location = New System.Drawing.Point(314, 24)
        Me.cmdBrowseTextColor.Name = "cmdBrowseTextColor"
        Me.cmdBrowseTextColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseTextColor.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdBrowseTextColor, "Select Color")
        Me.cmdBrowseTextColor.Values.Image = CType(resources.GetObject("cmdBrowseTextColor.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextColor.Values.Text = ""
        '
        'panelBG
        '
        Me.panelBG.BackColor = System.Drawing.Color.White
        Me.panelBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBG.Controls.Add(Me.lblSampleText)
        Me.panelBG.Location = New System.Drawing.Point(110, 58)
        Me.panelBG.Name = "panelBG"
        Me.panelBG.Size = New System.Drawing.Size(228, 42)
        Me.panelBG.TabIndex = 24
        '
        'lblSampleText
        '
        Me.lblSampleText.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleText.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblSampleText.Location = New System.Drawing.Point(3, 9)
        Me.lblSampleText.Name = "lblSampleText"
        Me.lblSampleText.Size = New System.Drawing.Size(220, 22)
        Me.lblSampleText.TabIndex = 0
        Me.lblSampleText.Text = "Sample Text"
        Me.lblSampleText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBGcolor
        '
        Me.txtBGcolor.Location = New System.Drawing.Point(18, 28)
        Me.txtBGcolor.Name = "txtBGcolor"
        Me.txtBGcolor.Size = New System.Drawing.Size(119, 23)
        Me.txtBGcolor.TabIndex = 3
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(18, 58)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(83, 42)
        Me.cmdDefault.TabIndex = 7
        Me.cmdDefault.Values.Text = "&Default"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(14, 6)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel2.TabIndex = 22
        Me.KryptonLabel2.Values.Text = "Background Color :"
        '
        'cmdBrowseColor
        '
        Me.cmdBrowseColor.Location = New System.Drawing.Point(143, 24)
        Me.cmdBrowseColor.Name = "cmdBrowseColor"
        Me.cmdBrowseColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseColor.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdBrowseColor, "Select Color")
        Me.cmdBrowseColor.Values.Image = CType(resources.GetObject("cmdBrowseColor.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseColor.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(185, 6)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel3.TabIndex = 23
        Me.KryptonLabel3.Values.Text = "Text Color :"
        '
        'txtTEXTcolor
        '
        Me.txtTEXTcolor.Location = New System.Drawing.Point(189, 28)
        Me.txtTEXTcolor.Name = "txtTEXTcolor"
        Me.txtTEXTcolor.Size = New System.Drawing.Size(119, 23)
        Me.txtTEXTcolor.TabIndex = 5
        '
        'lblTextlabel
        '
        Me.lblTextlabel.Location = New System.Drawing.Point(8, 10)
        Me.lblTextlabel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblTextlabel.Name = "lblTextlabel"
        Me.lblTextlabel.Size = New System.Drawing.Size(87, 20)
        Me.lblTextlabel.TabIndex = 6
        Me.lblTextlabel.Values.Text = "Group Name :"
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(12, 33)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(329, 23)
        Me.txtData.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(251, 235)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(12, 235)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(233, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'frmGroupProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(353, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmGroupProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.panelOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOption.ResumeLayout(False)
        Me.panelOption.PerformLayout()
        Me.panelBG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblTextlabel As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtData As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdDefault As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdBrowseTextColor As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTEXTcolor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseColor As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBGcolor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents panelBG As System.Windows.Forms.Panel
    Friend WithEvents lblSampleText As System.Windows.Forms.Label
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkMultiLine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelOption As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
