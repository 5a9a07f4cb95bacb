Imports System.IO
Imports Xunit

' A trigger keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The settings tables the engine hands to a trigger, built with the columns and defaults of 032 modCommonAll
''' (gSettingsTriggers, gSettingsTriggersRuntime, gSettingsTriggersDB), logging to files under logDir.
''' </summary>
Friend Module TriggerSettings

    Friend Function Settings(logDir As String) As DataTable
        Dim t As New DataTable
        For Each c As String In {"Instance", "Pool", "AllLog", "LogDirectory", "ACRlist"}
            t.Columns.Add(c, GetType(String))
        Next
        For Each c As String In {"ACR", "LogAll", "BackgroundLogging", "AllowAddVar", "AllowAddSharedVar"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        t.Rows.Add("1", "", "All.log", logDir, "", False, False, False, True, True)
        Return t
    End Function

    Friend Function SettingsRuntime() As DataTable
        Dim t As New DataTable
        For Each c As String In {"EnableLogging", "AutoLog", "CollectErrors", "SetupCanceled", "DBO", "Log2Database", "PostRecordDataSet", "PostRecordData"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        For Each c As String In {"ErrorList", "ErrorMessage", "SetupData", "WorkflowName", "WorkflowID", "PresetList", "LogTable", "RecordDataSetName", "RecordDataName", "RecordDataTableName"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("ErrorCounter", GetType(Short))
        Dim r As DataRow = t.NewRow
        For Each c As DataColumn In t.Columns
            r(c) = If(c.DataType Is GetType(Boolean), CObj(False), If(c.DataType Is GetType(Short), CObj(0S), CObj("")))
        Next
        r("EnableLogging") = True : r("WorkflowName") = "Tests" : r("WorkflowID") = "001"
        t.Rows.Add(r)
        Return t
    End Function

    Friend Function SettingsDB() As DataTable
        Dim t As New DataTable
        t.Columns.Add("MonitorWarning", GetType(Boolean)) : t.Columns.Add("MonitorError", GetType(Boolean))
        t.Columns.Add("Title", GetType(String)) : t.Columns.Add("LogErrors", GetType(Boolean)) : t.Columns.Add("DBlogConfig", GetType(String))
        t.Rows.Add(False, False, "", False, "")
        Return t
    End Function

    Friend Function NewDir(root As String, name As String) As String
        Dim dir As String = Path.Combine(root, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
