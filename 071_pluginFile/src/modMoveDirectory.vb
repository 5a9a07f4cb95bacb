''' <summary>
''' Moves a directory with My.Computer.FileSystem.MoveDirectory after stripping one trailing
''' backslash from both paths, passing Data(3) through CBool as the overwrite flag. Exceptions are
''' logged with their message, followed by one line for each ex.Data entry.
''' </summary>
Module modMoveDirectory

#Region "Variables"

    Private moveError As Boolean = False

#End Region

#Region "Subs and Functions"

    Friend Sub RunMoveDirectory(Data() As String, orgData() As String)
        Try
            'Check SourceDir ending
            If Data(1).Substring(Data(1).Length - 1, 1) = "\" Then Data(1) = Data(1).Substring(0, Data(1).Length - 1)

            'Check DestinationDir ending
            If Data(2).Substring(Data(2).Length - 1, 1) = "\" Then Data(2) = Data(2).Substring(0, Data(2).Length - 1)

            If Data(4) = "0" Then
                ' With Data(4) = "0" the source folder goes inside the destination rather than
                ' becoming it. Example: "C:\in\jobs\" with "D:\arch" moves to "D:\arch\jobs".
                Data(2) += "\" + Data(1).Split("\"c)(Data(1).Split("\"c).Length - 1)
            End If
            LogMessage("Moving directory [" & Data(1) & "] to [" & Data(2) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            My.Computer.FileSystem.MoveDirectory(Data(1), Data(2), CBool(Data(3)))
            If moveError = False Then
                LogMessage("Directory moved successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            For Each entry As DictionaryEntry In ex.Data
                LogMessage(">>> ERROR in " & gCommandName & ": " & entry.Key.ToString & ": " & entry.Value.ToString, LogMessageEnum.eError, True)
            Next
        End Try
    End Sub

#End Region

End Module
