Module modCreateDirectory
    Friend Sub RunCreateDirectory(Data() As String, orgData() As String)
        '============================================================================
        'Sub:       RunCreateDirectory
        'Purpose:   directory will be created if it doesn't exist
        'Input:     Data() as string with [1] directory
        'Output:    -
        '============================================================================
        Try
            ' An existing directory is left as it is, with no log line. CreateDirectory also
            ' creates any missing parent directories.
            Dim bCreated As Boolean = (DirectoryExists(Data(1)))                'Check if directory exists
            If Not bCreated Then
                System.IO.Directory.CreateDirectory(Data(1))                    'Create directory if it doesn't exist
                LogMessage("Created directory [" & Data(1) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
