' Fills gInfo.ApplicationDATA from ReadSerial, keyed by this assembly's name plus the "cpVersion"
' value.
Imports System.Reflection

Module modBranoNix

    Friend Sub PluginInit()
        gInfo.ApplicationDATA = ReadSerial(Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
    End Sub
End Module
