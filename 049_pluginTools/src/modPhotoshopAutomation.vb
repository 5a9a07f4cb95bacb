Option Explicit On

Imports System.Drawing.Printing
Imports Photoshop
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices
Imports pluginTools.modCommon.LogMessageEnum

Module modPhotoshopAutomation
	Public gSaveOptions As String

	Sub RunPhotoshopAutomation(ByVal Data() As String, ByVal orgData() As String)
		Dim app As Photoshop.Application = Nothing
		Dim doc As Photoshop.Document = Nothing

		Try

			'initialize and set params
			LogMessage("-- Executing PhotoshopAutomation...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			LogMessage(" • launching/activating Photoshop...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			'Data(1) = Input file
			'Data(2) = Output file
			'Data(3) = Overwrite option
			'Data(4) = Output file type (0-Unspecified; 1-TIFF:compression;)
			'Data(5) = Width/Height units
			'Data(6) = Image size params
			'Data(7) = Convert CMYK Tiff option

			'initialize photoshop variables/params:
			app = New Photoshop.Application
			app.Visible = False
			app.DisplayDialogs = PsDialogModes.psDisplayNoDialogs										'eliminates init() prompting
			CObj(app).PlaybackDisplayDialogs = PsDialogModes.psDisplayNoDialogs							'eliminates bitmap tiff playback prompting

			'Photoshop bug: command is to set default to pixels, but when you *get* the value

			If Data(5) = "Pixels" Then
				app.Preferences.TypeUnits = PsTypeUnits.psTypePixels
				app.Preferences.RulerUnits = PsUnits.psPixels
			Else			'percent is not supported, so default to pixels
				app.Preferences.TypeUnits = PsTypeUnits.psTypePixels
				app.Preferences.RulerUnits = PsUnits.psPixels
			End If

			'optionally RESIZE:
			If Data(6) <> "" Then

				Dim ImageSize() As String = Split(Data(6), MASTER_SEP_4, -1, CompareMethod.Text)

				LogMessage(" • opening document [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))		'EPSF throws up a "name the doc" window

				doc = app.Open(Data(1))

				'-do the resizing if enabled:
				If (ImageSize(0) = "1") Then

					'user specified 
					Dim vResizeWidth = "{autosize}"						'1.6 - fixed {autosize}
					Dim vResizeHeight = "{autosize}"					'1.6 - fixed {autosize}
					Dim vResizeResolution = "{unchanged}"				'1.6 - changed "" to "{unchanged}"

					Dim tWidth As Object = Nothing
					Dim tHeight As Object = Nothing
					Dim tResolution As Object = Nothing
					If ImageSize(1) <> "" Then
						tWidth = Val(ImageSize(1))
						vResizeWidth = ImageSize(1)
					End If
					If ImageSize(2) <> "" Then
						tHeight = Val(ImageSize(2))
						vResizeHeight = ImageSize(2)
					End If
					If ImageSize(3) <> "" Then
						tResolution = Val(ImageSize(3))
						vResizeResolution = ImageSize(3)
					End If

					LogMessage(" • resizing document to " & vResizeWidth & "x" & vResizeHeight & "x" & vResizeResolution & "...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

					doc.ResizeImage(tWidth, tHeight, tResolution)

				End If

			End If

			'optionally CONVERT CMYK tiffs to composite tiffs:
			If Data(7) <> "" Then

				Dim CMYK() As String = Split(Data(7), MASTER_SEP_4, -1, CompareMethod.Text)

				If (CMYK(0) = "1") Then

					Dim vOriginalImageFilespec = CMYK(1)

					LogMessage(" • converting CMYK tiff files to composite...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

					Dim docTiff As Photoshop.Document = app.Open(vOriginalImageFilespec)

					'flatten all layers, change mode to gray: (can't "save as" a layer/cmyk TIFF to composite TIFF)
					docTiff.ChangeMode(Photoshop.PsChangeMode.psConvertToGrayscale)
					docTiff.Save()

				End If

			End If

			'SAVE as specified file type & name:
			If Data(2) = "" Then
				LogMessage(" • saving document...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
				doc.Save()
			Else
				LogMessage(" • saving document as " & Data(4).Split(":"c)(0) & " to [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

				'save as specific file type:			'1.8

				Dim tgSaveOptions As Object = New Object
				Select Case Data(4).Split(":"c)(0)
					Case "BMP"
						tgSaveOptions = New Photoshop.BMPSaveOptions
						If Data(4).Split(":"c)(1) <> "" Then tgSaveOptions.RLECompression = CBool(Data(4).Split(":"c)(1).Split(";"c)(0))
					Case "JPEG"
						tgSaveOptions = New Photoshop.JPEGSaveOptions
						If Data(4).Split(":"c)(1) <> "" Then tgSaveOptions.Quality = Integer.Parse(Data(4).Split(":"c)(1))
					Case "TIFF"
						tgSaveOptions = New Photoshop.TiffSaveOptions
						Select Case Data(4).Split(":"c)(1).Split(";"c)(0)
							Case "None" : tgSaveOptions.ImageCompression = Photoshop.PsTiffEncodingType.psNoTIFFCompression
							Case "LZW" : tgSaveOptions.ImageCompression = Photoshop.PsTiffEncodingType.psTiffLZW
							Case "JPEG" : tgSaveOptions.ImageCompression = Photoshop.PsTiffEncodingType.psTiffJPEG
								If Data(4).Split(":"c)(1).Split(";"c)(1) <> "" Then tgSaveOptions.JPEGQuality = Val(Data(4).Split(":"c)(1).Split(";"c)(1))
							Case "ZIP" : tgSaveOptions.ImageCompression = Photoshop.PsTiffEncodingType.psTiffZIP
							Case Else : tgSaveOptions.ImageCompression = Photoshop.PsTiffEncodingType.psNoTIFFCompression
						End Select
					Case "PDF"
					Case Else
				End Select

				'overwrite if open:
				If FileExists(Data(2)) Then
					If Data(3) = "1" Then
						Io.File.Delete(Data(2))
					Else
						LogMessage(">>> ERROR: Output document exist and OVERWRITE=Off", eError, True)
						GoTo CloseOut
					End If
				End If

				doc.SaveAs(Data(2), tgSaveOptions, False, 2)				'1.8.8 - add extension case option

			End If
CloseOut:
			LogMessage(" • closing document...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			doc.Close()

			LogMessage(" • closing Photoshop...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			app.Quit()
			doc = Nothing
			app = Nothing

		Catch exp As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & exp.Message, eError, True)
			If doc IsNot Nothing Then doc.Close()
			If app IsNot Nothing Then app.Quit()
			doc = Nothing
			app = Nothing
		End Try
	End Sub

End Module
