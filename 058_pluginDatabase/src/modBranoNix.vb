Option Strict On
Option Explicit On
Imports System.Reflection

Module modBranoNix

  'init plugin routine...
  Friend Sub PluginInit()
    'handle the plugin version
    gInfo.ApplicationDATA = ReadSerial([Assembly].GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
  End Sub

End Module
