Imports ACRODISTXLib

Partial Friend Module modPS2PDF

    ''' <summary>
    ''' Creates the Distiller object and joins its job and message events to the aDist_On* handlers.
    ''' </summary>
    Private Function CreateDistillerInstance() As Boolean
        Try
            aDist = New PdfDistiller
            AddHandler aDist.OnJobStart, AddressOf aDist_OnJobStart
            AddHandler aDist.OnJobDone, AddressOf aDist_OnJobDone
            AddHandler aDist.OnJobFail, AddressOf aDist_OnJobFail
            AddHandler aDist.OnLogMessage, AddressOf aDist_OnLogMessage
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateDistillerInstance: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

End Module
