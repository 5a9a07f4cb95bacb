Partial Class frmLib
    Inherits System.Windows.Forms.Form

End Class
