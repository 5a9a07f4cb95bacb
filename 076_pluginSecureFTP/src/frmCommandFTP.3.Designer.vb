Partial Class frmCommandFTP
    Inherits System.Windows.Forms.Form

End Class
