Partial Class frmCommandOpenDatabase
    Inherits System.Windows.Forms.Form

End Class
