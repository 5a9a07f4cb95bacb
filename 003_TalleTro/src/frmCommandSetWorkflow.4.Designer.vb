Partial Class frmCommandSetWorkflow
    Inherits System.Windows.Forms.Form

End Class
