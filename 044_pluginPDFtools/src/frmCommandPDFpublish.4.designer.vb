Partial Class frmCommandPDFpublish
    Inherits System.Windows.Forms.Form

End Class
