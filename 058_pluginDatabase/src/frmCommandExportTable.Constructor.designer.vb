Partial Class frmCommandExportTable
    Inherits System.Windows.Forms.Form

    Sub New()
        InitializeComponent()
    End Sub

End Class
