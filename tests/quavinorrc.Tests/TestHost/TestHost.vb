' The quavinorrc service as the tests start it: the start of modMain.Main up to its licence check, then what
' Main runs once the licence holds (RunRemoteControl), until standard input closes; then it stops as the
' service's OnStop does.
Imports quavinorrc

Module TestHost
    Sub Main()
        SET_MASTER_SEPARATORS()
        gInfo = New ProductInfo
        Dim listener As New Threading.Thread(AddressOf RunRemoteControl)
        listener.Start()
        Console.In.ReadToEnd()
        gRunning = False
        Do Until gStopped
            Threading.Thread.Sleep(250)
        Loop
    End Sub
End Module
