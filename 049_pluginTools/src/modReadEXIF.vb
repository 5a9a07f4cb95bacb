''' <summary>
''' Reads metadata from the image file named in Data(1) through a modEXIF instance and stores the
''' result in the script variable named by orgData(3). When Data(4) is "1", every supported field is
''' gathered into one block of Name=Value lines; otherwise only the field named in Data(2) is read.
''' The instance is disposed in Finally, so it is released even when reading or saving fails.
''' </summary>
Module modReadEXIF

    Friend Sub RunReadEXIF(ByVal Data() As String, ByVal orgData() As String)
        ' Declared outside Try and set to Nothing so the Finally block can tell whether
        ' construction succeeded before disposing.
        Dim EXIF As modEXIF = Nothing
        Dim strData As String
        '--------------------------------------------------------------------------------
        '   Modified:   10/13/2023
        '--------------------------------------------------------------------------------

        Try
            LogMessage("-- Reading EXIF information from file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            'Start exif object
            EXIF = New modEXIF(Data(1))
            ' Starts empty so the all-tags branch can append to it and an unmatched tag name
            ' leaves an empty result.
            strData = ""

            'Reading all tags?
            If Data(4) = "1" Then
                'Yes, reading all tags
                'Build list
                strData &= "Author=" & EXIF.Artist & vbNewLine
                strData &= "Description=" & EXIF.Description & vbNewLine
                strData &= "Title=" & EXIF.Title & vbNewLine
                strData &= "UserComment=" & EXIF.UserComment & vbNewLine
                strData &= "Copyright=" & EXIF.Copyright & vbNewLine
                ' Numeric and date properties are converted with ToString, while text values and
                ' the underscore-prefixed members are concatenated as they are.
                strData &= "Width=" & EXIF.Width.ToString() & vbNewLine
                strData &= "Height=" & EXIF.Height.ToString() & vbNewLine
                strData &= "ResolutionX=" & EXIF.ResolutionX.ToString() & vbNewLine
                strData &= "ResolutionY=" & EXIF.ResolutionY.ToString() & vbNewLine
                strData &= "DateTimeDigitized=" & EXIF.DateTimeDigitized.ToString() & vbNewLine
                strData &= "DateTimeLastModified=" & EXIF.DateTimeLastModified.ToString() & vbNewLine
                strData &= "DateTimeOriginal=" & EXIF.DateTimeOriginal.ToString() & vbNewLine
                strData &= "Orientation=" & EXIF._Orientation & vbNewLine
                strData &= "EquipmentMaker=" & EXIF.EquipmentMaker & vbNewLine
                strData &= "EquipmentModel=" & EXIF.EquipmentModel & vbNewLine
                strData &= "ISO=" & EXIF.ISO.ToString() & vbNewLine
				strData &= "Aperture=" & EXIF._Aperture & vbNewLine
				strData &= "ExposureMeteringMode=" & EXIF._ExposureMeteringMode & vbNewLine
				strData &= "ExposureProgram=" & EXIF._ExposureProgram & vbNewLine
				strData &= "ExposureTime=" & EXIF._ExposureTime & vbNewLine
				strData &= "SubjectDistance=" & EXIF._SubjectDistance & vbNewLine
                strData &= "FlashMode=" & EXIF._FlashMode & vbNewLine
                strData &= "FocalLength=" & EXIF.FocalLength.ToString() & vbNewLine
                strData &= "LightSource=" & EXIF._LightSource & vbNewLine
                ' The last entry has no trailing newline, so the block ends with "Software=..."
                ' and splitting it on newlines gives one line per field with no empty line at the
                ' end.
                strData &= "Software=" & EXIF.Software
                LogMessage(" • reading all information", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            Else
                'Read desired tag
                Select Case Data(2)
                    ' There is no Case Else, so an unrecognized name in Data(2) saves an empty
                    ' string instead of raising an error, and the log line then shows "Name=".
                    Case "Aperture" : strData = EXIF._Aperture
                    Case "Author" : strData = EXIF.Artist
                    Case "Copyright" : strData = EXIF.Copyright
                    Case "DateTimeDigitized" : strData = EXIF.DateTimeDigitized.ToString()
                    Case "DateTimeLastModified" : strData = EXIF.DateTimeLastModified.ToString()
                    Case "DateTimeOriginal" : strData = EXIF.DateTimeOriginal.ToString()
                    Case "Description" : strData = EXIF.Description
                    Case "EquipmentMaker" : strData = EXIF.EquipmentMaker
                    Case "EquipmentModel" : strData = EXIF.EquipmentModel
					Case "ExposureMeteringMode" : strData = EXIF._ExposureMeteringMode
					Case "ExposureProgram" : strData = EXIF._ExposureProgram
					Case "ExposureTime" : strData = EXIF._ExposureTime
                    Case "FlashMode" : strData = EXIF._FlashMode
                    Case "FocalLength" : strData = EXIF.FocalLength.ToString()
                    Case "Height" : strData = EXIF.Height.ToString()
                    Case "ISO" : strData = EXIF.ISO.ToString()
                    Case "LightSource" : strData = EXIF._LightSource
                    Case "Orientation" : strData = EXIF._Orientation
                    Case "ResolutionX" : strData = EXIF.ResolutionX.ToString()
                    Case "ResolutionY" : strData = EXIF.ResolutionY.ToString()
                    Case "Software" : strData = EXIF.Software
					Case "SubjectDistance" : strData = EXIF._SubjectDistance
					Case "Title" : strData = EXIF.Title
                    Case "UserComment" : strData = EXIF.UserComment
                    Case "Width" : strData = EXIF.Width.ToString()
                End Select
                LogMessage(" • " & Data(2) & "=" & strData, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            '*** Save info to variable
            Save2Variable(orgData(3), strData)
            ' The variable name is taken from orgData, not from Data.
            LogMessage(" • information saved to variable " & orgData(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            ' If the file cannot be opened or a property throws, the error is logged and
            ' Save2Variable is never reached, so the target variable is not written.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            'Close
            If EXIF IsNot Nothing Then EXIF.Dispose()
        End Try

    End Sub

End Module
