Partial Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    Private WithEvents pluginCombo1 As ComboIcon
    Private WithEvents pluginCombo2 As ComboIcon
    Private WithEvents pluginCombo3 As ComboIcon
    Private WithEvents pluginCombo4 As ComboIcon
    Private WithEvents pluginCombo5 As ComboIcon
    Private WithEvents pluginCombo6 As ComboIcon

End Class
