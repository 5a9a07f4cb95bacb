' Defines a MindFusion diagram node that draws an image with a text label under it. In icon-left
' mode it instead draws a numbered badge beside the image, the label, and a colored Param1 strip.
' Most property setters store their value and then recompute Bounds through CalculateSize, which
' also picks the node's Font, so Draw relies on a size-and-font step having run first. SaveTo and
' LoadFrom stream the fields in one fixed order after the base class data, with the image last
' through the persist context. A shared default icon is drawn once and assigned to nodes created
' without an image.
Imports MindFusion.Diagramming
Imports MindFusion.Drawing
Imports MindFusion.Utilities
Imports System.Drawing
Imports System.IO
<Serializable>
Public Class IconNode
    Inherits DiagramNode

    Dim imgIcon As Image
    Dim title As String = ""

    Dim lCommand As String = ""

    Dim format As StringFormat
    ''' <summary>
    ''' Text color kept as an HTML color string and turned back into a Color with
    ''' ColorTranslator.FromHtml each time Draw runs; in icon-left mode with Param1 set, it fills
    ''' the strip behind Param1 instead of coloring text.
    ''' </summary>
    Dim tcolor As String = Drawing.ColorTranslator.ToHtml(Color.Blue)
    Dim lItalic As Boolean
    Dim lBold As Boolean
    Dim lStrikeout As Boolean

    Private Shared defaultIcon As Image
    Dim lCommandIndex As Integer
    Dim lCommandData As String = ""
    ''' <summary>
    ''' Starts as "0", which is not empty, so an icon-left node takes the Param1 branch of Draw
    ''' until Param1 is set to an empty string.
    ''' </summary>
    Dim lParam1 As String = "0"

    Sub New(Prototype As IconNode)
        MyBase.New(Prototype)
        imgIcon = Prototype.imgIcon
        title = Prototype.title
        ' The format is cloned rather than shared, so the IconLeft setter changing alignment on
        ' the copy leaves the prototype's text alignment alone; the image, by contrast, is the
        ' same object for both nodes.
        format = Prototype.format.Clone()
        tcolor = Prototype.tcolor
        lItalic = Prototype.lItalic
        lBold = Prototype.lBold
        lStrikeout = Prototype.lStrikeout
        lCommand = Prototype.lCommand
        lCommandIndex = Prototype.lCommandIndex
        lCommandData = Prototype.lCommandData
        lParam1 = Prototype.lParam1
        lIconLeft = Prototype.lIconLeft

        ' Size is derived afresh from the copied image and title, which also resets Font from the
        ' copied style flags.
        Bounds = New RectangleF(Bounds.Location, CalculateSize())
    End Sub

    ' Basic node constructors
    Sub New(diagram As Diagram)
        MyBase.New(diagram)

        ' Every node built this way refers to the one shared default image made in the shared
        ' constructor.
        Me.imgIcon = defaultIcon
        ' Set initial diagram node text and state
        title = "New Command"
        format = New StringFormat()
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center

        Bounds = New RectangleF(Bounds.Location, CalculateSize())
    End Sub


    Public Overrides Sub Draw(graphics As IGraphics, options As RenderOptions)

        ' Draw the icon centered and on the top, 
        ' but leave some space for the node text
        Dim ibounds As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)

        ' A measuring graphics from the diagram, with its transform cleared, converts the image's
        ' pixel size to document units so the icon follows the diagram's measure unit.
        Dim gr As GdiGraphics = CType(Parent.CreateMeasureGraphics(), GdiGraphics)
        gr.ResetTransform()
        Dim docSize As RectangleF = DeviceToDoc(gr, ibounds)
        gr.Dispose()
        Dim upper As New PointF()

        If lIconLeft Then
            upper.X = Bounds.X
        Else
            ' Centers the icon horizontally: with Bounds.X 10, width 40 and an icon 8 units wide,
            ' upper.X is 10 + 20 - 4 = 26.
            upper.X = Bounds.X + Bounds.Width / 2 - docSize.Width / 2
        End If
        upper.Y = Bounds.Y

        ' The corner goes through the main form's workflow view, document to client and back,
        ' before drawing, so this method needs that view to exist.
        graphics.DrawImage(imgIcon, New RectangleF(frmMain.dvWorkflow.ClientToDoc(frmMain.dvWorkflow.DocToClient(upper)), docSize.Size))
        ' Draw the node text
        Dim sizeS1 As SizeF
        Dim rect As RectangleF
        ' Height of a single line of text in the current font, used to place the Param1 strip one
        ' line below the title.
        Dim textSize As SizeF = Parent.MeasureString("line", Font, Integer.MaxValue, format)


        If lIconLeft Then

            ' Badge with the node Id left-padded to two digits, so Id 5 gives "#05", drawn 13
            ' units right of the node's left edge beside the icon.
            graphics.DrawString("#" & Id.ToString.PadLeft(2, "0"c), Font, New System.Drawing.SolidBrush(Color.DarkBlue), New RectangleF(Bounds.X + 13, Bounds.Y + 2, sizeS1.Width, sizeS1.Height), format)
            If Param1 <> "" Then
                sizeS1 = Parent.MeasureString(Param1, Font, Integer.MaxValue, format)
                rect = New RectangleF(Bounds.X, Bounds.Y + docSize.Height, sizeS1.Width, sizeS1.Height)
                rect.Inflate(0, 5)
                ' Title goes directly under the icon in dark blue, in a rectangle measured to the
                ' title's own size.
                graphics.DrawString(title, Font, New System.Drawing.SolidBrush(Color.DarkBlue), New RectangleF(Bounds.X, Bounds.Y + docSize.Height, Parent.MeasureString(title, Font, Integer.MaxValue, format).Width, Parent.MeasureString(title, Font, Integer.MaxValue, format).Height), format)
                Dim rect2 As New RectangleF(Bounds.X, Bounds.Y + docSize.Height + textSize.Height, Parent.MeasureString(Param1, Font, Integer.MaxValue, format).Width, textSize.Height + 1)
                ' Param1 sits on a strip filled with the node's text color, one line below the
                ' title and one unit taller than a line, with its text in white on top.
                graphics.FillRectangle(New System.Drawing.SolidBrush(ColorTranslator.FromHtml(tcolor)), rect2)
                graphics.DrawString(Param1, Font, New System.Drawing.SolidBrush(Color.White), New RectangleF(Bounds.X, Bounds.Y + docSize.Height + textSize.Height + 1, Parent.MeasureString(Param1, Font, Integer.MaxValue, format).Width, Parent.MeasureString(Param1, Font, Integer.MaxValue, format).Height), format)
            Else
                sizeS1 = Parent.MeasureString(Me.title, Font, Integer.MaxValue, format)
                rect = New RectangleF(Bounds.X, Bounds.Y + docSize.Height, sizeS1.Width, sizeS1.Height)
                rect.Inflate(0, 5)
                graphics.DrawString(Me.title, Font, New System.Drawing.SolidBrush(Color.DarkBlue), rect, format)
            End If
        Else

            sizeS1 = Parent.MeasureString(Me.title, Font, Integer.MaxValue, format)
            rect = New RectangleF(Bounds.X, Bounds.Y + docSize.Height, sizeS1.Width, sizeS1.Height)
            ' Grows the measured rectangle by 5 on every side; center alignment keeps the text
            ' over the same midpoint.
            rect.Inflate(5, 5)
            graphics.DrawString(Me.title, Font, New System.Drawing.SolidBrush(ColorTranslator.FromHtml(tcolor)), rect, format)

        End If


    End Sub

    ''' <summary>
    ''' Left empty so the node draws no shadow.
    ''' </summary>
    Public Overrides Sub DrawShadow(graphics As IGraphics, options As RenderOptions)

    End Sub

    ''' <summary>
    ''' Icon-left mode flag, set only through IconLeft, copied by the prototype constructor and
    ''' persisted.
    ''' </summary>
    Dim lIconLeft As Boolean


    ''' <summary>
    ''' Setting this, even to False, makes text alignment Near, and it does not recompute Bounds or
    ''' Font; those follow the next time a setter calls CalculateSize, so set it before the other
    ''' properties.
    ''' </summary>
    Public WriteOnly Property IconLeft() As Boolean
        Set(ByVal value As Boolean)
            lIconLeft = value
            format.Alignment = StringAlignment.Near
        End Set
    End Property


    Public Property Icon() As Image
        Get
            Return imgIcon
        End Get
        Set(value As Image)
            imgIcon = value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    Public Property Param1() As String
        Get
            Return lParam1
        End Get
        Set(ByVal value As String)
            lParam1 = value
            If lIconLeft Then
                ' Only in icon-left mode is the height grown to fit title and Param1 as two lines;
                ' in the centered layout Param1 is stored without a resize.
                Bounds = New RectangleF(Bounds.Location, CalculateSizeWithParam1())
            End If
        End Set
    End Property

    Public Property Label() As String
        Get
            Return title
        End Get
        Set(ByVal Value As String)
            title = Value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    Public Property TextColor() As String
        Get
            Return tcolor
        End Get
        Set(ByVal Value As String)
            tcolor = Value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    Public Property Italic() As Boolean
        Get
            Return lItalic
        End Get
        Set(ByVal value As Boolean)
            lItalic = value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    Public Property Bold() As Boolean
        Get
            Return lBold
        End Get
        Set(ByVal value As Boolean)
            lBold = value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    Public Property CommandIndex() As Integer
        Get
            Return lCommandIndex
        End Get
        Set(ByVal Value As Integer)
            lCommandIndex = Value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property
    Public Property CommandData() As String
        Get
            Return lCommandData
        End Get
        Set(ByVal Value As String)
            lCommandData = Value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property


    Public Property Strikeout() As Boolean
        Get
            Return lStrikeout
        End Get
        Set(ByVal value As Boolean)
            lStrikeout = value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set

    End Property

    Public Property Command() As String
        Get
            Return lCommand
        End Get
        Set(ByVal Value As String)
            ' Like the other setters, this recalculates Bounds through CalculateSize even though
            ' the value is not measured, keeping size and Font current after any edit.
            lCommand = Value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    ''' <summary>
    ''' Width is the wider of icon and title, height their sum; an icon of 8 by 8 document units and
    ''' a title measuring 20 by 4 give 20 by 12. It also assigns Font, which Draw and
    ''' CalculateSizeWithParam1 reuse.
    ''' </summary>
    Private Function CalculateSize() As SizeF
        ' Needed to convert to the proper graphics unit
        Dim b As New Bitmap(1, 1)
        Dim gr As New GdiGraphics(Graphics.FromImage(b))
        ' A throwaway 1x1 bitmap supplies a graphics whose page unit matches the diagram's measure
        ' unit, so DeviceToDoc returns the icon size in document units.
        gr.PageUnit = Parent.MeasureUnit.ToGraphicsUnit()

        ' Convert from device to document units
        Dim ibounds As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)
        Dim docSize As RectangleF = DeviceToDoc(gr, ibounds)

        ' Clean up resources
        gr.Dispose()
        b.Dispose()
        Dim style As FontStyle
        If lIconLeft Then
            ' Icon-left mode ignores the Italic, Bold and Strikeout flags and always uses 10 pt
            ' bold.
            Font = New Font("Consolas", 10, FontStyle.Bold, GraphicsUnit.Point)
        Else
            If lItalic Then
                style = FontStyle.Italic
            End If

            If lBold Then
                ' Each flag is added at most once, so adding acts like a bitwise Or: Italic with
                ' Bold gives 2 + 1 = 3.
                style = style + FontStyle.Bold
            End If

            If lStrikeout Then
                style = style + FontStyle.Strikeout
            End If

            Font = New Font("Consolas", 8.25F, style, GraphicsUnit.Point)
        End If
        Dim line As String = title
        Dim sizeS1 As SizeF = Parent.MeasureString(line, Font, Integer.MaxValue, format)


        Return New SizeF(Math.Max(docSize.Width, sizeS1.Width), docSize.Height + sizeS1.Height)

    End Function
    ''' <summary>
    ''' Same icon measurement as CalculateSize, but the text is title and Param1 on two lines plus 2
    ''' units of padding, and it reuses the current Font rather than choosing one.
    ''' </summary>
    Private Function CalculateSizeWithParam1() As SizeF
        ' Needed to convert to the proper graphics unit
        Dim b As New Bitmap(1, 1)
        Dim gr As New GdiGraphics(Graphics.FromImage(b))
        gr.PageUnit = Parent.MeasureUnit.ToGraphicsUnit()

        ' Convert from device to document units
        Dim ibounds As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)
        Dim docSize As RectangleF = DeviceToDoc(gr, ibounds)

        ' Clean up resources
        gr.Dispose()
        b.Dispose()

        Dim sizeS1 As SizeF = Parent.MeasureString(Me.title & vbCrLf & Param1, Font, Integer.MaxValue, format)

        Return New SizeF(Math.Max(docSize.Width, sizeS1.Width), docSize.Height + sizeS1.Height + 2)

    End Function

    Protected Overrides Sub UpdateCreate(current As PointF)
        MyBase.UpdateCreate(current)
        ' While the node is being created by dragging, its top-left follows the pointer and its
        ' size stays fixed by the content rather than the drag.
        Bounds = New RectangleF(current, CalculateSize())
    End Sub

    ''' <summary>
    ''' Writes after the base data in a fixed order that LoadFrom reads back exactly; a new field
    ''' must go at the same position in both, or every later read is misaligned.
    ''' </summary>
    Protected Overrides Sub SaveTo(writer As BinaryWriter, ctx As PersistContext)
        MyBase.SaveTo(writer, ctx)
        writer.Write(title)
        writer.Write(lCommand)
        writer.Write(lCommandData)
        writer.Write(lCommandIndex)
        writer.Write(lItalic)
        writer.Write(lBold)
        writer.Write(lStrikeout)
        writer.Write(tcolor)
        writer.Write(lIconLeft)
        writer.Write(lParam1)
        ctx.SaveImage(imgIcon)
    End Sub

    Protected Overrides Sub LoadFrom(reader As BinaryReader, ctx As PersistContext)
        MyBase.LoadFrom(reader, ctx)

        title = reader.ReadString()
        lCommand = reader.ReadString()
        lCommandData = reader.ReadString()
        lCommandIndex = reader.ReadInt32()
        lItalic = reader.ReadBoolean()
        lBold = reader.ReadBoolean()
        lStrikeout = reader.ReadBoolean()
        tcolor = reader.ReadString()
        lIconLeft = reader.ReadBoolean()
        lParam1 = reader.ReadString()
        ' Font and Bounds are not recalculated after loading.
        imgIcon = ctx.LoadImage()
    End Sub

    ''' <summary>
    ''' Builds the shared fallback image once for the type: a 32 by 32 bitmap with a black question
    ''' mark drawn from the origin.
    ''' </summary>
    Shared Sub New()
        ' Create the default icon - 'question mark' sign in black
        defaultIcon = New Bitmap(32, 32)
        Dim g As Graphics = Graphics.FromImage(defaultIcon)
        Dim f As New Font("Consolas", 48, FontStyle.Bold, GraphicsUnit.Pixel)

        g.FillRectangle(Brushes.Transparent, 0, 0, 32, 32)
        g.DrawString("?", f, Brushes.Black, 0, 0)
        f.Dispose()
        g.Dispose()
    End Sub

End Class
