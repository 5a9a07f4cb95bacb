Partial Class frmCommandFileDistributor
    Inherits System.Windows.Forms.Form

End Class
