Partial Class frmProperties
    Inherits System.Windows.Forms.Form

End Class
