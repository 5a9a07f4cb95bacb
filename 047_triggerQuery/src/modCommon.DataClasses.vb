' Simple data holders for configuration variables, variable groups, presets, error-log entries and
' triggers. Each is a class of public fields, and the string fields start as "", so callers can
' read them without null checks. All are hidden from COM.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsVariable
    Public varName as String = ""
    Public varValue as String = ""
    Public varDescription as String = ""
    Public varReadOnly  as Boolean  = false
    Public varGroup as String = ""
    ''' <summary>
    ''' This has no initialiser, so it holds the default Date until it is set.
    ''' </summary>
    Public varLastUpdate as Date
    Public varHidden as Boolean  = false
End Class

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsGroups
    Public varName as String = ""
    Public varDescription as String = ""
End Class

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsPreset
    Public Description as String = ""
End Class

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsErrorList
    Public ErrorID as String = ""
    ''' <summary>
    ''' The timestamp is kept as text, not as a Date.
    ''' </summary>
    Public Timestamp as String = ""
    Public WorkflowName as String = ""
    Public Command As String = ""
    Public ErrorMessage as String = ""
    Public Logfile as String = ""
End Class

<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsTrigger
    Public varTrigger as String = ""
    Public varDescription as String = ""
End Class
