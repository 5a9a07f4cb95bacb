''' <summary>
''' Sets gInfo.ApplicationDATA from ReadSerial, keyed by assembly name plus cpVersion's value.
''' </summary>
Module modBranoNix

	Friend Sub PluginInit()
		
		gInfo.ApplicationDATA = modCommon.ReadSerial(Reflection.Assembly.GetExecutingAssembly.GetName.Name & modCommon.ReadSerial("cpVersion"))
		
	End Sub
	
End Module
