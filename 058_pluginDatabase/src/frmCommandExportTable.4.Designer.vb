Partial Class frmCommandExportTable
    Inherits System.Windows.Forms.Form

End Class
