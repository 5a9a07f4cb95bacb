<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryOutput2XML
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryOutput2XML))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.chkSQLserverXML = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkInlineXSD = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel32 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLschema = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseSchema = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel31 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonGroup1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(492, 190)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonAlternate
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.chkSQLserverXML)
        Me.KryptonGroup1.Panel.Controls.Add(Me.chkInlineXSD)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel32)
        Me.KryptonGroup1.Panel.Controls.Add(Me.txtXMLschema)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdBrowseSchema)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonLabel31)
        Me.KryptonGroup1.Panel.Controls.Add(Me.txtXMLfile)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdBrowseXML)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdCancel)
        Me.KryptonGroup1.Panel.Controls.Add(Me.cmdOk)
        Me.KryptonGroup1.Panel.Controls.Add(Me.picIcon)
        Me.KryptonGroup1.Size = New System.Drawing.Size(492, 190)
        Me.KryptonGroup1.TabIndex = 0
        '
        'chkSQLserverXML
        '
        Me.chkSQLserverXML.Location = New System.Drawing.Point(317, 58)
        Me.chkSQLserverXML.Name = "chkSQLserverXML"
        Me.chkSQLserverXML.Size = New System.Drawing.Size(129, 22)
        Me.chkSQLserverXML.TabIndex = 4
        Me.chkSQLserverXML.Values.Text = "Use SQLserver XML"
        '
        'chkInlineXSD
        '
        Me.chkInlineXSD.Location = New System.Drawing.Point(10, 58)
        Me.chkInlineXSD.Name = "chkInlineXSD"
        Me.chkInlineXSD.Size = New System.Drawing.Size(227, 22)
        Me.chkInlineXSD.TabIndex = 3
        Me.chkInlineXSD.Values.Text = "Include inline XSD schema in XML file"
        '
        'KryptonLabel32
        '
        Me.KryptonLabel32.Location = New System.Drawing.Point(6, 93)
        Me.KryptonLabel32.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel32.Name = "KryptonLabel32"
        Me.KryptonLabel32.Size = New System.Drawing.Size(202, 22)
        Me.KryptonLabel32.TabIndex = 200
        Me.KryptonLabel32.Values.Text = "XML schema output file (optional) :"
        '
        'txtXMLschema
        '
        Me.txtXMLschema.Location = New System.Drawing.Point(10, 115)
        Me.txtXMLschema.Name = "txtXMLschema"
        Me.txtXMLschema.Size = New System.Drawing.Size(436, 20)
        Me.txtXMLschema.TabIndex = 5
        '
        'cmdBrowseSchema
        '
        Me.cmdBrowseSchema.AutoSize = True
        Me.cmdBrowseSchema.Location = New System.Drawing.Point(452, 111)
        Me.cmdBrowseSchema.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseSchema.Name = "cmdBrowseSchema"
        Me.cmdBrowseSchema.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseSchema.TabIndex = 6
        Me.cmdBrowseSchema.Values.Image = CType(resources.GetObject("cmdBrowseSchema.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseSchema.Values.Text = ""
        '
        'KryptonLabel31
        '
        Me.KryptonLabel31.Location = New System.Drawing.Point(6, 10)
        Me.KryptonLabel31.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel31.Name = "KryptonLabel31"
        Me.KryptonLabel31.Size = New System.Drawing.Size(101, 22)
        Me.KryptonLabel31.TabIndex = 196
        Me.KryptonLabel31.Values.Text = "XML output file :"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(10, 32)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(436, 20)
        Me.txtXMLfile.TabIndex = 1
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(452, 28)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 2
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(327, 151)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(151, 25)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 151)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(273, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(10, 144)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 191
        Me.picIcon.TabStop = False
        '
        'frmQueryOutput2XML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(492, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmQueryOutput2XML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export to XML"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents KryptonGroup1 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents chkInlineXSD As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel32 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLschema As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseSchema As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel31 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdBrowseXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkSQLserverXML As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
