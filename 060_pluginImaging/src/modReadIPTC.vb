' Reads an image's IPTC entries and its other tags into a variable named by orgData(3). When
' Data(4) is not "1", RunReadIPTC stores the value of the tag whose ID string equals Data(2).
' Otherwise it stores every entry as an ID=value line. Image handles are released in bulk in
' Finally.
Imports GdPicture14

Module modReadIPTC
    ''' <summary>
    ''' Run ReadIPTC command
    ''' </summary>
    ''' <remarks>
    ''' <comp file="/pluginImaging/ReadIPTC">
    ''' <para>Reads all EXIF and IPTC tags from a bitmap (just interesting when changing the metadata from input to output).</para>
    ''' </comp>
    ''' </remarks>
    Friend Sub RunReadIPTC(Data() As String, orgData() As String)
        Dim oGdP As New GdPictureImaging
        Try
            LogMessage($"--- Reading IPTC tag(s) from [{Data(1)}] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim oGdPLic As New LicenseManager
            oGdPLic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            ' This handle is never released on its own; ReleaseAllGdPictureImages in Finally frees
            ' it.
            Dim oImg As Integer = oGdP.CreateGdPictureImageFromFile(Data(1))
            LogMessage($" • processing ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            If Data(4) <> "1" Then
                ' Indices run from 1 to the count, so an image without IPTC data skips this loop.
                Dim IPTCcount As Integer = oGdP.IPTCCount(oImg)
                For iRun As Integer = 1 To IPTCcount
                    ' IDs are compared by their string form, so Data(2) must match the ID's
                    ' ToString exactly, including case.
                    If oGdP.IPTCGetID(oImg, iRun).ToString = Data(2) Then
                        Save2Variable(orgData(3), oGdP.IPTCGetValueString(oImg, iRun))
                        LogMessage($" • {Data(2)}={oGdP.IPTCGetValueString(oImg, iRun)} (saved to variable {orgData(3)})", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Exit For
                    End If
                Next

                ' The tag search still runs after an IPTC match, so an ID found in both lists
                ' leaves the tag value in the variable. If neither list matches, the variable is
                ' not written.
                Dim TAGcount As Integer = oGdP.TagCount(oImg)
                For iRun As Integer = 1 To TAGcount
                    If oGdP.TagGetID(oImg, iRun).ToString = Data(2) Then
                        Save2Variable(orgData(3), oGdP.TagGetValueString(oImg, iRun))
                        LogMessage($" • {Data(2)}={oGdP.TagGetValueString(oImg, iRun)} (saved to variable {orgData(3)})", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Exit For
                    End If
                Next
            Else
                ' Each entry becomes one "ID=value" line ending in CRLF, with IPTC entries first.
                ' An image with no entries saves an empty string.
                Dim sTags As String = ""
                Dim IPTCcount As Integer = oGdP.IPTCCount(oImg)
                For iRun As Integer = 1 To IPTCcount
                    sTags &= $"{oGdP.IPTCGetID(oImg, iRun).ToString}={oGdP.IPTCGetValueString(oImg, iRun)}{vbCrLf}"
                Next

                Dim TAGcount As Integer = oGdP.TagCount(oImg)
                For iRun As Integer = 1 To TAGcount
                    sTags &= $"{oGdP.TagGetID(oImg, iRun).ToString}={oGdP.TagGetValueString(oImg, iRun)}{vbCrLf}"
                Next

                Save2Variable(orgData(3), sTags)
                LogMessage($" • IPTC tags saved to variable {orgData(3)}", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage($">>> ERROR in {gCommandName}: {ex.Message}", LogMessageEnum.eError, True)
        Finally
            GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            oGdP.Dispose()
        End Try
    End Sub

End Module
