' Stores in gInfo.ApplicationDATA the ReadSerial value keyed by this assembly's name joined with
' the "cpVersion" serial.
Imports System.Reflection

Module modBranoNix

    Friend Sub PluginInit()
        gInfo.ApplicationDATA = ReadSerial(Assembly.GetExecutingAssembly().GetName.Name & ReadSerial("cpVersion"))
    End Sub

End Module
