' Purges either one file or the files of a folder tree, by age or by keeping only the newest N
' files in each directory, and can move files to another folder before deleting them. RunPurgeFile
' reads the positional Data array and takes the mode from Data(12). In age mode each file goes
' through ProcesFile, while count mode sorts a DataTable and calls PurgeFileSub directly.
' PurgeFileSub moves or deletes the file and sets the shared bDidSomething flag, which
' RunPurgeFile clears at the start and checks at the end.
Imports System.IO
Imports System.Text.RegularExpressions

Module modPurgeFile
  ''' <summary>
  ''' Cleared on each run and set whenever a file or folder is actually removed; it only decides
  ''' whether "nothing to do" is logged.
  ''' </summary>
  Private bDidSomething As Boolean = False

  '   Data(0) : Operation
  '   Data(1) : Age in Days
  '   Data(2) : Folder/File
  '   Data(3) : File/Dir
  '   Data(4) : Recursive : -0-/1 
  '   Data(5) : DoHidden  : -0-/1 
  '   Data(6) : DoEmptyDir: 0/-1-
  '   Data(7) : DoMove    : -0-/1
  '   Data(8) : Destination folder
  '   Data(9) : Autocreate: 0/-1-
  '   Data(10): Datum : CREATIONDATE / MODIFICATIONDATe
  '   Data(11): RegEx Filter

  Friend Sub RunPurgeFile(ByVal [Data]() As String, ByVal [orgData]() As String)

    Try
      bDidSomething = False
      LogMessage("-- Purge file...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

      ' Blank options take defaults: creation date for the age, regex "." (matches any non-empty
      ' name) as the filter, and age-based mode.
      If Data(10) = "" Then Data(10) = "CREATIONDATE"
      If Data(11) = "" Then Data(11) = "."
      If Data(12) = "" Then Data(12) = "TIMESTAMP"

      Select Case Data(12)
        Case "TIMESTAMP"
          LogMessage(" • purge based on timestamp: >" & Data(1) & " day(s)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

          Select Case Data(3)
            ' A single file is checked with filter "." instead of Data(11), so only its age
            ' decides.
            Case "FILE"
              'Data(2) is File
              ProcesFile(New FileInfo(Data(2)), Data(1), Data(7), Data(8), Data(9), Data(2), Data(3), Data(10), ".")

            Case "DIR"
              'Data(2) is Dir
              Dim dirInfo As New DirectoryInfo(Data(2))

              Dim searchOpt As SearchOption = SearchOption.TopDirectoryOnly
              If Data(4) = "1" Then searchOpt = SearchOption.AllDirectories
              For Each fInfo As FileInfo In dirInfo.GetFiles("*.*", searchOpt)
                ' Hidden files are taken only when Data(5) is "1". With "0" they are skipped, and
                ' any other value skips every file.
                If (Data(5) = "1") Or ((Data(5) = "0") And (Not (((fInfo.Attributes) And FileAttributes.Hidden) = FileAttributes.Hidden))) Then
                  ProcesFile(fInfo, Data(1), Data(7), Data(8), Data(9), Data(2), Data(3), Data(10), Data(11))
                End If
              Next

              If Data(6) = "1" Then
' Removes folders with no files or folders anywhere below them. After each delete the code jumps
' back here to enumerate again, because the earlier array still lists the deleted folder and a
' parent only becomes empty once its last child is gone.
check:          For Each dInfo As DirectoryInfo In dirInfo.GetDirectories("*.*", searchOpt)
                  If dInfo.GetFiles("*.*", SearchOption.AllDirectories).Length = 0 And dInfo.GetDirectories("*.*", SearchOption.AllDirectories).Length = 0 Then
                    Directory.Delete(dInfo.FullName, False)
                    LogMessage("Removed directory [" & dInfo.FullName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    bDidSomething = True
                    GoTo check
                  End If
                Next
              End If
          End Select

        ' Count mode handles only Data(3) = "DIR" and ignores the regex filter and the hidden-file
        ' option. Data(13) is the number of files kept per directory.
        Case "NUMFILES"
          LogMessage(" • purge based on number of files: >" & Data(13) & " file(s)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

          Select Case Data(3)
            Case "DIR"
              Dim dt As DataTable = New DataTable
              dt.Columns.Add(New DataColumn("fullpath", Type.GetType("System.String")))
              dt.Columns.Add(New DataColumn("directory", Type.GetType("System.String")))
              dt.Columns.Add(New DataColumn("filename", Type.GetType("System.String")))
              dt.Columns.Add(New DataColumn("timestamp", Type.GetType("System.DateTime")))

              Dim dirInfo As New DirectoryInfo(Data(2))

              Dim searchOpt As SearchOption = SearchOption.TopDirectoryOnly
              If Data(4) = "1" Then searchOpt = SearchOption.AllDirectories
              For Each fInfo As FileInfo In dirInfo.GetFiles("*.*", searchOpt)
                Dim row As DataRow
                row = dt.NewRow
                row.Item("fullpath") = fInfo.FullName
                row.Item("directory") = fInfo.DirectoryName
                row.Item("filename") = fInfo.Name
                If Data(10) = "CREATIONDATE" Then
                  row.Item("timestamp") = fInfo.CreationTime
                Else
                  row.Item("timestamp") = fInfo.LastWriteTime
                End If
                dt.Rows.Add(row)
              Next
              ' Grouping by directory with the newest file first puts the files to keep at the top
              ' of each group. The loop below indexes this sorted view, not dt.Rows.
              dt.DefaultView.Sort = "directory ASC, timestamp DESC"

              Dim numfilecounter As Integer = 0
              Dim currentDir As String = dt.DefaultView(0).Item("directory").ToString
              For i As Integer = 0 To dt.Rows.Count - 1
checkrow:
                If dt.DefaultView(i).Item("directory").ToString = currentDir Then
                  ' Example: with Data(13) = 2 and files aged 1, 2 and 5 days in one folder, the
                  ' counters are 0, 1 and 2, so only the 5-day file is purged, logged with [2].
                  If numfilecounter >= Integer.Parse(Data(13)) Then
                    'Data(13) is Numfile(s)
                    PurgeFileSub(Data(7), New FileInfo(dt.DefaultView(i).Item("fullpath").ToString), Data(2), Data(8), Data(3), Data(9), -1, numfilecounter)
                  End If
                  numfilecounter += 1
                Else
                  ' When the directory changes, the counter resets and the same row is evaluated
                  ' again, so the first file of the new group counts as 0.
                  currentDir = dt.DefaultView(i).Item("directory").ToString
                  numfilecounter = 0
                  GoTo checkrow
                End If
              Next

          End Select

      End Select

      If bDidSomething Then
        'nop
      Else
        LogMessage(" • nothing to do.", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      End If

      LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

    Catch ex As Exception
      Call LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

  ''' <summary>
  ''' Age-mode check for one file: the name must match the regex, and the age in days from the
  ''' chosen timestamp must reach Data(1). Errors are logged per file, so one bad file does not stop
  ''' the loop.
  ''' </summary>
  Private Sub ProcesFile(ByVal fInfo As FileInfo, ByVal strDays As String, ByVal strDoMove As String, ByVal strDestination As String, ByVal strAutocreate As String, ByVal strSource As String, ByVal strOption As String, ByVal strDateOption As String, ByVal strFilter As String)
    Dim iAge As Integer = Nothing

    Try
      ' Only the file name is tested, not the path, and the pattern is unanchored, so it can match
      ' anywhere in the name.
      Dim match As Boolean = Regex.IsMatch(fInfo.Name, strFilter)
      If Not match Then
        Exit Sub
      End If

      If strDateOption = "MODIFICATIONDATE" Then
        iAge = CInt(DateDiff(DateInterval.Day, fInfo.LastWriteTime, DateTime.Now))
      Else
        iAge = CInt(DateDiff(DateInterval.Day, fInfo.CreationTime, DateTime.Now))
      End If
      ' Example: with Data(1) = "30", a file 30 or more days old is purged.
      If iAge >= Integer.Parse(strDays) Then
        PurgeFileSub(strDoMove, fInfo, strSource, strDestination, strOption, strAutocreate, iAge, 0)
      End If

    Catch ex As Exception
      LogMessage(">>> ERROR in ProcesFile: " & ex.Message, LogMessageEnum.eError, True)
    End Try

  End Sub

  Private Sub PurgeFileSub(ByVal strDoMove As String, ByVal fInfo As FileInfo, ByVal strSource As String, ByVal strDestination As String, ByVal strOption As String, ByVal strAutoCreate As String, ByVal iAge As Integer, ByVal iNumFile As Integer)

    Try
      If strDoMove = "1" Then

        Dim tmpDestination As String = strDestination

        Dim srcDir As String = strSource.TrimEnd("\"c)
        ' Keeps the subfolder layout under the destination. Example: source C:\logs, file in
        ' C:\logs\a\b and destination D:\arch give D:\arch\a\b.
        If (fInfo.DirectoryName.TrimEnd("\"c) <> srcDir) And (strOption = "DIR") Then
          tmpDestination &= fInfo.DirectoryName.Substring(srcDir.Length, fInfo.DirectoryName.Length - srcDir.Length)
        End If

        If strAutoCreate = "1" Then
          If Not DirectoryExists(tmpDestination) Then
            Directory.CreateDirectory(tmpDestination)
            LogMessage(" • created directory [" & tmpDestination & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
          End If
        End If

        _FileMove(fInfo.FullName, tmpDestination & "\" & fInfo.Name, True)
        LogMessage(" • moved file [" & fInfo.FullName & "] to [" & strDestination & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      End If

      ' The source is deleted whether or not it was moved, so DoMove only adds a copy at the
      ' destination first.
      If FileExists(fInfo.FullName) Then File.Delete(fInfo.FullName)
      ' Count mode passes -1 as the age, so the log shows its counter instead of the age.
      If iAge <> -1 Then
        LogMessage(" • purged file [" & fInfo.FullName & "], age is " & iAge.ToString & " day(s)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      Else
        LogMessage(" • purged file [" & fInfo.FullName & "]  [" & iNumFile.ToString & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      End If
      bDidSomething = True

    Catch ex As Exception
      LogMessage(">>> ERROR in PurgeFileSub: " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub
End Module
