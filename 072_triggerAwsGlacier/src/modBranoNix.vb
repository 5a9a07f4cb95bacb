' Loads the plugin's application data by reading a serial keyed by its assembly name.
Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Windows.Forms

Module modBranoNix

	Friend Sub PluginInit()
		gInfo.ApplicationDATA = ReadSerial(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ReadSerial("cpVersion"))
	End Sub

End Module
