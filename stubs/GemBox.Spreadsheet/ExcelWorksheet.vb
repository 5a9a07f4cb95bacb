' Stand-in for GemBox.Spreadsheet worksheets, rows, columns, ranges and cells (0-based), over EPPlus (1-based).
Imports OfficeOpenXml

Namespace GemBox.Spreadsheet

    Public Class ExcelWorksheet
        Friend ReadOnly Sheet As OfficeOpenXml.ExcelWorksheet

        Friend Sub New(ByVal sheet As OfficeOpenXml.ExcelWorksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Sheet.Name
            End Get
        End Property

        Public Property Visibility As SheetVisibility
            Get
                Return CType(CInt(Sheet.Hidden), SheetVisibility)
            End Get
            Set(value As SheetVisibility)
                Sheet.Hidden = CType(CInt(value), eWorkSheetHidden)
            End Set
        End Property

        Public ReadOnly Property Cells As CellRange
            Get
                Return New CellRange(Me, 0, 0, ExcelPackage.MaxRows - 1, ExcelPackage.MaxColumns - 1)
            End Get
        End Property

        Public ReadOnly Property Rows As ExcelRowCollection
            Get
                Return New ExcelRowCollection(Me)
            End Get
        End Property
        Public ReadOnly Property Columns As ExcelColumnCollection
            Get
                Return New ExcelColumnCollection(Me)
            End Get
        End Property
        Public ReadOnly Property PrintOptions As New ExcelPrintOptions

        ''' <summary>The rectangle from A1 to the last used cell, or Nothing for an empty sheet.</summary>
        Public Function GetUsedCellRange(ByVal ignoreCellsWithoutValue As Boolean) As CellRange
            If Sheet.Dimension Is Nothing Then Return Nothing
            Return New CellRange(Me, 0, 0, Sheet.Dimension.End.Row - 1, Sheet.Dimension.End.Column - 1)
        End Function

        Public Function CalculateMaxUsedColumns() As Integer
            Return If(Sheet.Dimension Is Nothing, 0, Sheet.Dimension.End.Column)
        End Function
    End Class

    Public Class ExcelPrintOptions
        Public Property PrintGridlines As Boolean
        Public Property HorizontalCentered As Boolean
        Public Property VerticalCentered As Boolean
        Public Property Portrait As Boolean = True
        Public Property FitToPage As Boolean
        Public Property FitWorksheetHeightToPages As Integer
        Public Property FitWorksheetWidthToPages As Integer
        Public Property PaperType As PaperType = PaperType.A4
    End Class

    Public Class ExcelRow
        Public Sub New(ByVal index As Integer)
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer
    End Class

    Public Class ExcelColumn
        Private ReadOnly _sheet As ExcelWorksheet
        Public Sub New(ByVal sheet As ExcelWorksheet, ByVal index As Integer)
            _sheet = sheet
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer

        ''' <summary>Fits the width to the cells of this column between the two rows.</summary>
        Public Sub AutoFit(ByVal scaling As Double, ByVal firstRow As ExcelRow, ByVal lastRow As ExcelRow)
            _sheet.Sheet.Cells(firstRow.Index + 1, Index + 1, lastRow.Index + 1, Index + 1).AutoFitColumns()
            _sheet.Sheet.Column(Index + 1).Width *= scaling
        End Sub
    End Class

    Public Class ExcelRowCollection
        Private ReadOnly _sheet As ExcelWorksheet
        Friend Sub New(ByVal sheet As ExcelWorksheet)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelRow
            Get
                Return New ExcelRow(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return If(_sheet.Sheet.Dimension Is Nothing, 0, _sheet.Sheet.Dimension.End.Row)
            End Get
        End Property
    End Class

    Public Class ExcelColumnCollection
        Private ReadOnly _sheet As ExcelWorksheet
        Friend Sub New(ByVal sheet As ExcelWorksheet)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelColumn
            Get
                Return New ExcelColumn(_sheet, index)
            End Get
        End Property
    End Class

    Public Class CellStyle
        Private ReadOnly _range As ExcelRange
        Friend Sub New(ByVal range As ExcelRange)
            _range = range
        End Sub
        ''' <summary>The number format, "" for the general format.</summary>
        Public Property NumberFormat As String
            Get
                Dim f As String = _range.Style.Numberformat.Format
                Return If(f = "General", "", f)
            End Get
            Set(value As String)
                _range.Style.Numberformat.Format = value
            End Set
        End Property
    End Class

    Public Class ExcelCell
        Private ReadOnly _sheet As ExcelWorksheet
        Private ReadOnly _r As Integer, _c As Integer

        Friend Sub New(ByVal sheet As ExcelWorksheet, ByVal row As Integer, ByVal col As Integer)
            _sheet = sheet
            _r = row
            _c = col
        End Sub

        Private ReadOnly Property Range As ExcelRange
            Get
                Return _sheet.Sheet.Cells(_r + 1, _c + 1)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Range.Value
            End Get
            Set(value As Object)
                Range.Value = value
            End Set
        End Property

        Public Sub SetValue(ByVal value As Object)
            Range.Value = value
            If TypeOf value Is Date AndAlso Style.NumberFormat = "" Then Style.NumberFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        End Sub

        ''' <summary>A formula with its leading "=".</summary>
        Public Property Formula As String
            Get
                Return If(Range.Formula = "", Nothing, "=" & Range.Formula)
            End Get
            Set(value As String)
                Range.Formula = If(value, "").TrimStart("="c)
            End Set
        End Property

        Public ReadOnly Property Style As CellStyle
            Get
                Return New CellStyle(Range)
            End Get
        End Property
        Public ReadOnly Property Row As ExcelRow
            Get
                Return New ExcelRow(_r)
            End Get
        End Property
        Public ReadOnly Property Column As ExcelColumn
            Get
                Return New ExcelColumn(_sheet, _c)
            End Get
        End Property
    End Class

    Public Class CellRange
        Implements IEnumerable(Of ExcelCell)

        Private ReadOnly _sheet As ExcelWorksheet

        Friend Sub New(ByVal sheet As ExcelWorksheet, ByVal firstRow As Integer, ByVal firstColumn As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            _sheet = sheet
            FirstRowIndex = firstRow
            FirstColumnIndex = firstColumn
            LastRowIndex = lastRow
            LastColumnIndex = lastColumn
        End Sub

        Public ReadOnly Property FirstRowIndex As Integer
        Public ReadOnly Property FirstColumnIndex As Integer
        Public ReadOnly Property LastRowIndex As Integer
        Public ReadOnly Property LastColumnIndex As Integer

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As ExcelCell
            Get
                Return New ExcelCell(_sheet, FirstRowIndex + row, FirstColumnIndex + column)
            End Get
        End Property

        ''' <summary>A range by A1 reference, e.g. "B2" or "A1:C3".</summary>
        Public Function GetSubrange(ByVal reference As String) As CellRange
            Dim address As New ExcelAddressBase(reference)
            Return New CellRange(_sheet, address.Start.Row - 1, address.Start.Column - 1, address.End.Row - 1, address.End.Column - 1)
        End Function

        Public Function GetSubrange(ByVal firstCell As String, ByVal lastCell As String) As CellRange
            Return GetSubrange(firstCell & ":" & lastCell)
        End Function

        Public Sub Clear(ByVal options As ClearOptions)
            Dim range As ExcelRange = _sheet.Sheet.Cells(FirstRowIndex + 1, FirstColumnIndex + 1, LastRowIndex + 1, LastColumnIndex + 1)
            If (options And ClearOptions.Content) <> 0 Then range.Value = Nothing : range.Formula = ""
            If (options And ClearOptions.Format) <> 0 Then range.StyleName = "Normal"
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ExcelCell) Implements IEnumerable(Of ExcelCell).GetEnumerator
            Return Cells().GetEnumerator()
        End Function

        Private Iterator Function Cells() As IEnumerable(Of ExcelCell)
            For r As Integer = FirstRowIndex To LastRowIndex
                For c As Integer = FirstColumnIndex To LastColumnIndex
                    Yield New ExcelCell(_sheet, r, c)
                Next
            Next
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
