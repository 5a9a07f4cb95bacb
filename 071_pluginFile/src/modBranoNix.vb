''' <summary>
''' Stores in gInfo.ApplicationDATA what ReadSerial returns for the assembly name joined to
''' ReadSerial("cpVersion").
''' </summary>
Module modBranoNix

    Friend Sub PluginInit()
        gInfo.ApplicationDATA = ReadSerial(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ReadSerial("cpVersion"))
    End Sub

End Module
