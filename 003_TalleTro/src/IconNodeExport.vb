' Defines a ShapeNode that draws an image centered on top with a styled title under it, like the
' centered layout of IconNode but without commands, Param1 or icon-left mode. CalculateSize picks
' the Font from the Italic, Bold and Strikeout flags and derives the size from image and title;
' the Diagram constructor, UpdateCreate and the Icon and CommandIndex setters run it. SaveTo and
' LoadFrom stream title, index, style flags, color and image in one matching order, a shorter
' layout than IconNode's.
Imports System.IO
Imports MindFusion.Diagramming
Imports MindFusion.Utilities
Imports System.Drawing
Imports MindFusion.Drawing


<Serializable>
Public Class IconNodeExport
    Inherits ShapeNode

    Dim imgIcon As Image
    Dim title As String = ""

    Dim format As StringFormat
    Dim tcolor As String = Drawing.ColorTranslator.ToHtml(Color.Blue)
    Dim lItalic As Boolean
    Dim lBold As Boolean
    Dim lStrikeout As Boolean

    Private Shared defaultIcon As Image
    Dim lCommandIndex As Integer

    Sub New(Prototype As ShapeNode)
        MyBase.New(Prototype)
        ' A copy of an IconNodeExport takes its icon, title and style; any other prototype gives
        ' the icon and format of a new node.
        Dim source As IconNodeExport = TryCast(Prototype, IconNodeExport)
        If source IsNot Nothing Then
            imgIcon = source.imgIcon
            title = source.title
            format = CType(source.format.Clone(), StringFormat)
            tcolor = source.tcolor
            lItalic = source.lItalic
            lBold = source.lBold
            lStrikeout = source.lStrikeout
            lCommandIndex = source.lCommandIndex
        Else
            imgIcon = defaultIcon
            format = New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
        End If
        ' Copies get a fixed 16 by 16 size whatever their image or title, unlike the Diagram
        ' constructor, which measures the content.
        Bounds = New RectangleF(Bounds.Location, New SizeF(16, 16))

    End Sub

    ' Basic node constructors
    Sub New(diagram As Diagram)
        MyBase.New(diagram)

        ' Shares the one default image made by this class's shared constructor.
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

        ' Convert from device to document units
        Dim gr As GdiGraphics = CType(Parent.CreateMeasureGraphics(), GdiGraphics)
        gr.ResetTransform()
        ' Pixel size of the image in document units, taken from the diagram's measuring graphics
        ' with its transform cleared.
        Dim docSize As RectangleF = DeviceToDoc(gr, ibounds)
        gr.Dispose()

        Dim upper As New PointF()

        ' Always centered: Bounds.X 10, width 40 and icon width 8 give upper.X = 10 + 20 - 4 = 26.
        upper.X = Bounds.X + Bounds.Width / 2 - docSize.Width / 2
        upper.Y = Bounds.Y

        graphics.DrawImage(imgIcon, New RectangleF(frmMain.dvWorkflow.ClientToDoc(frmMain.dvWorkflow.DocToClient(upper)), docSize.Size))
        ' Draw the node text
        Dim sizeS1 As SizeF = Parent.MeasureString(Me.title, Font, Integer.MaxValue, format)

        Dim rect As New RectangleF(Bounds.X, Bounds.Y + docSize.Height, sizeS1.Width, sizeS1.Height)
        ' Grows the text rectangle 5 units on every side around its center.
        rect.Inflate(5, 5)
        graphics.DrawString(Me.title, Font, New System.Drawing.SolidBrush(ColorTranslator.FromHtml(tcolor)), rect, format)

    End Sub

    Public Overrides Sub DrawShadow(graphics As IGraphics, options As RenderOptions)

    End Sub

    Public Property Icon() As Image
        Get
            Return imgIcon
        End Get
        Set(value As Image)
            imgIcon = value
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property


    ''' <summary>
    ''' Width is the wider of icon and title, height their sum; setting Font here is what gives Draw
    ''' its style.
    ''' </summary>
    Private Function CalculateSize() As SizeF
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
        Dim style As FontStyle
        If lItalic Then
            style = FontStyle.Italic
        End If

        If lBold Then
            ' Distinct flags added once each behave like Or: Bold with Strikeout gives 1 + 8 = 9.
            style = style + FontStyle.Bold
        End If

        If lStrikeout Then
            style = style + FontStyle.Strikeout
        End If
        Font = New Font("Consolas", 8.25F, style, GraphicsUnit.Point)

        Dim line As String = title
        Dim sizeS1 As SizeF = Parent.MeasureString(line, Font, Integer.MaxValue, format)

        Return New SizeF(Math.Max(docSize.Width, sizeS1.Width), docSize.Height + sizeS1.Height)

    End Function

    Protected Overrides Sub UpdateCreate(current As PointF)
        MyBase.UpdateCreate(current)
        Bounds = New RectangleF(current, CalculateSize())
    End Sub

    ''' <summary>
    ''' Field order must match LoadFrom exactly; it is a different layout from IconNode's.
    ''' </summary>
    Protected Overrides Sub SaveTo(writer As BinaryWriter, ctx As PersistContext)
        MyBase.SaveTo(writer, ctx)
        writer.Write(title)

        writer.Write(lCommandIndex)
        writer.Write(lItalic)
        writer.Write(lBold)
        writer.Write(lStrikeout)
        writer.Write(tcolor)
        ctx.SaveImage(imgIcon)
    End Sub

    Protected Overrides Sub LoadFrom(reader As BinaryReader, ctx As PersistContext)
        MyBase.LoadFrom(reader, ctx)

        title = reader.ReadString()


        lCommandIndex = reader.ReadInt32()
        lItalic = reader.ReadBoolean()
        lBold = reader.ReadBoolean()
        lStrikeout = reader.ReadBoolean()
        tcolor = reader.ReadString()
        imgIcon = ctx.LoadImage()
    End Sub

    Public Property CommandIndex() As Integer
        Get
            Return lCommandIndex
        End Get
        Set(ByVal ActionType As Integer)
            lCommandIndex = ActionType
            Bounds = New RectangleF(Bounds.Location, CalculateSize())
        End Set
    End Property

    ''' <summary>
    ''' Builds this class's own default image once for the type, separate from IconNode's.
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
