''' <summary>
''' Sets gInfo.ApplicationDATA at plugin start by passing ReadSerial the executing assembly's name
''' joined with ReadSerial("cpVersion").
''' </summary>
Module modBranoNix

  Friend Sub PluginInit()
    gInfo.ApplicationDATA = ReadSerial(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
  End Sub

End Module
