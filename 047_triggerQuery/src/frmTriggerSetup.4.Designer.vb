Partial Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

End Class
