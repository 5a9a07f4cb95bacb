Option Explicit On


Module modBranoNix
	
	
 ''' <summary>
    ''' Function Used to initialize Plugin Global Variables 
    ''' </summary>
    Friend Sub PluginInit()

        ' The key joins the assembly name and the value read for "cpVersion".
        gInfo.ApplicationDATA = ReadSerial(Reflection.Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))

    End Sub


End Module
