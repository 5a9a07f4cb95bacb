Imports System.Data
Imports System.IO
Imports QueryADataset
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Partial Module modMain

    Friend Function TrackingGroupEdit(ByVal strGroup As String, ByVal strNewName As String, ByVal strDescription As String, ByVal dbInfo As String) As String
        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("UPDATE WEB_GROUPS SET colName='" & DR(strNewName) & "', colDescription='" & DR(strDescription) & "' WHERE colName='" & DR(strGroup) & "'") AndAlso
                        frmWEB.Query("UPDATE WEB_FLOWS SET colGroup='" & DR(strNewName) & "' WHERE colGroup='" & DR(strGroup) & "'") AndAlso
                        frmWEB.Query("UPDATE WEB_STEPS SET colGroup='" & DR(strNewName) & "' WHERE colGroup='" & DR(strGroup) & "'") Then
                        strReturn = "OK"
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
                strReturn = "WEB is not a valid Preset Database!"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupEdit:" & ex.Message, LogMessageEnum.eError)
            strReturn = ex.Message
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn
    End Function
    Friend Function GetEncoding(strEncoding As String, Optional strFile As String = "") As System.Text.Encoding
        Try
            If Regex.IsMatch(strEncoding, "(?i:codepage)") Then
                Return System.Text.Encoding.GetEncoding(Integer.Parse(Regex.Replace(strEncoding, "(?i:codepage)(.+)", "$1").Trim()))
            End If
            Select Case strEncoding.ToUpper()
                Case "DEFAULT", "ANSI"
                    Return System.Text.Encoding.Default
                Case "AUTODETECT"
                    If Not strFile = "" Then
                        Try
                            Using oReader As StreamReader = New StreamReader(strFile, True)
                                If oReader.Peek() >= 0 Then
                                    oReader.ReadToEnd()
                                End If
                                Return oReader.CurrentEncoding
                            End Using
                        Catch ex As Exception
                            Return System.Text.Encoding.Default
                        End Try
                    Else
                        Return System.Text.Encoding.Default
                    End If
                Case "ASCII"
                    Return System.Text.Encoding.ASCII
                Case "BIGENDIANUNICODE", "BIGENDIANUNICODE NOBOM"
                    Return New System.Text.UnicodeEncoding(True, Not strEncoding.ToUpper().Contains("NOBOM"))
                Case "UNICODE", "UNICODE NOBOM"
                    Return New System.Text.UnicodeEncoding(False, Not strEncoding.ToUpper().Contains("NOBOM"))
                Case "BIGENDIANUTF32", "BIGENDIANUTF-32", "BIGENDIANUTF32 NOBOM", "BIGENDIANUTF-32 NOBOM"
                    Return New System.Text.UTF32Encoding(True, Not strEncoding.ToUpper().Contains("NOBOM"))
                Case "UTF32", "UTF-32", "UTF32 NOBOM", "UTF-32 NOBOM"
                    Return New System.Text.UTF32Encoding(False, Not strEncoding.ToUpper().Contains("NOBOM"))
                Case "UTF8", "UTF-8", "UTF8 NOBOM", "UTF-8 NOBOM"
                    Return New System.Text.UTF8Encoding(Not strEncoding.ToUpper().Contains("NOBOM"))
                Case "UTF7", "UTF-7"
                    Return New System.Text.UTF7Encoding()
                Case Else
                    Return System.Text.Encoding.GetEncoding(strEncoding)
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in GetEncoding: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        Return System.Text.Encoding.Default
    End Function
    Friend Function TrackingGroupRemove(ByVal strGroup As String, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(strGroup) & "'") AndAlso
                        frmWEB.Query("DELETE FROM WEB_FLOWS WHERE colGroup='" & DR(strGroup) & "'") AndAlso
                        frmWEB.Query("DELETE FROM WEB_GROUPS WHERE colName='" & DR(strGroup) & "'") Then
                        strReturn = "OK"
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
                strReturn = "WEB is not a valid Preset Database!"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupRemove:" & ex.Message, LogMessageEnum.eError)
            strReturn = ex.Message
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function
    Friend Function TrackingGroupInfo(ByVal strGroup As String, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("SELECT * FROM WEB_GROUPS WHERE colName='" & DR(strGroup) & "'") Then
                        If frmWEB.ReadDataset.Tables.Item(0).Rows.Count > 0 Then
                            strReturn = frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colName").ToString() & MASTER_SEP_7
                            strReturn &= frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colDescription").ToString()
                        End If
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingGroupInfo:" & ex.Message, LogMessageEnum.eError)
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn
    End Function
    Friend Function TrackingLoadGroups(ByVal dbInfo As String) As Collection

        Dim lstGroups As New Collection
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("SELECT * FROM WEB_GROUPS ORDER BY colName") Then
                        For Each thisRow As DataRow In frmWEB.ReadDataset.Tables.Item(0).Rows
                            lstGroups.Add(If(thisRow.Item("colName").ToString(), ""))
                        Next
                    Else
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadGroups:" & ex.Message, LogMessageEnum.eError)
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return lstGroups

    End Function
    Friend Function TrackingLoadFlows(ByVal strGroup As String, ByVal dbInfo As String) As Collection

        Dim lstFlows As New Collection
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("SELECT colName FROM WEB_FLOWS WHERE colGroup='" & DR(strGroup) & "' ORDER BY colName") Then
                        For Each thisRow As DataRow In frmWEB.ReadDataset.Tables.Item(0).Rows
                            lstFlows.Add(If(thisRow.Item("colName").ToString(), ""))
                        Next
                    Else
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadFlows:" & ex.Message, LogMessageEnum.eError)
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return lstFlows

    End Function
    Friend Function TrackingFlowAdd(ByVal strGroup As String, ByVal strFlowName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    Dim strSQL As String = "INSERT INTO WEB_FLOWS (colEnabled,colDeleteJobs,colName,colDescription,colGroup,colSteps,colStatus,colQueueProgress) VALUES ("
                    If bEnabled Then
                        strSQL &= "'1',"
                    Else
                        strSQL &= "'0',"
                    End If
                    If bDeleteJobs Then
                        strSQL &= "'1',"
                    Else
                        strSQL &= "'0',"
                    End If
                    strSQL &= "'" & DR(strFlowName) & "'"
                    strSQL &= ",'" & DR(strFlowDescription) & "'"
                    strSQL &= ",'" & DR(strGroup) & "'"
                    strSQL &= ",'" & iSteps.ToString() & "'"
                    strSQL &= ",'DONE',0)"
                    If frmWEB.Query(strSQL) Then
                        strReturn = "OK"
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
                strReturn = "WEB is not a valid Preset Database!"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowAdd:" & ex.Message, LogMessageEnum.eError)
            strReturn = ex.Message
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function
    Friend Function TrackingFlowRemove(ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("DELETE FROM WEB_STEPS WHERE colGroup='" & DR(strGroup) & "' AND colFlow='" & DR(strFlow) & "'") AndAlso
                        frmWEB.Query("DELETE FROM WEB_FLOWS WHERE colGroup='" & DR(strGroup) & "' AND colName='" & DR(strFlow) & "'") Then
                        strReturn = "OK"
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
                strReturn = "WEB is not a valid Preset Database!"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowRemove:" & ex.Message, LogMessageEnum.eError)
            strReturn = ex.Message
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function
    Friend Function TrackingFlowEdit(ByVal strGroup As String, ByVal strFlowName As String, ByVal strNewName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    Dim strSQL As String = "UPDATE WEB_FLOWS SET colName='" & DR(strNewName) & "', colDescription='" & DR(strFlowDescription) & "', colSteps='" & iSteps.ToString() & "'"
                    If bEnabled Then
                        strSQL &= ", colEnabled='1'"
                    Else
                        strSQL &= ", colEnabled='0'"
                    End If
                    If bDeleteJobs Then
                        strSQL &= ", colDeleteJobs='1'"
                    Else
                        strSQL &= ", colDeleteJobs='0'"
                    End If
                    strSQL &= " WHERE colName='" & DR(strFlowName) & "' AND colGroup='" & DR(strGroup) & "'"
                    If frmWEB.Query(strSQL) Then
                        strReturn = "OK"
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
                strReturn = "WEB is not a valid Preset Database!"
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowAdd:" & ex.Message, LogMessageEnum.eError)
            strReturn = ex.Message
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function
    Friend Function TrackingFlowInfo(ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & DR(strGroup) & "' AND colName='" & DR(strFlow) & "'") Then
                        If frmWEB.ReadDataset.Tables.Item(0).Rows.Count > 0 Then
                            strReturn = frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colName").ToString() & MASTER_SEP_7
                            strReturn &= frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colDescription").ToString() & MASTER_SEP_7
                            strReturn &= frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colSteps").ToString() & MASTER_SEP_7
                            strReturn &= frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colEnabled").ToString() & MASTER_SEP_7
                            strReturn &= frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colDeleteJobs").ToString()
                        End If
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingFlowInfo:" & ex.Message, LogMessageEnum.eError)
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function
    Friend Function TrackingLoadSteps(ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

        Dim strReturn As String = ""
        Dim frmWEB As New clsDatabase
        Try
            Dim tmpPreset As clsDBpreset = GetWEBhandle(dbInfo)
            If Not tmpPreset Is Nothing Then
                frmWEB.dbDriver = tmpPreset.dbDriver
                frmWEB.strHandle = tmpPreset.dbName
                frmWEB.strDescription = tmpPreset.dbDescription
                frmWEB.intConnectionTimeout = tmpPreset.dbConnectionTimeout
                frmWEB.intQueryTimeout = tmpPreset.dbQueryTimeout
                If PresetOpenDatabase(tmpPreset, frmWEB) = True Then
                    If frmWEB.Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & DR(strGroup) & "' AND colName='" & DR(strFlow) & "'") Then
                        If frmWEB.ReadDataset.Tables.Item(0).Rows.Count > 0 Then
                            strReturn = frmWEB.ReadDataset.Tables.Item(0).Rows(0).Item("colSteps").ToString() & MASTER_SEP_7
                            If frmWEB.Query("SELECT * FROM WEB_STEPS WHERE colGroup='" & DR(strGroup) & "' AND colFlow='" & DR(strFlow) & "' ORDER BY colStep") Then
                                For Each thisRow As DataRow In frmWEB.ReadDataset.Tables.Item(0).Rows
                                    strReturn &= thisRow.Item("colStep").ToString() & MASTER_SEP_B
                                    strReturn &= thisRow.Item("colDescription").ToString() & MASTER_SEP_4
                                Next
                            Else
                                strReturn = frmWEB.ErrorMessage
                            End If
                        End If
                    Else
                        strReturn = frmWEB.ErrorMessage
                    End If
                Else
                End If
            Else
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingLoadSteps:" & ex.Message, LogMessageEnum.eError)
        End Try
        Try
            frmWEB.Close()
        Catch ex As Exception
        End Try
        frmWEB = Nothing
        Return strReturn

    End Function

End Module
