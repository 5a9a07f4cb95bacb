' Stand-in for the Krypton Toolkit controls: each is the matching Windows Forms control, which does the drawing,
' input and events; the Krypton style members are holders (see Palette.vb).

Public Class KryptonLabel
    Inherits Label

    Public Sub New()
        AutoSize = True
    End Sub

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public ReadOnly Property StateNormal As New PaletteState(Me)
    Public Property LabelStyle As LabelStyle
End Class

Public Class KryptonLinkLabel
    Inherits LinkLabel

    Public Sub New()
        AutoSize = True
    End Sub

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public Property LabelStyle As LabelStyle

    Public Shadows Property LinkBehavior As KryptonLinkBehavior
        Get
            Return CType(MyBase.LinkBehavior, KryptonLinkBehavior)
        End Get
        Set(value As KryptonLinkBehavior)
            MyBase.LinkBehavior = CType(value, LinkBehavior)
        End Set
    End Property
End Class

Public Class KryptonButton
    Inherits Button

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public Property ButtonStyle As ButtonStyle
End Class

Public Class KryptonCheckBox
    Inherits CheckBox

    Public Sub New()
        AutoSize = True
    End Sub

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public ReadOnly Property StateNormal As New PaletteState(Me)
    Public Property LabelStyle As LabelStyle
End Class

Public Class KryptonRadioButton
    Inherits RadioButton

    Public Sub New()
        AutoSize = True
    End Sub

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public Property LabelStyle As LabelStyle
End Class

Public Class KryptonTextBox
    Inherits TextBox

    Public ReadOnly Property StateCommon As New PaletteState(Me)

    ' The inner text box: here the control itself.
    Public ReadOnly Property TextBox As TextBox
        Get
            Return Me
        End Get
    End Property
End Class

Public Class KryptonComboBox
    Inherits ComboBox
    Implements ISupportInitialize

    Public ReadOnly Property StateCommon As New PaletteState(Me)

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonNumericUpDown
    Inherits NumericUpDown
End Class

Public Class KryptonListBox
    Inherits ListBox

    Public ReadOnly Property StateCommon As New PaletteState(Me)

    ' The inner list box: here the control itself.
    Public ReadOnly Property ListBox As ListBox
        Get
            Return Me
        End Get
    End Property
End Class

Public Class KryptonCheckedListBox
    Inherits CheckedListBox
End Class

' An item of a Krypton list: the list shows ShortText.
Public Class KryptonListItem
    Inherits Component

    Public Property ShortText As String = ""
    Public Property LongText As String = ""
    Public Property Image As Image

    Public Overrides Function ToString() As String
        Return ShortText
    End Function
End Class

Public Class KryptonTreeView
    Inherits TreeView
End Class

Public Class KryptonPanel
    Inherits Panel
    Implements ISupportInitialize

    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public Property PanelBackStyle As PaletteBackStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

' A bordered container whose children go on its Panel.
Public Class KryptonGroup
    Inherits Panel
    Implements ISupportInitialize

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        Controls.Add(Panel)
    End Sub

    Public ReadOnly Property Panel As New KryptonPanel() With {.Dock = DockStyle.Fill}
    Public Property GroupBackStyle As PaletteBackStyle
    Public Property GroupBorderStyle As PaletteBorderStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

' A group box (Values.Heading is its caption) whose children go on its Panel.
Public Class KryptonGroupBox
    Inherits GroupBox
    Implements ISupportInitialize

    Public Sub New()
        Controls.Add(Panel)
    End Sub

    Public ReadOnly Property Panel As New KryptonPanel() With {.Dock = DockStyle.Fill}
    Public ReadOnly Property Values As New ContentValues(Me)
    Public Property GroupBackStyle As PaletteBackStyle
    Public Property CaptionStyle As LabelStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

' A heading bar: Values.Heading is its text.
Public Class KryptonHeader
    Inherits Label

    Public Sub New()
        TextAlign = ContentAlignment.MiddleLeft
        Font = New Font(Font, FontStyle.Bold)
        BorderStyle = BorderStyle.FixedSingle
    End Sub

    Public ReadOnly Property Values As New ContentValues(Me)
    Public ReadOnly Property StateCommon As New PaletteState(Me)
    Public Property HeaderStyle As HeaderStyle
End Class

' A heading bar above and one below a Panel that holds the children.
Public Class KryptonHeaderGroup
    Inherits Panel
    Implements ISupportInitialize

    Private ReadOnly _primary As New KryptonHeader() With {.Dock = DockStyle.Top, .Height = 24}
    Private ReadOnly _secondary As New KryptonHeader() With {.Dock = DockStyle.Bottom, .Height = 24}

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        Controls.Add(Panel)
        Controls.Add(_secondary)
        Controls.Add(_primary)
        ValuesPrimary = _primary.Values
        ValuesSecondary = _secondary.Values
    End Sub

    Public ReadOnly Property Panel As New KryptonPanel() With {.Dock = DockStyle.Fill}
    Public ReadOnly Property ValuesPrimary As ContentValues
    Public ReadOnly Property ValuesSecondary As ContentValues
    Public Property HeaderStylePrimary As HeaderStyle

    Public Property HeaderVisiblePrimary As Boolean
        Get
            Return _primary.Visible
        End Get
        Set(value As Boolean)
            _primary.Visible = value
        End Set
    End Property

    Public Property HeaderVisibleSecondary As Boolean
        Get
            Return _secondary.Visible
        End Get
        Set(value As Boolean)
            _secondary.Visible = value
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

' A split container; its Panel1 and Panel2 are panels filling the two sides.
Public Class KryptonSplitContainer
    Inherits SplitContainer

    Public Sub New()
        MyBase.Panel1.Controls.Add(Panel1)
        MyBase.Panel2.Controls.Add(Panel2)
    End Sub

    Public Shadows ReadOnly Property Panel1 As New KryptonPanel() With {.Dock = DockStyle.Fill}
    Public Shadows ReadOnly Property Panel2 As New KryptonPanel() With {.Dock = DockStyle.Fill}
    Public Property SeparatorStyle As SeparatorStyle
End Class

Public Class KryptonDataGridView
    Inherits DataGridView

    Public ReadOnly Property StateCommon As New PaletteState(Me)
End Class

Public Class KryptonDataGridViewTextBoxColumn
    Inherits DataGridViewTextBoxColumn
End Class

Public Class KryptonDataGridViewCheckBoxColumn
    Inherits DataGridViewCheckBoxColumn
End Class

Public Class KryptonDataGridViewButtonColumn
    Inherits DataGridViewButtonColumn
End Class

Public Class KryptonForm
    Inherits Form
End Class

' Holds the palette the application chose; drawing stays with Windows Forms.
Public Class KryptonManager
    Inherits Component

    Public Sub New()
    End Sub

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    Public Property GlobalPaletteMode As PaletteModeManager
    Public Property GlobalPalette As KryptonPalette
End Class

Public Class KryptonPalette
    Inherits Component

    Private _settings As Byte()

    ' Palette settings the user saved; kept as given, they choose no drawing here.
    Public Sub Import(data As Byte())
        _settings = data
    End Sub
End Class

Public Class KryptonContextMenuItems
    Inherits Component
End Class

Public Class KryptonContextMenuItem
    Inherits Component

    Public Property Text As String
End Class
