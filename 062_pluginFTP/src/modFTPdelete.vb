Imports System.Text.RegularExpressions
Imports Dart.Ftp

''' <summary>
''' Deletes remote files over FTP: RunFTPdelete connects through FTPconnect, optionally changes into
''' a root path, lists entries through RetrieveFilelist and ProcessList into lFileList, deletes the
''' non-directory entries, then closes the connection; all helpers share the module-level fields
''' below.
''' </summary>
Module modFTPdelete
	
	''' <summary>
	''' Shared connection, replaced by a new instance in every FTPconnect call, so the helpers only
	''' work after FTPconnect has run.
	''' </summary>
	Private WithEvents dartFTP As Ftp
	''' <summary>
	''' Treated as a regular expression, not a wildcard, and applied only to non-directory entry
	''' names.
	''' </summary>
	Private lSearchPattern As String = ""
	Private lFileList As Collection = New Collection
	''' <summary>
	''' Server-reported working directory; DoCheckLink returns here after probing a link target.
	''' </summary>
	Private lCurrentDirectory As String = ""
	Private lRootPath As String = ""
	
	''' <summary>
	''' Data layout used here: 1 host, 2 port, 3 user, 4 password, 5 root path, 6 recursion flag, 7
	''' name pattern, 9 passive flag, 10 secure flag, 11 proxy type, 12 to 15 proxy host, port, user
	''' and password.
	''' </summary>
	Friend Sub RunFTPdelete(ByVal Data As String())
		Dim prjCounter As Integer = 0

		Try

			LogMessage( "-- Deleting file(s) on [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			' Module fields outlive the call, so they are reset before each run to avoid reusing
			' the previous run's list or paths.
			lSearchPattern = ""
			lCurrentDirectory = ""
			lRootPath = ""

			lFileList = New Collection

			lRootPath = Data(5)									' root path
			lSearchPattern = Data(7) 												' wildcards
			
			' A failed connection jumps straight to Abort; FTPconnect has already logged the
			' reason.
			If Not FTPconnect(Data) Then GoTo ErrorHandler
			
			' set rootpath as current directory
			If lRootPath <> "" Then DoCwd(lRootPath)
			
			LogMessage(" • working directory is " & lCurrentDirectory, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			
			' Data(6) equal to "1" lists the whole tree below the working directory; any other
			' value lists only that directory.
			RetrieveFilelist(Data(6))

			If lFileList.Count > 0 Then
				
				LogMessage(" • " & lFileList.Count.ToString & " item(s) found", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				
				For Each item As clsFileInfo In lFileList

					' Directories are never removed, only files and links, so a recursive run
					' leaves the folder structure in place.
					If item.isDirectory = False Then
						
                            dartFTP.Delete(item.Directory & "/" & item.FileName)
                            ' Int truncates the size, e.g. 3000 bytes gives 2.93 and logs "2 kb".
                            LogMessage(" • deleted file " & item.Directory & "/" & item.FileName & " (" & Int(item.FileSize / 1024).ToString & " kb)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
						
						prjCounter = prjCounter + 1
						
					End If
					
				Next

                    LogMessage( " • deleted " & prjCounter.ToString & " file(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			Else
                    LogMessage(" • no files found.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			End If
			
                LogMessage(" • disconnecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			Try
				' A short timeout keeps the polite Close from hanging; if it fails, Abort drops
				' the connection.
				dartFTP.Timeout = 1000
				dartFTP.Close()
			Catch ex As Exception
				dartFTP.Abort()
			End Try
			
			lFileList = Nothing

		Catch ex As Exception

            ' A failed Delete lands here, so the remaining files in the list are not attempted.
            LogMessage(">>> ERROR in FTPdelete: " & ex.Message, LogMessageEnum.eError, True)
            GoTo ErrorHandler

        End Try

        ' Prevents a successful run from falling through into ErrorHandler.
        Exit Sub

ErrorHandler:
        dartFTP.Abort()
	End Sub

	''' <summary>
	''' Errors are logged and swallowed, so a failed listing leaves lFileList empty and the run
	''' reports "no files found".
	''' </summary>
	Private Sub RetrieveFilelist(ByVal Subdir As String)
		
		Try
			
            LogMessage(" • retrieving filelist...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			
			Select Case Subdir
				
				Case "1"
					Dim myList As Dart.Ftp.Listing
					' The server listing always uses "*"; name filtering happens afterwards in
					' ProcessList.
					myList = dartFTP.ListDirectoryTree(lCurrentDirectory, "*", False)
					ProcessList(myList)

				Case Else
					Dim myList As Dart.Ftp.Listing
					myList = dartFTP.List(lCurrentDirectory, "*", ListType.Full)
					ProcessList(myList)
				
			End Select
			
		Catch ex As Exception

            LogMessage(">>> ERROR in RetrieveFileList: " & ex.Message, LogMessageEnum.eError, True)

        End Try
		
	End Sub

	''' <summary>
	''' Converts each listing entry into a clsFileInfo in lFileList, flagging each one as a
	''' directory, file, file link or folder link.
	''' </summary>
	Private Sub ProcessList(ByRef myListing As Listing)
		
		Try
			
			For Each myEntry As ListEntry In myListing
				
				Dim FI As clsFileInfo = New clsFileInfo

				If myEntry.Type = EntryType.Error Then		' line couldn't be processed
					
					' Unparsed listing lines are only logged; they never reach the delete list.
					If myEntry.ToString() <> "" Then InvalidList(myEntry.ToString())
					
				Else

					If myEntry.Type = EntryType.Directory Then				' directory...
						
						' Directories skip the pattern check and are kept so the list count
						' includes them, while RunFTPdelete ignores them.
						If myEntry.Name <> "." And myEntry.Name <> ".." Then
							
							FI.FileName = myEntry.Name
							FI.FileSize = myEntry.Length
							FI.LastWrite = myEntry.LastWriteTime
							FI.isDirectory = True
							FI.isLink = False
							FI.isFolderLink = False
							FI.Directory = myEntry.DirectoryName
							lFileList.Add(FI)
							
						End If
						
					End If

                    If myEntry.Name <> "." And myEntry.Name <> ".." And Not myEntry.Type = EntryType.Directory Then	' not a directory

                        ' IsMatch is unanchored: pattern "txt" matches both "a.txt" and
                        ' "txtold.bin"; a glob such as "*.txt" is not a valid expression, throws,
                        ' and the Catch below drops every remaining entry.
                        If Regex.IsMatch(myEntry.Name, lSearchPattern) Then

                            Select Case myEntry.Type

                                Case EntryType.Link			' which is probably a file or folder link that points to somewhere
                                    FI.FileName = myEntry.Name
                                    FI.FileSize = myEntry.Length
                                    FI.LastWrite = myEntry.LastWriteTime
                                    FI.Directory = myEntry.DirectoryName

                                    ' The link target is probed by changing into it; success marks
                                    ' a folder link, failure a file link.
                                    If DoCheckLink(myEntry.Destination) Then
                                        FI.isDirectory = False
                                        FI.isLink = False
                                        FI.isFolderLink = True
                                    Else
                                        FI.isDirectory = False
                                        FI.isLink = True
                                        FI.isFolderLink = False
                                    End If
                                    lFileList.Add(FI)

                                Case Else
                                    FI.FileName = myEntry.Name
                                    FI.FileSize = myEntry.Length
                                    FI.LastWrite = myEntry.LastWriteTime      ' file...
                                    FI.isDirectory = False
                                    FI.isLink = False
                                    FI.isFolderLink = False
                                    FI.Directory = myEntry.DirectoryName
                                    lFileList.Add(FI)

                            End Select

                        End If

                    End If

                End If
				
			Next
			
		Catch ex As Exception

            LogMessage(">>> ERROR in ProcessList: " & ex.Message, LogMessageEnum.eError, True)

        End Try
		
	End Sub

	''' <summary>
	''' Logs an unparsed listing line as a warning; logging errors are ignored so listing continues.
	''' </summary>
	Private Sub InvalidList(ByVal ln As String)
		
        Try

            LogMessage("Some non-UNIX or non-DOS listing were encountered. " & vbCrLf & _
                  "This sample only supports UNIX and DOS listings. " & vbCrLf & vbCrLf & _
                  "Here are some of the lines that failed: " & vbCrLf & vbCrLf & _
                  ln, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch
        End Try
		
	End Sub

	''' <summary>
	''' Returns True when the server accepts the target as a directory, after moving back to
	''' lCurrentDirectory; a failed return move is only logged and still yields True.
	''' </summary>
	Private Function DoCheckLink(ByVal entry As String) As Boolean
		
        Try

            dartFTP.SetDirectory(entry)

        Catch						' is file
            Return False
        End Try

        Try

            dartFTP.SetDirectory(lCurrentDirectory)

        Catch ex As Exception

            If ex.Message.Trim <> "" Then LogMessage(">>> ERROR in DoCheckLink: " & ex.Message, LogMessageEnum.eError, True)

        End Try

        Return True
		
	End Function

	''' <summary>
	''' Stores the server's own report of the new directory rather than the requested path; failures
	''' are logged and rethrown to the caller.
	''' </summary>
	Private Sub DoCwd(ByVal Path As String)

        Try

            dartFTP.SetDirectory(Path)
            lCurrentDirectory = dartFTP.GetDirectory

        Catch ex As Exception

            LogMessage(ex.Message, LogMessageEnum.eError, True)
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Builds and configures a new connection from Data, connects and logs in; returns True with
    ''' lCurrentDirectory set, or False after logging any failure.
    ''' </summary>
    Private Function FTPconnect(ByVal Data As String()) As Boolean

        Try

            dartFTP = New Ftp

            LogMessage(" • resolving host [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' The lookup only feeds the log line below; a host that cannot be resolved throws and
            ' makes the function return False.
            Dim ipServer As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Data(1))
            Dim ipAddresses As System.Net.IPAddress() = ipServer.AddressList
            With dartFTP

                With .Session

                    .AsciiExtensions.Enabled = False

                    ' A non-numeric port in Data(2) makes Integer.Parse throw, so the function
                    ' returns False.
                    .RemoteEndPoint = New IPEndPoint(Data(1), Integer.Parse(Data(2)))

                    ' Without Data(9) equal to "1" the library's default connect type is kept;
                    ' Data(10) only chooses between the two passive modes.
                    If Data(9) = "1" Then
                        If Data(10) = "1" Then
                            .ConnectType = Dart.Ftp.DataConnectType.SecurePassive
                            LogMessage(" • connection type: secure-passive", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        Else
                            .ConnectType = Dart.Ftp.DataConnectType.Passive
                            LogMessage(" • connection type: passive", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    End If

                    .Username = Data(3)
                    .Password = Data(4)

                    ' Text not listed here leaves Proxy.Type unchanged.
                    Select Case Data(11)
                        Case "None"
                            .Proxy.Type = ProxyType.None
                        Case "Socks V4"
                            .Proxy.Type = ProxyType.Socks4
                        Case "Socks V5"
                            .Proxy.Type = ProxyType.Socks5
                        Case "SITE Hostname"
                            .Proxy.Type = ProxyType.SITE
                        Case "USER"
                            .Proxy.Type = ProxyType.USER
                        Case "OPEN"
                            .Proxy.Type = ProxyType.OPEN
                        Case "HTTP Connect"
                            .Proxy.Type = ProxyType.Http
                    End Select
                    ' Proxy endpoint and credentials are read only when a proxy type is in effect.
                    If .Proxy.Type <> ProxyType.None Then
                        .Proxy.RemoteEndPoint = New IPEndPoint(Data(12), Integer.Parse(Data(13)))
                        .Proxy.Username = Data(14)
                        .Proxy.Password = Data(15)
                    End If

                    ' Neither the control nor the data channel is encrypted.
                    .Security.EncryptControl = EncryptControl.None
                    .Security.EncryptData = False

                End With

                LogMessage(" • connecting to " & ipServer.HostName & " [" & ipAddresses(0).ToString & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Try
                    dartFTP.Connect()

                    ' Each server response from login is logged.
                    For Each r As Response In dartFTP.Authenticate()
                        LogMessage(r.Text, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Next

                    ' If the server rejects OPTS UTF8 ON with a code above 299, UTF-8 is still set
                    ' first and then replaced by the system default encoding below.
                    Dim doQuitUTF8 As Boolean = False
                    ' Enabling UTF8 automatically does a HELP SITE command and updates the Features.Utf8Encoding flag
                    If dartFTP.Features.Utf8Encoding Then
                        ' If Utf8 encoding has been enabled automatically, let's send OPTS UTF8 ON to tell the
                        ' server that we are sending filename arguments as UTF8.
                        If dartFTP.Send("OPTS UTF8 ON").Code > 299 Then
                            'turn native encoding if server doesn't like the UTF8 command.
                            doQuitUTF8 = True
                        End If
                        dartFTP.Encoding = System.Text.Encoding.UTF8
                    End If

                    If dartFTP.Features.Utf8Encoding Then
                        If doQuitUTF8 Then
                            dartFTP.Encoding = System.Text.Encoding.Default
                        End If
                    End If

                Catch ex As Exception

                    ' Closes a half-open session before reporting failure, so RunFTPdelete only
                    ' has to Abort.
                    If dartFTP.Connected Then dartFTP.Close()

                    LogMessage(">>> ERROR in FTPconnect: " & ex.Message, LogMessageEnum.eError, True)

                    Return False

                End Try

                ' Records the login directory as the starting point for listing when no root path
                ' is given.
                lCurrentDirectory = dartFTP.GetDirectory

            End With

            Return True

        Catch Ex As Exception

            LogMessage(">>> ERROR in FTPconnect: " & Ex.Message, LogMessageEnum.eError, True)

            Return False

        End Try

    End Function

End Module
