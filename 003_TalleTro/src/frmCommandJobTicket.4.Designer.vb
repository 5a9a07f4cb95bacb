Partial Class frmCommandJobTicket
    Inherits System.Windows.Forms.Form

End Class
