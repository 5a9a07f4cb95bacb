' Stand-in for NetOffice.ExcelApi (Excel automation): no Excel here; a workbook is opened and saved as its file, and running a macro is refused.
Namespace NetOffice.ExcelApi

    Namespace Enums
        Public Enum XlFileFormat
            xlOpenXMLWorkbook = 51
            xlOpenXMLWorkbookMacroEnabled = 52
            xlExcel8 = 56
        End Enum
        Public Enum XlFixedFormatType
            xlTypePDF = 0
            xlTypeXPS = 1
        End Enum
        Public Enum XlFixedFormatQuality
            xlQualityStandard = 0
            xlQualityMinimum = 1
        End Enum
    End Namespace

    Public Class Application
        Implements IDisposable

        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>Macros need Excel's VBA engine, which this stand-in does not have.</summary>
        Public Function Run(ByVal macro As Object) As Object
            Throw New NotSupportedException("Excel is not available here to run macro [" & CStr(macro) & "].")
        End Function

        Public Sub Quit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(ByVal filename As String, Optional ByVal updateLinks As Object = Nothing, Optional ByVal [readOnly] As Object = Nothing) As Workbook
            Return New Workbook(filename)
        End Function
    End Class

    Public Class Workbook
        Private _fileName As String
        Private _content As Byte()

        Friend Sub New(ByVal fileName As String)
            _fileName = fileName
            _content = IO.File.ReadAllBytes(fileName)
        End Sub

        Public ReadOnly Property Worksheets As New List(Of Worksheet)

        Public Sub Save()
            IO.File.WriteAllBytes(_fileName, _content)
        End Sub

        ''' <summary>Writes the workbook under the new name; its content is not converted to another format.</summary>
        Public Sub SaveAs(ByVal filename As Object, Optional ByVal fileFormat As Object = Nothing)
            _fileName = CStr(filename)
            Save()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Public Property Name As String = ""
        Public Function EntityIsAvailable(ByVal name As String) As Boolean
            Return False
        End Function
        Public Sub ExportAsFixedFormat(ByVal type As Enums.XlFixedFormatType, ByVal filename As Object, ByVal quality As Object)
            Throw New NotSupportedException("Excel is not available here.")
        End Sub
    End Class

End Namespace
