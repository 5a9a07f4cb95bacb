''' <summary>
''' CloseHandle: the database handle to close; "*" closes every handle but the system ones.
''' </summary>
Public Class frmCommandCloseHandle
    Inherits frmCommandFields

    Public Sub New()
        AddField("Handle", New TextBox With {.Text = "*"})
        Text = "CloseHandle Properties"
    End Sub
End Class
