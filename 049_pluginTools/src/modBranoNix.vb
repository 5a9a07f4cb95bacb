Module modBranoNix
	Public Sub PluginInit()
		'load some internal computer info to pass validation if needed:
		gInfo.ApplicationDATA = ReadSerial(Reflection.Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
	End Sub
End Module
