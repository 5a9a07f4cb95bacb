' Deletes a directory tree at once, or removes its empty folders one by one, optionally keeping
' the root folder. ListDirs fills the shared gDirList with the tree, and RunRemoveDirectory scans
' that list repeatedly, deleting one empty folder per pass.
Imports System.IO

Module modRemoveDirectory
  ''' <summary>
  ''' ListDirs fills this in pre-order: each folder comes before its subfolders.
  ''' </summary>
  Private gDirList As Collection

  '   Data(0) : Operation
  '   Data(1) : Object
  '   Data(2) : DeleteRoot
  '   Data(3) : DeleteSubfolders

  Friend Sub RunRemoveDirectory(ByVal [Data]() As String, ByVal [orgData]() As String)
    Dim toRemove As String
    Dim cont As Boolean
    Dim counter As Integer

    Try
      gDirList = New Collection

      'does the directory exist?
      If Not DirectoryExists(Data(1)) Then
        LogMessage(">>> WARNING in RemoveDirectory: directory [" & Data(1) & "] not found!", LogMessageEnum.eWarning, True)
        Exit Sub
      End If

      If Data(2) = "1" Then
        Directory.Delete(Data(1), True)
        LogMessage("Removed directory tree [" & Data(1) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      Else
        'If folder is empty, remove the folder, and its parent folders if they are empty
        toRemove = Data(1)
        ' With Data(3) = "1" the root must survive; the "\." suffix still opens the same folder,
        ' and the FullName check below skips the root.
        If Data(3) = "1" Then toRemove = Data(1) & "\."

        cont = True
        ' Each pass deletes only the first empty folder it finds and then starts over, so a parent
        ' emptied by removing its last child is caught on a later pass. The loop stops when a pass
        ' deletes nothing or the root is gone.
        While cont = True
          cont = False
          If DirectoryExists(Data(1)) Then
            Dim di As DirectoryInfo = New DirectoryInfo(toRemove)
            gDirList = New Collection
            ListDirs(di)
            For Each dirItem As DirectoryInfo In gDirList
              If (DirectoryExists(dirItem.FullName)) Then
                Dim di1 As DirectoryInfo = New DirectoryInfo(dirItem.FullName)
                If (di1.GetFiles("*").Length = 0 And di1.GetDirectories().Length = 0) Then
                  ' Data(3) values other than "0" and "1" delete nothing.
                  If (Data(3) = "0") Or ((Data(3) = "1") And (dirItem.FullName <> Data(1))) Then
                    Directory.Delete(dirItem.FullName)
                    LogMessage("Removed directory [" & dirItem.FullName & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    cont = True
                    counter += 1
                    Exit For
                  End If
                End If
              End If
            Next
          End If
        End While

        If counter = 1 Then
          LogMessage(counter.ToString & " directory removed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Else
          LogMessage(counter.ToString & " directories removed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        End If
      End If

      'only if option is set
      If Data(3) = "1" Then
        Dim x As DirectoryInfo = New DirectoryInfo(Data(1))
        If Not x.Exists Then
          Directory.CreateDirectory(Data(1))
        End If
      End If

    Catch ex As Exception
      Call LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

  ''' <summary>
  ''' Errors are swallowed; because Add comes after GetDirectories, a folder that cannot be listed
  ''' is left out together with its subtree.
  ''' </summary>
  Private Sub ListDirs(ByVal dir_info As DirectoryInfo)
    Try
      Dim subdirs() As DirectoryInfo = dir_info.GetDirectories()
      gDirList.Add(dir_info)
      For Each subdir As DirectoryInfo In subdirs
        ListDirs(subdir)
      Next
    Catch
    End Try
  End Sub

End Module
