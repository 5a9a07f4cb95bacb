<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandXMLimport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandXMLimport))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkAddBrackets = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.listTables = New ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdImportTables = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbOutputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picOutputHandle = New System.Windows.Forms.PictureBox()
        Me.picMode = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbMode = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdBrowseXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picXMLfile = New System.Windows.Forms.PictureBox()
        Me.txtColumnNamePrefix = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtXMLfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picColumnNamePrefix = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkSaveRelations = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtTablenamePrefix = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdBrowseRelationsInfo = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picTablenamePrefix = New System.Windows.Forms.PictureBox()
        Me.picRelationsInfo = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtRelationsInfo = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDatatype = New System.Windows.Forms.PictureBox()
        Me.cmbDatatype = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOutputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputHandle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picColumnNamePrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTablenamePrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRelationsInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDatatype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDatatype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkAddBrackets)
        Me.KryptonPanel.Controls.Add(Me.cmdClear)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.listTables)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdImportTables)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.cmbOutputHandle)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.picOutputHandle)
        Me.KryptonPanel.Controls.Add(Me.picMode)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmbMode)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseXML)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.picXMLfile)
        Me.KryptonPanel.Controls.Add(Me.txtColumnNamePrefix)
        Me.KryptonPanel.Controls.Add(Me.txtXMLfile)
        Me.KryptonPanel.Controls.Add(Me.picColumnNamePrefix)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.chkSaveRelations)
        Me.KryptonPanel.Controls.Add(Me.txtTablenamePrefix)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseRelationsInfo)
        Me.KryptonPanel.Controls.Add(Me.picTablenamePrefix)
        Me.KryptonPanel.Controls.Add(Me.picRelationsInfo)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.txtRelationsInfo)
        Me.KryptonPanel.Controls.Add(Me.picDatatype)
        Me.KryptonPanel.Controls.Add(Me.cmbDatatype)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(461, 488)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkAddBrackets
        '
        Me.chkAddBrackets.Checked = True
        Me.chkAddBrackets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddBrackets.Location = New System.Drawing.Point(280, 376)
        Me.chkAddBrackets.Name = "chkAddBrackets"
        Me.chkAddBrackets.Size = New System.Drawing.Size(141, 20)
        Me.chkAddBrackets.TabIndex = 11
        Me.chkAddBrackets.Values.Text = "Enclose columns in [ ]"
        '
        'cmdClear
        '
        Me.cmdClear.AutoSize = True
        Me.cmdClear.Location = New System.Drawing.Point(424, 153)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(25, 24)
        Me.cmdClear.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear")
        Me.cmdClear.Values.Image = CType(resources.GetObject("cmdClear.Values.Image"), System.Drawing.Image)
        Me.cmdClear.Values.Text = ""
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 444)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 123
        Me.picIcon.TabStop = False
        '
        'listTables
        '
        Me.listTables.Location = New System.Drawing.Point(33, 123)
        Me.listTables.Name = "listTables"
        Me.listTables.Size = New System.Drawing.Size(385, 142)
        Me.listTables.Sorted = True
        Me.listTables.TabIndex = 4
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(49, 451)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(259, 25)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdImportTables
        '
        Me.cmdImportTables.AutoSize = True
        Me.cmdImportTables.Location = New System.Drawing.Point(424, 123)
        Me.cmdImportTables.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdImportTables.Name = "cmdImportTables"
        Me.cmdImportTables.Size = New System.Drawing.Size(25, 24)
        Me.cmdImportTables.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdImportTables, "Import tables from XML file")
        Me.cmdImportTables.Values.Image = CType(resources.GetObject("cmdImportTables.Values.Image"), System.Drawing.Image)
        Me.cmdImportTables.Values.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(314, 451)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(135, 25)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(29, 101)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(313, 20)
        Me.KryptonLabel7.TabIndex = 199
        Me.KryptonLabel7.Values.Text = "Select tables to import (if empty then all are imported) :"
        '
        'cmbOutputHandle
        '
        Me.cmbOutputHandle.DropDownWidth = 207
        Me.cmbOutputHandle.Location = New System.Drawing.Point(33, 293)
        Me.cmbOutputHandle.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbOutputHandle.Name = "cmbOutputHandle"
        Me.cmbOutputHandle.Size = New System.Drawing.Size(214, 21)
        Me.cmbOutputHandle.Sorted = True
        Me.cmbOutputHandle.TabIndex = 7
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(82, 61)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(97, 20)
        Me.KryptonLabel6.TabIndex = 197
        Me.KryptonLabel6.Values.Text = "XmlReadMode :"
        '
        'picOutputHandle
        '
        Me.picOutputHandle.BackColor = System.Drawing.Color.Transparent
        Me.picOutputHandle.Image = My.Resources.Resources.pin_blue
        Me.picOutputHandle.Location = New System.Drawing.Point(11, 296)
        Me.picOutputHandle.Name = "picOutputHandle"
        Me.picOutputHandle.Size = New System.Drawing.Size(16, 16)
        Me.picOutputHandle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputHandle.TabIndex = 177
        Me.picOutputHandle.TabStop = False
        '
        'picMode
        '
        Me.picMode.BackColor = System.Drawing.Color.Transparent
        Me.picMode.Image = My.Resources.Resources.pin_blue
        Me.picMode.Location = New System.Drawing.Point(182, 62)
        Me.picMode.Name = "picMode"
        Me.picMode.Size = New System.Drawing.Size(16, 16)
        Me.picMode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMode.TabIndex = 196
        Me.picMode.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(29, 271)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(121, 20)
        Me.KryptonLabel1.TabIndex = 178
        Me.KryptonLabel1.Values.Text = "Destination Handle :"
        '
        'cmbMode
        '
        Me.cmbMode.DropDownWidth = 207
        Me.cmbMode.Items.AddRange(New Object() {"Auto", "DiffGram", "Fragment", "InferSchema"})
        Me.cmbMode.Location = New System.Drawing.Point(204, 60)
        Me.cmbMode.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(214, 21)
        Me.cmbMode.Sorted = True
        Me.cmbMode.TabIndex = 3
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.AutoSize = True
        Me.cmdBrowseXML.Location = New System.Drawing.Point(424, 30)
        Me.cmdBrowseXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseXML.TabIndex = 2
        Me.cmdBrowseXML.Values.Image = CType(resources.GetObject("cmdBrowseXML.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseXML.Values.Text = ""
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(276, 327)
        Me.KryptonLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel5.TabIndex = 194
        Me.KryptonLabel5.Values.Text = "Column name prefix :"
        '
        'picXMLfile
        '
        Me.picXMLfile.BackColor = System.Drawing.Color.Transparent
        Me.picXMLfile.Image = My.Resources.Resources.pin_blue
        Me.picXMLfile.Location = New System.Drawing.Point(11, 36)
        Me.picXMLfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picXMLfile.Name = "picXMLfile"
        Me.picXMLfile.Size = New System.Drawing.Size(16, 16)
        Me.picXMLfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLfile.TabIndex = 179
        Me.picXMLfile.TabStop = False
        '
        'txtColumnNamePrefix
        '
        Me.txtColumnNamePrefix.Location = New System.Drawing.Point(280, 349)
        Me.txtColumnNamePrefix.Name = "txtColumnNamePrefix"
        Me.txtColumnNamePrefix.Size = New System.Drawing.Size(169, 20)
        Me.txtColumnNamePrefix.TabIndex = 10
        Me.txtColumnNamePrefix.Text = "i_"
        '
        'txtXMLfile
        '
        Me.txtXMLfile.Location = New System.Drawing.Point(33, 34)
        Me.txtXMLfile.Name = "txtXMLfile"
        Me.txtXMLfile.Size = New System.Drawing.Size(385, 20)
        Me.txtXMLfile.TabIndex = 1
        '
        'picColumnNamePrefix
        '
        Me.picColumnNamePrefix.BackColor = System.Drawing.Color.Transparent
        Me.picColumnNamePrefix.Image = My.Resources.Resources.pin_blue
        Me.picColumnNamePrefix.Location = New System.Drawing.Point(258, 351)
        Me.picColumnNamePrefix.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picColumnNamePrefix.Name = "picColumnNamePrefix"
        Me.picColumnNamePrefix.Size = New System.Drawing.Size(16, 16)
        Me.picColumnNamePrefix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picColumnNamePrefix.TabIndex = 193
        Me.picColumnNamePrefix.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(29, 12)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel2.TabIndex = 181
        Me.KryptonLabel2.Values.Text = "Xml file :"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(29, 327)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(114, 20)
        Me.KryptonLabel4.TabIndex = 191
        Me.KryptonLabel4.Values.Text = "Table name prefix :"
        '
        'chkSaveRelations
        '
        Me.chkSaveRelations.Location = New System.Drawing.Point(34, 386)
        Me.chkSaveRelations.Name = "chkSaveRelations"
        Me.chkSaveRelations.Size = New System.Drawing.Size(139, 20)
        Me.chkSaveRelations.TabIndex = 12
        Me.chkSaveRelations.Values.Text = "Save relations to file :"
        '
        'txtTablenamePrefix
        '
        Me.txtTablenamePrefix.Location = New System.Drawing.Point(33, 349)
        Me.txtTablenamePrefix.Name = "txtTablenamePrefix"
        Me.txtTablenamePrefix.Size = New System.Drawing.Size(214, 20)
        Me.txtTablenamePrefix.TabIndex = 9
        Me.txtTablenamePrefix.Text = "XmlImport_"
        '
        'cmdBrowseRelationsInfo
        '
        Me.cmdBrowseRelationsInfo.AutoSize = True
        Me.cmdBrowseRelationsInfo.Enabled = False
        Me.cmdBrowseRelationsInfo.Location = New System.Drawing.Point(424, 408)
        Me.cmdBrowseRelationsInfo.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseRelationsInfo.Name = "cmdBrowseRelationsInfo"
        Me.cmdBrowseRelationsInfo.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseRelationsInfo.TabIndex = 14
        Me.cmdBrowseRelationsInfo.Values.Image = CType(resources.GetObject("cmdBrowseRelationsInfo.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseRelationsInfo.Values.Text = ""
        '
        'picTablenamePrefix
        '
        Me.picTablenamePrefix.BackColor = System.Drawing.Color.Transparent
        Me.picTablenamePrefix.Image = My.Resources.Resources.pin_blue
        Me.picTablenamePrefix.Location = New System.Drawing.Point(11, 351)
        Me.picTablenamePrefix.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTablenamePrefix.Name = "picTablenamePrefix"
        Me.picTablenamePrefix.Size = New System.Drawing.Size(16, 16)
        Me.picTablenamePrefix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTablenamePrefix.TabIndex = 190
        Me.picTablenamePrefix.TabStop = False
        '
        'picRelationsInfo
        '
        Me.picRelationsInfo.BackColor = System.Drawing.Color.Transparent
        Me.picRelationsInfo.Enabled = False
        Me.picRelationsInfo.Image = My.Resources.Resources.pin_blue
        Me.picRelationsInfo.Location = New System.Drawing.Point(11, 414)
        Me.picRelationsInfo.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRelationsInfo.Name = "picRelationsInfo"
        Me.picRelationsInfo.Size = New System.Drawing.Size(16, 16)
        Me.picRelationsInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRelationsInfo.TabIndex = 185
        Me.picRelationsInfo.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(275, 271)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(156, 20)
        Me.KryptonLabel3.TabIndex = 188
        Me.KryptonLabel3.Values.Text = "Datatype for string values :"
        '
        'txtRelationsInfo
        '
        Me.txtRelationsInfo.Enabled = False
        Me.txtRelationsInfo.Location = New System.Drawing.Point(33, 412)
        Me.txtRelationsInfo.Name = "txtRelationsInfo"
        Me.txtRelationsInfo.Size = New System.Drawing.Size(385, 20)
        Me.txtRelationsInfo.TabIndex = 13
        '
        'picDatatype
        '
        Me.picDatatype.BackColor = System.Drawing.Color.Transparent
        Me.picDatatype.Image = My.Resources.Resources.pin_blue
        Me.picDatatype.Location = New System.Drawing.Point(258, 296)
        Me.picDatatype.Name = "picDatatype"
        Me.picDatatype.Size = New System.Drawing.Size(16, 16)
        Me.picDatatype.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatatype.TabIndex = 187
        Me.picDatatype.TabStop = False
        '
        'cmbDatatype
        '
        Me.cmbDatatype.DropDownWidth = 207
        Me.cmbDatatype.Items.AddRange(New Object() {"varchar(255)", "varchar(MAX)", "memo"})
        Me.cmbDatatype.Location = New System.Drawing.Point(280, 293)
        Me.cmbDatatype.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.cmbDatatype.Name = "cmbDatatype"
        Me.cmbDatatype.Size = New System.Drawing.Size(169, 21)
        Me.cmbDatatype.TabIndex = 8
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandXMLimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(461, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandXMLimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XMLimport Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOutputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputHandle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picColumnNamePrefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTablenamePrefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRelationsInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDatatype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDatatype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' Deze aanroep is vereist door de Windows Form Designer.
        InitializeComponent()

        ' Voeg eventuele initialisaties toe na de InitializeComponent() aanroep.

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picOutputHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbOutputHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXMLfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picXMLfile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtRelationsInfo As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRelationsInfo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseRelationsInfo As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkSaveRelations As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDatatype As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDatatype As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtColumnNamePrefix As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picColumnNamePrefix As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTablenamePrefix As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTablenamePrefix As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMode As System.Windows.Forms.PictureBox
    Friend WithEvents cmbMode As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdImportTables As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents listTables As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkAddBrackets As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
