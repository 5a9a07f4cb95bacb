Module modBranoNix

    Friend Sub PluginInit() ' This is called from the main plugin shell upon successful loading of this dll
        ' The inner ReadSerial result is appended to the assembly name, then looked up.
        gInfo.ApplicationDATA = ReadSerial(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
    End Sub

End Module
