''' <summary>
''' rsMoveTo: moves a record set handle to a record: a record number (from 1), or a column and the
''' value to find in it.
''' </summary>
Public Class frmCommandrsMoveTo
    Inherits frmCommandFields

    Public Sub New()
        AddField("Handle", New TextBox)
        AddField("Record number or column", New TextBox)
        AddField("Value (column search)", New TextBox)
        Text = "rsMoveTo Properties"
    End Sub
End Class
