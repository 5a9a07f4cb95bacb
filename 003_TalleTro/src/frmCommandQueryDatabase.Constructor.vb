' Partial form whose instances each get a fresh clsDatabase and an empty DataSet; the constructor
' only runs InitializeComponent to build its controls.
Partial Public Class frmCommandQueryDatabase
    Inherits System.Windows.Forms.Form

    Private localDatabase As New clsDatabase
    Private lDataSet As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
