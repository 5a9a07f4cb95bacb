' Shows an import message in the import form's status bar, refreshes it, pauses, then calls
' MainDoEvents.
Partial Module modImport

    Friend Sub LogImport(strMessage As String)

        frmImport.stMain.Text = strMessage
        frmImport.StatusStrip1.Refresh()

        ' Each call blocks for 50 milliseconds, so frequent logging slows the import.
        System.Threading.Thread.Sleep(50)
        MainDoEvents()

    End Sub

End Module
