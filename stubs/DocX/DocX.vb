' Stand-in for the DocX library (namespace Novacode): creates or opens a .docx, sets the page orientation, adds paragraphs and saves, over the Open XML SDK.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Novacode

    Public Enum DocumentTypes
        Document = 0
        Template = 1
    End Enum

    Public Enum Orientation
        Portrait = 0
        Landscape = 1
    End Enum

    Public Class PageLayout
        Private ReadOnly owner As DocX

        Friend Sub New(owner As DocX)
            Me.owner = owner
        End Sub

        ''' <summary>Landscape swaps the page's width and height (A4 by default).</summary>
        Public Property Orientation As Orientation
            Get
                Dim size = owner.SectionProperties.GetFirstChild(Of W.PageSize)()
                Return If(size IsNot Nothing AndAlso size.Orient IsNot Nothing AndAlso size.Orient.Value = W.PageOrientationValues.Landscape, Orientation.Landscape, Orientation.Portrait)
            End Get
            Set(value As Orientation)
                Dim size = owner.SectionProperties.GetFirstChild(Of W.PageSize)()
                If size Is Nothing Then size = owner.SectionProperties.AppendChild(New W.PageSize With {.Width = 11906UI, .Height = 16838UI})
                Dim pw As UInteger = size.Width.Value, ph As UInteger = size.Height.Value
                Dim landscape As Boolean = value = Orientation.Landscape
                If landscape <> (pw > ph) Then
                    size.Width = ph
                    size.Height = pw
                End If
                size.Orient = If(landscape, W.PageOrientationValues.Landscape, W.PageOrientationValues.Portrait)
            End Set
        End Property
    End Class

    Public Class Paragraph
        Friend Sub New()
        End Sub
    End Class

    Public Class DocX
        Implements IDisposable

        Private ReadOnly package As WordprocessingDocument

        Private Sub New(p As WordprocessingDocument)
            package = p
        End Sub

        Public Shared Function Create(filename As String, documentType As DocumentTypes) As DocX
            Dim p = WordprocessingDocument.Create(filename, If(documentType = DocumentTypes.Template, WordprocessingDocumentType.Template, WordprocessingDocumentType.Document))
            p.AddMainDocumentPart().Document = New W.Document(New W.Body())
            Return New DocX(p)
        End Function

        Public Shared Function Load(filename As String) As DocX
            Return New DocX(WordprocessingDocument.Open(filename, True))
        End Function

        Private ReadOnly Property Body As W.Body
            Get
                Return package.MainDocumentPart.Document.Body
            End Get
        End Property

        Friend ReadOnly Property SectionProperties As W.SectionProperties
            Get
                Dim s = Body.GetFirstChild(Of W.SectionProperties)()
                If s Is Nothing Then s = Body.AppendChild(New W.SectionProperties())
                Return s
            End Get
        End Property

        Public ReadOnly Property PageLayout As PageLayout
            Get
                Return New PageLayout(Me)
            End Get
        End Property

        ''' <summary>Adds a paragraph at the end; line breaks in the text become breaks in the paragraph.</summary>
        Public Function InsertParagraph(text As String) As Paragraph
            Dim run As New W.Run()
            Dim lines As String() = text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            For i As Integer = 0 To lines.Length - 1
                If i > 0 Then run.AppendChild(New W.Break())
                run.AppendChild(New W.Text(lines(i)) With {.Space = SpaceProcessingModeValues.Preserve})
            Next
            Dim para As New W.Paragraph(run)
            Dim sect = Body.GetFirstChild(Of W.SectionProperties)()
            If sect Is Nothing Then Body.AppendChild(para) Else Body.InsertBefore(para, sect)
            Return New Paragraph()
        End Function

        Public Sub Save()
            package.MainDocumentPart.Document.Save()
            package.Save()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            package.Dispose()
        End Sub
    End Class

End Namespace
