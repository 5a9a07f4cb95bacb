''' <summary>
''' Stores in gInfo.ApplicationDATA the ReadSerial value for the executing assembly's name joined
''' with ReadSerial("cpVersion").
''' </summary>
Module modBranoNix
    'Sub to for initialization
    Friend Sub PluginInit()
        gInfo.ApplicationDATA = ReadSerial(Reflection.Assembly.GetExecutingAssembly().GetName.Name & ReadSerial("cpVersion"))

    End Sub

End Module
