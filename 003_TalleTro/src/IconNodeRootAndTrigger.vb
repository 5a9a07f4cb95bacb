' Defines two diagram node types, IconNodeRoot and IconNodeTrigger, with identical code. Each
' draws an icon centered above a centered text label and has no shadow. CalculateSize turns the
' icon's pixel size into document units and measures the label with a font built from the italic,
' bold and strikeout flags. The constructors, UpdateCreate and every property setter call it, keep
' the node's location, and replace its size with the result. SaveTo and LoadFrom write and read
' the same fields in the same order after the base node data, with the icon image stored last.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports MindFusion.Diagramming
Imports MindFusion.Drawing
''' <summary>
''' Node whose size always comes from its content, so the user cannot resize it freely; command
''' name, index and data are carried along with the visual state.
''' </summary>
<Serializable()> Public Class IconNodeRoot
    Inherits DiagramNode

    ''' <summary>
    ''' Copies every field from the prototype; the icon Image is shared by reference while the
    ''' StringFormat gets its own clone.
    ''' </summary>
    Public Sub New(ByVal Prototype As IconNodeRoot)
        MyBase.New(Prototype)

        imgIcon = Prototype.imgIcon
        title = Prototype.title
        ' Cloning keeps later alignment changes on one node from affecting the prototype.
        format = CType(Prototype.format.Clone(), StringFormat)

        tcolor = Prototype.tcolor

        lItalic = Prototype.lItalic
        lBold = Prototype.lBold
        lStrikeout = Prototype.lStrikeout

        lCommand = Prototype.lCommand
		
		lCommandIndex = Prototype.lCommandIndex
		lCommandData = Prototype.lCommandData

		' Runs after all fields are copied, because CalculateSize reads the icon, title, format
		' and style flags.
		MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())

    End Sub
  
    ''' <summary>
    ''' New node with the shared question-mark icon and centered text; size is computed last, once
    ''' icon, title and format exist.
    ''' </summary>
    Public Sub New(ByVal diagram As Diagram)
        MyBase.New(diagram)
        Me.imgIcon = defaultIcon
        Me.title = "New Command"

        format = New StringFormat()

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center

		MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())

    End Sub

	''' <summary>
	''' Text color kept as an HTML color string; it is turned back into a Color only when drawing.
	''' </summary>
	Private tcolor As String = System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.Blue)
   
    ''' <summary>
    ''' Draws the icon at the top of Bounds, horizontally centered, then the label in the space
    ''' below it.
    ''' </summary>
    Public Overrides Sub Draw(ByVal graphics As MindFusion.Drawing.IGraphics, ByVal options As MindFusion.Diagramming.RenderOptions)		

	    'Draw Icon
        Dim app As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)

        ' The measure graphics has its transform reset so DeviceToDoc converts raw pixels,
        ' matching how CalculateSize sized the node.
        Dim GDI As MindFusion.Drawing.GdiGraphics = Me.Parent.CreateMeasureGraphics()

        GDI.ResetTransform()
        Dim appb As RectangleF = MindFusion.Utilities.DeviceToDoc(GDI, app)

        GDI.Dispose()
        Dim pa As New PointF
        ' Centers the icon: with Bounds.X 10, width 30 and icon width 12, X = 10 + 15 - 6 = 19.
        pa.X = MyBase.Bounds.X + MyBase.Bounds.Width / 2.0F - appb.Width / 2.0F
        pa.Y = MyBase.Bounds.Y
        ' The point is mapped into frmMain.dvWorkflow's client coordinates and back, so the icon
        ' position follows that view's conversion; this needs the main form's view to exist while
        ' drawing.
        Dim iconbox As New RectangleF(frmMain.dvWorkflow.ClientToDoc(frmMain.dvWorkflow.DocToClient(pa)), appb.Size)
        graphics.DrawImage(imgIcon, iconbox)

        'Draw Text
        Dim tbRect As RectangleF = RectangleF.FromLTRB(MyBase.Bounds.X, MyBase.Bounds.Y + appb.Height + 1, MyBase.Bounds.Right, MyBase.Bounds.Bottom)

        ' Grows the text box by 5 on each side (10 wider and taller); with centered alignment the
        ' text stays centered but has room to avoid clipping.
        tbRect.Inflate(5, 5)
        Using textBrush As New System.Drawing.SolidBrush(ColorTranslator.FromHtml(tcolor))
            graphics.DrawString(title, Me.Font, textBrush, tbRect, format)
        End Using

	End Sub

    ''' <summary>
    ''' Empty override so that no shadow is drawn for this node.
    ''' </summary>
    Public Overrides Sub DrawShadow(ByVal graphics As MindFusion.Drawing.IGraphics, ByVal options As MindFusion.Diagramming.RenderOptions)

    End Sub

    ''' <summary>
    ''' Width is the larger of icon and text width and height is their sum; e.g. icon 12.7 by 12.7
    ''' and text 30 by 4 give 30 by 16.7.
    ''' </summary>
    Private Function CalculateSize() As System.Drawing.SizeF
        Dim bitmap As New Bitmap(1, 1)
        Dim GDI As New GdiGraphics(Graphics.FromImage(bitmap))
		
        ' A throwaway 1x1 bitmap graphics set to the diagram's measure unit, so DeviceToDoc
        ' returns icon size in the same units as Bounds.
        GDI.PageUnit = Me.Parent.MeasureUnit.ToGraphicsUnit()

        ' measure icon size in document coordinates
        Dim app As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)

        Dim appb As RectangleF = MindFusion.Utilities.DeviceToDoc(GDI, app)
        GDI.Dispose()
        bitmap.Dispose()

        Dim style As FontStyle

        If lItalic Then
            style = FontStyle.Italic
        End If

        If lBold Then
            ' FontStyle values are separate bits (Bold 1, Italic 2, Strikeout 8), and each is
            ' added at most once, so adding acts like Or; all three flags give 11.
            style = style + 1
        End If
        If lStrikeout Then
            style = style + 8
        End If


        ' Font is rebuilt on every size calculation, and Draw uses this Font, so style changes
        ' appear only after CalculateSize runs.
        Me.Font = New Font("Consolas", 9.75, style, GraphicsUnit.Point)
        ' measure text size in document coordinates
        Dim tbsize As SizeF = Me.Parent.MeasureString(title, Me.Font, Integer.MaxValue, format)

        'Return the total size of the icon with the text
        Return New System.Drawing.SizeF(Math.Max(appb.Width, tbsize.Width), appb.Height + tbsize.Height)

    End Function


    ''' <summary>
    ''' While the node is being drawn with the mouse, its top-left follows the cursor and its size
    ''' stays the computed content size.
    ''' </summary>
    Protected Overrides Sub UpdateCreate(ByVal current As PointF)
        MyBase.UpdateCreate(current)

        MyBase.Bounds = New System.Drawing.RectangleF(current, Me.CalculateSize())

	End Sub

    ''' <summary>
    ''' The field order here must match LoadFrom exactly; changing or inserting a field breaks
    ''' reading of files saved earlier.
    ''' </summary>
    Protected Overrides Sub SaveTo(ByVal writer As BinaryWriter, ByVal ctx As PersistContext)

        MyBase.SaveTo(writer, ctx)
        writer.Write(title)
        writer.Write(lCommand)

		writer.Write(lCommandData)
		writer.Write(lCommandIndex)		

		writer.Write(lItalic)
        writer.Write(lBold)
        writer.Write(lStrikeout)

        writer.Write(tcolor)
        ' Icon goes through the persist context instead of the raw writer, after all scalar
        ' fields.
        ctx.SaveImage(imgIcon)
    End Sub

    ''' <summary>
    ''' Reads in SaveTo's order: base data, title, command, command data, Int32 index, three style
    ''' flags, color, icon.
    ''' </summary>
    Protected Overrides Sub LoadFrom(ByVal reader As BinaryReader, ByVal ctx As PersistContext)
        MyBase.LoadFrom(reader, ctx)

        title = reader.ReadString()
        lCommand = reader.ReadString()

		lCommandData = reader.ReadString()
		lCommandIndex = reader.ReadInt32()

		lItalic = reader.ReadBoolean()
        lBold = reader.ReadBoolean()
        lStrikeout = reader.ReadBoolean()

		tcolor = reader.ReadString()

		imgIcon = ctx.LoadImage()
    End Sub

    Private imgIcon As System.Drawing.Image

    ''' <summary>
    ''' This and the other property setters store the value, then recompute size with the location
    ''' kept.
    ''' </summary>
    Public Property Icon() As System.Drawing.Image
        Get
            Return imgIcon
        End Get
		Set(ByVal value As System.Drawing.Image)
			imgIcon = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Private title As String = ""

    Public Property Label() As String
        Get
            Return title
        End Get
		Set(ByVal value As String)
			title = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Public Property TextColor() As String
		Get
			Return tcolor
		End Get
        Set(ByVal value As String)
            tcolor = value

            MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property

    Private lItalic As Boolean
    Private lBold As Boolean
    Private lStrikeout As Boolean

    Public Property Italic() As Boolean
        Get
            Return lItalic
        End Get
		Set(ByVal value As Boolean)
			lItalic = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property

    Public Property Bold() As Boolean
        Get
            Return lBold
        End Get
		Set(ByVal value As Boolean)
			lBold = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property
	
	
	Public Property CommandIndex() As Integer
		Get
			Return lCommandIndex
		End Get
		Set(value As Integer)
			lCommandIndex = value
			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Public Property CommandData() As String
		Get
			Return lCommandData
		End Get
		Set(value As String)
			lCommandData = value
			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property
	
	
    Public Property Strikeout() As Boolean
        Get
            Return lStrikeout
        End Get
		Set(ByVal value As Boolean)
			lStrikeout = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Private lCommand As String = ""
    Private format As StringFormat
	Private lCommandIndex As Integer
	Private lCommandData As String = ""


	Public Property Command() As String
        Get
            Return lCommand
        End Get
		Set(ByVal value As String)
			lCommand = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	''' <summary>
	''' One shared default icon for every IconNodeRoot created without an icon.
	''' </summary>
	Private Shared defaultIcon As System.Drawing.Image

	''' <summary>
	''' Draws a black bold question mark on a 48x48 bitmap once per class; the font and graphics are
	''' released, and the bitmap stays for the life of the process.
	''' </summary>
	Shared Sub New()
		defaultIcon = New System.Drawing.Bitmap(48, 48)

		Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(defaultIcon)

		Dim font As New System.Drawing.Font("Consolas", 48.0F, FontStyle.Bold, GraphicsUnit.Pixel)
		g.FillRectangle(System.Drawing.Brushes.Transparent, 0, 0, 48, 48)
		g.DrawString("?", font, System.Drawing.Brushes.Black, 0, 0)

		font.Dispose()
		g.Dispose()
    End Sub

End Class

''' <summary>
''' Same layout, sizing and save format as IconNodeRoot; the two classes differ only in type.
''' </summary>
<Serializable()> Public Class IconNodeTrigger
    Inherits DiagramNode

    ''' <summary>
    ''' Copy constructor matching IconNodeRoot's: shared icon reference, cloned StringFormat, size
    ''' recomputed last.
    ''' </summary>
    Public Sub New(ByVal Prototype As IconNodeTrigger)
        MyBase.New(Prototype)

        imgIcon = Prototype.imgIcon
        title = Prototype.title
        format = CType(Prototype.format.Clone(), StringFormat)

        tcolor = Prototype.tcolor

        lItalic = Prototype.lItalic
        lBold = Prototype.lBold
        lStrikeout = Prototype.lStrikeout

        lCommand = Prototype.lCommand

		lCommandIndex = Prototype.lCommandIndex
		lCommandData = Prototype.lCommandData

		MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())

    End Sub
  
    ''' <summary>
    ''' Starts from this class's own shared default icon and "New Command" label.
    ''' </summary>
    Public Sub New(ByVal diagram As Diagram)
        MyBase.New(diagram)
        Me.imgIcon = defaultIcon
        Me.title = "New Command"

        format = New StringFormat()

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center

		MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())

    End Sub

    Private tcolor As String = System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.Blue)
   
    ''' <summary>
    ''' Same drawing as IconNodeRoot: icon centered at the top, label centered below it.
    ''' </summary>
    Public Overrides Sub Draw(ByVal graphics As MindFusion.Drawing.IGraphics, ByVal options As MindFusion.Diagramming.RenderOptions)

		Dim app As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)

        Dim GDI As MindFusion.Drawing.GdiGraphics = Me.Parent.CreateMeasureGraphics()

        GDI.ResetTransform()
        Dim appb As RectangleF = MindFusion.Utilities.DeviceToDoc(GDI, app)

        GDI.Dispose()
        Dim pa As New PointF
        pa.X = MyBase.Bounds.X + MyBase.Bounds.Width / 2.0F - appb.Width / 2.0F
        pa.Y = MyBase.Bounds.Y
        ' Also depends on frmMain.dvWorkflow for the client round trip of the icon origin.
        Dim iconbox As New RectangleF(frmMain.dvWorkflow.ClientToDoc(frmMain.dvWorkflow.DocToClient(pa)), appb.Size)
		
		
        graphics.DrawImage(imgIcon, iconbox)

        'Draw Text
        Dim tbRect As RectangleF = RectangleF.FromLTRB(MyBase.Bounds.X, MyBase.Bounds.Y + appb.Height + 1, MyBase.Bounds.Right, MyBase.Bounds.Bottom)

        tbRect.Inflate(5, 5)
        ' The label brush is built from the stored HTML color on each draw.
        graphics.DrawString(title, Me.Font, New System.Drawing.SolidBrush(ColorTranslator.FromHtml(tcolor)), tbRect, format)

	End Sub

    Public Overrides Sub DrawShadow(ByVal graphics As MindFusion.Drawing.IGraphics, ByVal options As MindFusion.Diagramming.RenderOptions)

    End Sub

    ''' <summary>
    ''' Same size rule as IconNodeRoot: max of icon and text width, sum of their heights, with the
    ''' Font rebuilt here.
    ''' </summary>
    Private Function CalculateSize() As System.Drawing.SizeF
        Dim bitmap As New Bitmap(1, 1)
        Dim GDI As New GdiGraphics(Graphics.FromImage(bitmap))
		
        GDI.PageUnit = Me.Parent.MeasureUnit.ToGraphicsUnit()

        ' measure icon size in document coordinates
        Dim app As New Rectangle(0, 0, imgIcon.Width, imgIcon.Height)

        Dim appb As RectangleF = MindFusion.Utilities.DeviceToDoc(GDI, app)
        GDI.Dispose()
        bitmap.Dispose()

        Dim style As FontStyle

        If lItalic Then
            style = FontStyle.Italic
        End If

        If lBold Then
            ' Bold adds 1 and Strikeout adds 8 to the Italic value of 2, giving combined FontStyle
            ' bits.
            style = style + 1
        End If
        If lStrikeout Then
            style = style + 8
        End If


        Me.Font = New Font("Consolas", 9.75, style, GraphicsUnit.Point)
        ' measure text size in document coordinates
        Dim tbsize As SizeF = Me.Parent.MeasureString(title, Me.Font, Integer.MaxValue, format)

        'Return the total size of the icon with the text
        Return New System.Drawing.SizeF(Math.Max(appb.Width, tbsize.Width), appb.Height + tbsize.Height)

    End Function


    ''' <summary>
    ''' Keeps the top-left at the cursor during interactive creation.
    ''' </summary>
    Protected Overrides Sub UpdateCreate(ByVal current As PointF)
        MyBase.UpdateCreate(current)

        MyBase.Bounds = New System.Drawing.RectangleF(current, Me.CalculateSize())

	End Sub

    ''' <summary>
    ''' Same field order as IconNodeRoot, so both node types use one record layout after the base
    ''' data.
    ''' </summary>
    Protected Overrides Sub SaveTo(ByVal writer As BinaryWriter, ByVal ctx As PersistContext)

        MyBase.SaveTo(writer, ctx)
        writer.Write(title)
        writer.Write(lCommand)

		writer.Write(lCommandData)
		writer.Write(lCommandIndex)		

		writer.Write(lItalic)
        writer.Write(lBold)
        writer.Write(lStrikeout)

        writer.Write(tcolor)
        ctx.SaveImage(imgIcon)
    End Sub

    ''' <summary>
    ''' Must read in the exact order SaveTo wrote.
    ''' </summary>
    Protected Overrides Sub LoadFrom(ByVal reader As BinaryReader, ByVal ctx As PersistContext)
        MyBase.LoadFrom(reader, ctx)

        title = reader.ReadString()
        lCommand = reader.ReadString()

		lCommandData = reader.ReadString()
		lCommandIndex = reader.ReadInt32()

		lItalic = reader.ReadBoolean()
        lBold = reader.ReadBoolean()
        lStrikeout = reader.ReadBoolean()

		tcolor = reader.ReadString()

		imgIcon = ctx.LoadImage()
    End Sub

    Private imgIcon As System.Drawing.Image

    ''' <summary>
    ''' Setting the icon resizes the node at once to fit the new image.
    ''' </summary>
    Public Property Icon() As System.Drawing.Image
        Get
            Return imgIcon
        End Get
		Set(ByVal value As System.Drawing.Image)
			imgIcon = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Private title As String = ""

    Public Property Label() As String
        Get
            Return title
        End Get
		Set(ByVal value As String)
			title = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Public Property TextColor() As String
		Get
			Return tcolor
		End Get
        Set(ByVal value As String)
            tcolor = value

            MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property

    Private lItalic As Boolean
    Private lBold As Boolean
    Private lStrikeout As Boolean

    Public Property Italic() As Boolean
        Get
            Return lItalic
        End Get
		Set(ByVal value As Boolean)
			lItalic = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property

    Public Property Bold() As Boolean
        Get
            Return lBold
        End Get
		Set(ByVal value As Boolean)
			lBold = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
        End Set
    End Property
	
	
	Public Property CommandIndex() As Integer
		Get
			Return lCommandIndex
		End Get
		Set(value As Integer)
			lCommandIndex = value
			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Public Property CommandData() As String
		Get
			Return lCommandData
		End Get
		Set(value As String)
			lCommandData = value
			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property
	
	
    Public Property Strikeout() As Boolean
        Get
            Return lStrikeout
        End Get
		Set(ByVal value As Boolean)
			lStrikeout = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Private lCommand As String = ""
    Private format As StringFormat
	Private lCommandIndex As Integer
	Private lCommandData As String = ""


	Public Property Command() As String
        Get
            Return lCommand
        End Get
		Set(ByVal value As String)
			lCommand = value

			MyBase.Bounds = New System.Drawing.RectangleF(MyBase.Bounds.Location, Me.CalculateSize())
		End Set
	End Property

	Private Shared defaultIcon As System.Drawing.Image

	''' <summary>
	''' Builds this class's own 48x48 question-mark default icon, separate from IconNodeRoot's.
	''' </summary>
	Shared Sub New()
		defaultIcon = New System.Drawing.Bitmap(48, 48)

		Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(defaultIcon)

		Dim font As New System.Drawing.Font("Consolas", 48.0F, FontStyle.Bold, GraphicsUnit.Pixel)
		g.FillRectangle(System.Drawing.Brushes.Transparent, 0, 0, 48, 48)
		g.DrawString("?", font, System.Drawing.Brushes.Black, 0, 0)

		font.Dispose()
		g.Dispose()
    End Sub

End Class
