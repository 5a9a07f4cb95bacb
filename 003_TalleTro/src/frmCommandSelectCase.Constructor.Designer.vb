Partial Class frmCommandSelectCase
    Inherits System.Windows.Forms.Form

    Public Sub New()

        pluginCombo1 = New ComboIcon()
        pluginCombo2 = New ComboIcon()
        pluginCombo3 = New ComboIcon()
        pluginCombo4 = New ComboIcon()
        pluginCombo5 = New ComboIcon()
        pluginCombo6 = New ComboIcon()
        pluginCombo7 = New ComboIcon()
        pluginCombo8 = New ComboIcon()

        InitializeComponent()

    End Sub

End Class
