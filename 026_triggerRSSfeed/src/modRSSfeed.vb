' Decides whether a feed trigger fires. TriggerRSSfeed downloads an Atom or RSS feed with IPWorks
' and tests one condition against its entries. Data holds the feed address at index 1, the
' condition at 2, a count threshold at 3 and the feed type at 4. For new articles, CreateHash
' digests the joined entry ids, and the result is compared with the digest saved in a temp file by
' the previous call. Errors are logged and count as not firing.
Imports System.Security.Cryptography
Imports System.Text
Imports nsoftware.IPWorks

Module modRSSfeed
    ''' <summary>
    ''' Data(0) is never read. An unrecognised condition name matches no case and falls through to
    ''' False. For example, with Data(2)="FeedHasNumArticles", Data(3)="5" and 4 entries, 4 &gt;= 5
    ''' fails and the result is False.
    ''' </summary>
    Friend Function TriggerRSSfeed(ByVal Data() As String) As Boolean
        Try
            ' Only the exact text "ATOM" selects Atom; any other value, including an empty one, is
            ' read as RSS. A Data array with fewer than five elements throws here and is caught
            ' below.
            Select Case Data(4)
                Case "ATOM"
                    Using ATOM As New nsoftware.IPWorks.Atom
                        With ATOM
                            .Config("GuiAvailable=False")
                            .GetFeed(Data(1))
                            Select Case Data(2)
                                Case "FeedHasArticles"
                                    If .Entries.Count > 0 Then
                                        Return True
                                    End If
                                Case "FeedHasNewArticles"
                                    ' The file name uses the first row's Instance and
                                    ' WorkflowName, so each instance and workflow pair keeps its
                                    ' own last digest between calls.
                                    Dim stateFile As String = System.Environment.GetEnvironmentVariable("TEMP") & "\" & "_" & gSettingsTriggers.Rows(0).Item("Instance").ToString & "_" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString & "_rssinfo.tmp"
                                    Dim data1 As String = ""
                                    Dim data2 As String = ""
                                    ' With no file yet, the previous digest is empty, so the first
                                    ' run fires whenever hashing succeeds.
                                    If FileExists(stateFile) Then
                                        data1 = System.IO.File.ReadAllText(stateFile)
                                    End If
                                    ' Ids a and b join to "a:b:". Both reordering and changing ids
                                    ' alter the digest. Zero entries hash the empty string, which
                                    ' still gives a non-empty digest.
                                    For Each entry As AtomEntry In .Entries
                                        data2 &= entry.Id & ":"
                                    Next
                                    data2 = CreateHash(data2)
                                    ' The file is written before the comparison, so the next call
                                    ' compares against this fetch whether or not it fires.
                                    System.IO.File.WriteAllText(stateFile, data2)
                                    ' The digest is empty only when CreateHash failed, and that
                                    ' case never fires.
                                    If data2 <> data1 And data2 <> "" Then
                                        Return True
                                    End If
                                Case "FeedHasNumArticles"
                                    ' A non-numeric Data(3) makes Integer.Parse throw, which is
                                    ' logged and returns False.
                                    If .Entries.Count >= Integer.Parse(Data(3)) Then
                                        Return True
                                    End If
                                Case "FeedHasNoArticles"
                                    If .Entries.Count = 0 Then
                                        Return True
                                    End If
                            End Select
                        End With
                    End Using
                Case Else
                    ' This branch mirrors the Atom one, using Items, and uses Guid where the Atom
                    ' branch uses Id.
                    Using RSS As New nsoftware.IPWorks.Rss
                        With RSS
                            .Config("GuiAvailable=False")
                            .GetFeed(Data(1))
                            Select Case Data(2)
                                Case "FeedHasArticles"
                                    If .Items.Count > 0 Then
                                        Return True
                                    End If
                                Case "FeedHasNewArticles"
                                    Dim stateFile As String = System.Environment.GetEnvironmentVariable("TEMP") & "\" & "_" & gSettingsTriggers.Rows(0).Item("Instance").ToString & "_" & gSettingsTriggersRuntime.Rows(0).Item("WorkflowName").ToString & "_rssinfo.tmp"
                                    Dim data1 As String = ""
                                    Dim data2 As String = ""
                                    If FileExists(stateFile) Then
                                        data1 = System.IO.File.ReadAllText(stateFile)
                                    End If
                                    For Each entry As RSSItem In .Items
                                        data2 &= entry.Guid & ":"
                                    Next
                                    data2 = CreateHash(data2)
                                    System.IO.File.WriteAllText(stateFile, data2)
                                    If data2 <> data1 And data2 <> "" Then
                                        Return True
                                    End If
                                Case "FeedHasNumArticles"
                                    If .Items.Count >= Integer.Parse(Data(3)) Then
                                        Return True
                                    End If
                                Case "FeedHasNoArticles"
                                    If .Items.Count = 0 Then
                                        Return True
                                    End If
                            End Select
                        End With
                    End Using
            End Select
            Return False

        Catch ex As Exception
            ' This handler also catches fetch failures and file read or write errors.
            LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gets the MD5 of the string's UTF-16 bytes and returns it as Base64. On any exception it
    ''' returns an empty string.
    ''' </summary>
    Private Function CreateHash(ByVal strString As String) As String
        Try
            Dim bytSource() As Byte
            bytSource = New UnicodeEncoding().GetBytes(strString)
            Dim md5 As New MD5CryptoServiceProvider
            Return Convert.ToBase64String(md5.ComputeHash(bytSource))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The body is empty, so both arguments are ignored.
    ''' </summary>
    Friend Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)
    End Sub
End Module
