''' <summary>
''' The settings tables the engine hands a plugin before a run, built as 032 modCommonAll builds them;
''' shared by the plugin test hosts.
''' </summary>
Friend Module EngineTables

    Friend Function Settings(logDir As String) As DataTable
        Dim t As New DataTable
        For Each c As String In {"Instance", "Pool", "AllLog", "LogDirectory", "ACRlist"}
            t.Columns.Add(c, GetType(String))
        Next
        For Each c As String In {"BackgroundLogging", "ACR", "LogAll", "AllowAddVar", "AllowAddSharedVar"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        t.Rows.Add(t.NewRow)
        t.Rows(0)("Instance") = "1" : t.Rows(0)("Pool") = "" : t.Rows(0)("AllLog") = "All.log" : t.Rows(0)("LogDirectory") = logDir
        t.Rows(0)("ACRlist") = "" : t.Rows(0)("BackgroundLogging") = False : t.Rows(0)("ACR") = False : t.Rows(0)("LogAll") = False
        t.Rows(0)("AllowAddVar") = True : t.Rows(0)("AllowAddSharedVar") = True
        Return t
    End Function

    Friend Function SettingsDB() As DataTable
        Dim t As New DataTable
        t.Columns.Add("MonitorWarning", GetType(Boolean)) : t.Columns.Add("MonitorError", GetType(Boolean))
        t.Columns.Add("Title", GetType(String)) : t.Columns.Add("LogErrors", GetType(Boolean)) : t.Columns.Add("DBlogConfig", GetType(String))
        t.Rows.Add(False, False, "", False, "")
        Return t
    End Function

    Friend Function SettingsRuntime() As DataTable
        Dim t As New DataTable
        For Each c As String In {"EnableLogging", "AutoLog", "PostRecordDataSet", "PostRecordData", "CollectErrors", "SetupCanceled", "DBO", "Log2Database"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        For Each c As String In {"RecordDataSetName", "RecordDataName", "RecordDataTableName", "ErrorList", "ErrorMessage", "SetupData", "WorkflowName", "WorkflowID", "PresetList", "LogTable"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("ErrorCounter", GetType(Short))
        Dim r As DataRow = t.NewRow
        For Each c As DataColumn In t.Columns
            r(c) = If(c.DataType Is GetType(Boolean), CObj(False), If(c.DataType Is GetType(Short), CObj(0S), CObj("")))
        Next
        r("EnableLogging") = True : r("AutoLog") = True : r("WorkflowName") = "Tests" : r("WorkflowID") = "1"
        t.Rows.Add(r)
        Return t
    End Function

End Module
