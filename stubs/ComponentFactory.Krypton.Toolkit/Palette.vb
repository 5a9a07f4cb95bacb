' Stand-in for the Krypton Toolkit palette and values objects (StateCommon, Values...): plain holders that pass
' text, image, font and colours on to the Windows Forms control that owns them.

Public Class PaletteText
    Private ReadOnly _owner As Control
    Private _font As Font
    Private _color1 As Color

    Public Sub New(Optional owner As Control = Nothing)
        _owner = owner
    End Sub

    Public Property Font As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            _font = value
            If _owner IsNot Nothing AndAlso value IsNot Nothing Then _owner.Font = value
        End Set
    End Property

    Public Property Color1 As Color
        Get
            Return _color1
        End Get
        Set(value As Color)
            _color1 = value
            If _owner IsNot Nothing Then _owner.ForeColor = value
        End Set
    End Property

    Public Property Color2 As Color
    Public Property TextH As PaletteRelativeAlign = PaletteRelativeAlign.Inherit
    Public Property TextV As PaletteRelativeAlign = PaletteRelativeAlign.Inherit
    Public Property MultiLineH As PaletteRelativeAlign = PaletteRelativeAlign.Inherit
End Class

Public Class PaletteContentImage
    Public Property ImageH As PaletteRelativeAlign = PaletteRelativeAlign.Inherit
End Class

Public Class PaletteContent
    Public Sub New(Optional owner As Control = Nothing)
        ShortText = New PaletteText(owner)
    End Sub

    Public ReadOnly Property ShortText As PaletteText
    Public ReadOnly Property Image As New PaletteContentImage()
    Public Property Padding As Padding = New Padding(-1)
    Public Property AdjacentGap As Integer = -1
    Public Property DrawFocus As InheritBool

    Public Property Font As Font
        Get
            Return ShortText.Font
        End Get
        Set(value As Font)
            ShortText.Font = value
        End Set
    End Property
End Class

Public Class PaletteBack
    Private ReadOnly _owner As Control
    Private _color1 As Color

    Public Sub New(Optional owner As Control = Nothing)
        _owner = owner
    End Sub

    Public Property Color1 As Color
        Get
            Return _color1
        End Get
        Set(value As Color)
            _color1 = value
            If _owner IsNot Nothing Then _owner.BackColor = value
        End Set
    End Property

    Public Property Color2 As Color
    Public Property ColorStyle As PaletteColorStyle
End Class

Public Class PaletteBorder
    Public Property DrawBorders As PaletteDrawBorders = PaletteDrawBorders.All
    Public Property Draw As InheritBool
End Class

' One holder for every StateCommon/StateNormal/... path the forms set.
Public Class PaletteState
    Private ReadOnly _owner As Control
    Private _image As Image
    Private ReadOnly _sub As New Dictionary(Of String, PaletteState)

    Public Sub New(Optional owner As Control = Nothing)
        _owner = owner
        Back = New PaletteBack(owner)
        Content = New PaletteContent(owner)
        ShortText = Content.ShortText
    End Sub

    Public ReadOnly Property Back As PaletteBack
    Public ReadOnly Property Border As New PaletteBorder()
    Public ReadOnly Property Content As PaletteContent
    Public ReadOnly Property ShortText As PaletteText
    Public Property Padding As Padding = New Padding(-1)
    Public Property ImageStyle As PaletteImageStyle
    Public Property BackStyle As PaletteBackStyle

    Public Property Color1 As Color
        Get
            Return Back.Color1
        End Get
        Set(value As Color)
            Back.Color1 = value
        End Set
    End Property

    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            _image = value
            If _owner IsNot Nothing Then _owner.BackgroundImage = value
        End Set
    End Property

    Private Function [Sub](name As String) As PaletteState
        If Not _sub.ContainsKey(name) Then _sub(name) = New PaletteState()
        Return _sub(name)
    End Function

    Public ReadOnly Property Tab As PaletteState
        Get
            Return [Sub]("Tab")
        End Get
    End Property

    Public ReadOnly Property RibbonTab As PaletteState
        Get
            Return [Sub]("RibbonTab")
        End Get
    End Property

    Public ReadOnly Property HeaderGroup As PaletteState
        Get
            Return [Sub]("HeaderGroup")
        End Get
    End Property

    Public ReadOnly Property HeaderPrimary As PaletteState
        Get
            Return [Sub]("HeaderPrimary")
        End Get
    End Property

    Public ReadOnly Property Page As PaletteState
        Get
            Return [Sub]("Page")
        End Get
    End Property

    Public ReadOnly Property Background As PaletteState
        Get
            Return [Sub]("Background")
        End Get
    End Property

    Public ReadOnly Property ComboBox As PaletteState
        Get
            Return [Sub]("ComboBox")
        End Get
    End Property
End Class

' Values / ValuesPrimary of a control: Text and Heading are the control's Text, Image its image.
Public Class ContentValues
    Private ReadOnly _owner As Control
    Private _image As Image
    Private _painting As Boolean

    Public Sub New(owner As Control)
        _owner = owner
    End Sub

    Public Property Text As String
        Get
            Return _owner.Text
        End Get
        Set(value As String)
            _owner.Text = value
        End Set
    End Property

    Public Property Heading As String
        Get
            Return _owner.Text
        End Get
        Set(value As String)
            _owner.Text = value
        End Set
    End Property

    Public Property Description As String = ""

    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            _image = value
            If TypeOf _owner Is ButtonBase Then
                Dim b = DirectCast(_owner, ButtonBase)
                b.Image = value
                b.ImageAlign = ContentAlignment.MiddleLeft
                b.TextImageRelation = TextImageRelation.ImageBeforeText
            ElseIf TypeOf _owner Is Label Then
                ' A label draws its image under the text: the image is drawn here, left of the text.
                If Not _painting Then AddHandler _owner.Paint, AddressOf PaintImage
                _painting = True
                _owner.Padding = New Padding(If(value Is Nothing, 0, value.Width + 4), 0, 0, 0)
                _owner.Invalidate()
            End If
        End Set
    End Property

    Private Sub PaintImage(sender As Object, e As PaintEventArgs)
        If _image IsNot Nothing Then e.Graphics.DrawImage(_image, 2, (_owner.Height - _image.Height) \ 2)
    End Sub
End Class
