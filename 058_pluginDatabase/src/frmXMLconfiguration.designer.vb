<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXMLconfiguration
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXMLconfiguration))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdImportXML = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtTag = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ksMain = New System.Windows.Forms.SplitContainer()
        Me.ksTop = New System.Windows.Forms.SplitContainer()
        Me.KryptonHeaderGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.lstTables = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonHeaderGroup2 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.lstColumns = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonHeaderGroup3 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.lstConfig = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.cmdDelete = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdLeft = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdInsert = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdRight = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdChange = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdAdd = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.ksMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ksMain.SuspendLayout()
        CType(Me.ksTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ksTop.SuspendLayout()
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup1.Panel.SuspendLayout()
        Me.KryptonHeaderGroup1.SuspendLayout()
        CType(Me.KryptonHeaderGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup2.Panel.SuspendLayout()
        Me.KryptonHeaderGroup2.SuspendLayout()
        CType(Me.KryptonHeaderGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup3.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup3.Panel.SuspendLayout()
        Me.KryptonHeaderGroup3.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdImportXML)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdClear)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.txtTag)
        Me.KryptonPanel.Controls.Add(Me.ksMain)
        Me.KryptonPanel.Controls.Add(Me.cmdDelete)
        Me.KryptonPanel.Controls.Add(Me.cmdLeft)
        Me.KryptonPanel.Controls.Add(Me.cmdInsert)
        Me.KryptonPanel.Controls.Add(Me.cmdRight)
        Me.KryptonPanel.Controls.Add(Me.cmdChange)
        Me.KryptonPanel.Controls.Add(Me.cmdAdd)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(731, 523)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdImportXML
        '
        Me.cmdImportXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImportXML.AutoSize = True
        Me.cmdImportXML.Location = New System.Drawing.Point(536, 455)
        Me.cmdImportXML.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdImportXML.Name = "cmdImportXML"
        Me.cmdImportXML.Size = New System.Drawing.Size(25, 25)
        Me.cmdImportXML.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.cmdImportXML, "Import XML file")
        Me.cmdImportXML.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdImportXML.Values.Text = ""
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel1.Location = New System.Drawing.Point(12, 429)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(64, 20)
        Me.KryptonLabel1.TabIndex = 130
        Me.KryptonLabel1.Values.Text = "XML Tag :"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(12, 486)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(521, 25)
        Me.cmdOk.TabIndex = 137
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(629, 455)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(90, 25)
        Me.cmdClear.TabIndex = 136
        Me.cmdClear.Values.Text = "Clear"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(539, 486)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(180, 25)
        Me.cmdCancel.TabIndex = 138
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'txtTag
        '
        Me.txtTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTag.Location = New System.Drawing.Point(82, 429)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(637, 20)
        Me.txtTag.TabIndex = 128
        '
        'ksMain
        '
        Me.ksMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ksMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.ksMain.Location = New System.Drawing.Point(12, 12)
        Me.ksMain.Name = "ksMain"
        Me.ksMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'ksMain.Panel1
        '
        Me.ksMain.Panel1.Controls.Add(Me.ksTop)
        '
        'ksMain.Panel2
        '
        Me.ksMain.Panel2.Controls.Add(Me.KryptonHeaderGroup3)
        Me.ksMain.Size = New System.Drawing.Size(707, 411)
        Me.ksMain.SplitterDistance = 100
        Me.ksMain.TabIndex = 121
        '
        'ksTop
        '
        Me.ksTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.ksTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ksTop.Location = New System.Drawing.Point(0, 0)
        Me.ksTop.Name = "ksTop"
        '
        'ksTop.Panel1
        '
        Me.ksTop.Panel1.Controls.Add(Me.KryptonHeaderGroup1)
        '
        'ksTop.Panel2
        '
        Me.ksTop.Panel2.Controls.Add(Me.KryptonHeaderGroup2)
        Me.ksTop.Size = New System.Drawing.Size(707, 100)
        Me.ksTop.SplitterDistance = 350
        Me.ksTop.TabIndex = 0
        '
        'KryptonHeaderGroup1
        '
        Me.KryptonHeaderGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonHeaderGroup1.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeaderGroup1.HeaderVisibleSecondary = False
        Me.KryptonHeaderGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeaderGroup1.Name = "KryptonHeaderGroup1"
        '
        'KryptonHeaderGroup1.Panel
        '
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.lstTables)
        Me.KryptonHeaderGroup1.Size = New System.Drawing.Size(350, 100)
        Me.KryptonHeaderGroup1.TabIndex = 0
        Me.KryptonHeaderGroup1.ValuesPrimary.Heading = "Tables"
        Me.KryptonHeaderGroup1.ValuesPrimary.Image = CType(resources.GetObject("KryptonHeaderGroup1.ValuesPrimary.Image"), System.Drawing.Image)
        '
        'lstTables
        '
        Me.lstTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTables.Location = New System.Drawing.Point(0, 0)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(348, 77)
        Me.lstTables.Sorted = True
        Me.lstTables.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lstTables, "Double-click entry to add to XML Tag")
        '
        'KryptonHeaderGroup2
        '
        Me.KryptonHeaderGroup2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonHeaderGroup2.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeaderGroup2.HeaderVisibleSecondary = False
        Me.KryptonHeaderGroup2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeaderGroup2.Name = "KryptonHeaderGroup2"
        '
        'KryptonHeaderGroup2.Panel
        '
        Me.KryptonHeaderGroup2.Panel.Controls.Add(Me.lstColumns)
        Me.KryptonHeaderGroup2.Size = New System.Drawing.Size(352, 100)
        Me.KryptonHeaderGroup2.TabIndex = 1
        Me.KryptonHeaderGroup2.ValuesPrimary.Heading = "Columns"
        Me.KryptonHeaderGroup2.ValuesPrimary.Image = CType(resources.GetObject("KryptonHeaderGroup2.ValuesPrimary.Image"), System.Drawing.Image)
        '
        'lstColumns
        '
        Me.lstColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstColumns.Location = New System.Drawing.Point(0, 0)
        Me.lstColumns.Name = "lstColumns"
        Me.lstColumns.Size = New System.Drawing.Size(350, 77)
        Me.lstColumns.Sorted = True
        Me.lstColumns.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.lstColumns, "Double-click entry to add to XML Tag")
        '
        'KryptonHeaderGroup3
        '
        Me.KryptonHeaderGroup3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonHeaderGroup3.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonHeaderGroup3.HeaderVisibleSecondary = False
        Me.KryptonHeaderGroup3.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeaderGroup3.Name = "KryptonHeaderGroup3"
        '
        'KryptonHeaderGroup3.Panel
        '
        Me.KryptonHeaderGroup3.Panel.Controls.Add(Me.lstConfig)
        Me.KryptonHeaderGroup3.Size = New System.Drawing.Size(707, 306)
        Me.KryptonHeaderGroup3.TabIndex = 1
        Me.KryptonHeaderGroup3.ValuesPrimary.Heading = "XML Configuration"
        Me.KryptonHeaderGroup3.ValuesPrimary.Image = CType(resources.GetObject("KryptonHeaderGroup3.ValuesPrimary.Image"), System.Drawing.Image)
        '
        'lstConfig
        '
        Me.lstConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstConfig.Location = New System.Drawing.Point(0, 0)
        Me.lstConfig.Name = "lstConfig"
        Me.lstConfig.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstConfig.Size = New System.Drawing.Size(705, 283)
        Me.lstConfig.StateCommon.Border.Draw = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.lstConfig.StateCommon.Border.DrawBorders = CType((((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Left) _
                    Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Right), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.lstConfig.TabIndex = 0
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(440, 455)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 25)
        Me.cmdDelete.TabIndex = 134
        Me.cmdDelete.Values.Text = "Delete"
        '
        'cmdLeft
        '
        Me.cmdLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLeft.Location = New System.Drawing.Point(12, 455)
        Me.cmdLeft.Name = "cmdLeft"
        Me.cmdLeft.Size = New System.Drawing.Size(58, 25)
        Me.cmdLeft.TabIndex = 129
        Me.ToolTip1.SetToolTip(Me.cmdLeft, "Move Selected Line Left")
        Me.cmdLeft.Values.Text = "<<"
        '
        'cmdInsert
        '
        Me.cmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInsert.Location = New System.Drawing.Point(344, 455)
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.Size = New System.Drawing.Size(90, 25)
        Me.cmdInsert.TabIndex = 133
        Me.cmdInsert.Values.Text = "Insert"
        '
        'cmdRight
        '
        Me.cmdRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRight.Location = New System.Drawing.Point(76, 455)
        Me.cmdRight.Name = "cmdRight"
        Me.cmdRight.Size = New System.Drawing.Size(58, 25)
        Me.cmdRight.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.cmdRight, "Move Selected Line Right")
        Me.cmdRight.Values.Text = ">>"
        '
        'cmdChange
        '
        Me.cmdChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChange.Location = New System.Drawing.Point(248, 455)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(90, 25)
        Me.cmdChange.TabIndex = 132
        Me.cmdChange.Values.Text = "Change"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(152, 455)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(90, 25)
        Me.cmdAdd.TabIndex = 131
        Me.cmdAdd.Values.Text = "Add"
        '
        'frmXMLconfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(731, 523)
        Me.Controls.Add(Me.KryptonPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmXMLconfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XML Output Configuration"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.ksMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ksMain.ResumeLayout(False)
        CType(Me.ksTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ksTop.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.Panel.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup2.Panel.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup2.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup3.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup3.Panel.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ksMain As System.Windows.Forms.SplitContainer
    Friend WithEvents ksTop As System.Windows.Forms.SplitContainer
    Friend WithEvents KryptonHeaderGroup1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KryptonHeaderGroup2 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KryptonHeaderGroup3 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents cmdLeft As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lstConfig As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents cmdDelete As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdInsert As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdChange As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdRight As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtTag As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lstTables As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents lstColumns As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents cmdImportXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
