' Sets gInfo.ApplicationDATA from ReadSerial, keyed by the executing assembly's name joined with
' ReadSerial("cpVersion").
Option Explicit On
Option Strict On

Imports triggerMailOnServer.modCommon

Module modBranoNix

    Friend Sub PluginInit()
        gInfo.ApplicationDATA = ReadSerial(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ReadSerial("cpVersion"))
    End Sub

End Module
