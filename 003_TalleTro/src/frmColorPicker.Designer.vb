<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColorPicker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColorPicker))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.panelBG = New System.Windows.Forms.Panel()
        Me.lblSampleText = New System.Windows.Forms.Label()
        Me.cmdBrowseTextColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTEXTcolor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBGcolor = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.panelBG.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.panelBG)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseTextColor)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtTEXTcolor)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseColor)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtBGcolor)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(352, 149)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(242, 121)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(107, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(3, 121)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(233, 25)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Values.Text = "&Ok"
        '
        'panelBG
        '
        Me.panelBG.BackColor = System.Drawing.Color.White
        Me.panelBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBG.Controls.Add(Me.lblSampleText)
        Me.panelBG.Location = New System.Drawing.Point(16, 69)
        Me.panelBG.Name = "panelBG"
        Me.panelBG.Size = New System.Drawing.Size(319, 42)
        Me.panelBG.TabIndex = 31
        '
        'lblSampleText
        '
        Me.lblSampleText.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleText.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblSampleText.Location = New System.Drawing.Point(3, 9)
        Me.lblSampleText.Name = "lblSampleText"
        Me.lblSampleText.Size = New System.Drawing.Size(311, 22)
        Me.lblSampleText.TabIndex = 0
        Me.lblSampleText.Text = "Sample Text"
        Me.lblSampleText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdBrowseTextColor
        '
        Me.cmdBrowseTextColor.Location = New System.Drawing.Point(311, 30)
        Me.cmdBrowseTextColor.Name = "cmdBrowseTextColor"
        Me.cmdBrowseTextColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseTextColor.TabIndex = 3
        Me.cmdBrowseTextColor.Values.Image = CType(resources.GetObject("cmdBrowseTextColor.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseTextColor.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(182, 12)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel3.TabIndex = 30
        Me.KryptonLabel3.Values.Text = "Text Color :"
        '
        'txtTEXTcolor
        '
        Me.txtTEXTcolor.Location = New System.Drawing.Point(186, 34)
        Me.txtTEXTcolor.Name = "txtTEXTcolor"
        Me.txtTEXTcolor.Size = New System.Drawing.Size(119, 20)
        Me.txtTEXTcolor.TabIndex = 2
        '
        'cmdBrowseColor
        '
        Me.cmdBrowseColor.Location = New System.Drawing.Point(141, 30)
        Me.cmdBrowseColor.Name = "cmdBrowseColor"
        Me.cmdBrowseColor.Size = New System.Drawing.Size(24, 24)
        Me.cmdBrowseColor.TabIndex = 1
        Me.cmdBrowseColor.Values.Image = CType(resources.GetObject("cmdBrowseColor.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseColor.Values.Text = ""
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(12, 12)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel2.TabIndex = 29
        Me.KryptonLabel2.Values.Text = "Background Color :"
        '
        'txtBGcolor
        '
        Me.txtBGcolor.Location = New System.Drawing.Point(16, 34)
        Me.txtBGcolor.Name = "txtBGcolor"
        Me.txtBGcolor.Size = New System.Drawing.Size(119, 20)
        Me.txtBGcolor.TabIndex = 0
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'frmColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmColorPicker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Colorpicker"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.panelBG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdBrowseTextColor As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTEXTcolor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseColor As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBGcolor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents panelBG As System.Windows.Forms.Panel
    Friend WithEvents lblSampleText As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
