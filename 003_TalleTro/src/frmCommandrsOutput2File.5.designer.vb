Partial Class frmCommandrsOutput2File
    Inherits System.Windows.Forms.Form

End Class
