''' <summary>
''' Four plain data classes with defaulted public fields and no methods: clsVariable describes one
''' named variable with its value and flags, clsGroups and clsACRlist each pair a name or trigger
''' with a description, and clsCredential pairs a UNC path and drive letter with login details.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsVariable
    Public varName As String = ""
    Public varValue As String = ""
    Public varDescription As String = ""
    Public varReadOnly As Boolean = False
    Public varGroup As String = ""
    Public varHidden As Boolean = False
    ''' <summary>
    ''' With no initializer this starts as DateTime.MinValue.
    ''' </summary>
    Public varLastUpdate As DateTime
    Public isUsed As Boolean = False
End Class
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsGroups
    Public varName As String = ""
    Public varDescription As String = ""
End Class
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsACRlist
    Public varTrigger As String = ""
    Public varDescription As String = ""
End Class
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsCredential
    Public colEnabled As Boolean = True
    Public colUNCpath As String = ""
    Public colDriveLetter As String = ""
    Public colUsername As String = ""
    Public colPassword As String = ""
    Public colRemoteControl As Boolean = False
    Public colDescription As String = ""
    Public colDaemons As String = modCommonAll.dInstance
End Class
