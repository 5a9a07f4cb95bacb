Imports System.Runtime.CompilerServices
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' The content controls (structured document tags) of a Word document's main part, in document order,
''' with the title, tag and id from their properties and the text they hold.
''' </summary>
Friend Module ContentControlExtensions

    Friend Class ContentControl
        Public Property Title As String
        Public Property Value As String
        Public Property Tag As String
        Public Property Id As String
    End Class

    <Extension>
    Friend Function ContentControls(ByVal doc As WordprocessingDocument) As IEnumerable(Of ContentControl)
        Return doc.MainDocumentPart.Document.Descendants(Of SdtElement)().Select(
            Function(sdt)
                Dim props As SdtProperties = sdt.GetFirstChild(Of SdtProperties)()
                Dim content = sdt.Elements().FirstOrDefault(Function(e) e.LocalName = "sdtContent")
                Return New ContentControl With {
                    .Title = If(props?.GetFirstChild(Of SdtAlias)()?.Val?.Value, ""),
                    .Tag = If(props?.GetFirstChild(Of Tag)()?.Val?.Value, ""),
                    .Id = If(props?.GetFirstChild(Of SdtId)()?.Val?.Value.ToString(), ""),
                    .Value = If(content?.InnerText, "")}
            End Function)
    End Function

End Module
