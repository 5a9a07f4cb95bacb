' Writes one tag value into an image file and saves it as JPEG or TIFF, either over the source or
' to a separate output file. Data(1) is the source path, Data(2) the tag name, Data(3) the value,
' Data(4) = "1" selects in-place mode, Data(5) the output path and Data(6) the quality. The image
' is loaded, the named tag is searched for among existing IPTC and then general tags, and it is
' added as IPTC if neither has it. In-place mode saves to a temp file first and then copies it
' over the source; any error is logged rather than raised.
Imports GdPicture14
Imports System.IO

Module modWriteIPTC

  Friend Sub RunWriteIPTC(ByVal Data() As String, ByVal orgData() As String)
    Dim oGdApp As New GdPictureImaging
    Dim sTempFile As String = ""

    Try
      If Data(4) = "1" Then
        LogMessage("--- Writing IPTC tags to [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
      Else
        LogMessage("--- Writing IPTC tags to [" & Data(5) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
      End If

      ' An empty quality becomes 100; a non-numeric value makes Integer.Parse throw later, which
      ' the Catch logs.
      If Data(6) = "" Then Data(6) = "100"

      ' GdPicture14.NET Serial
      Dim LicenseManager As New LicenseManager()
      LicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

      Dim imageID As Integer

      imageID = oGdApp.CreateGdPictureImageFromFile(Data(1))

      LogMessage(" • processing ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

      Dim lTagFound As Boolean = False

      Dim sOutputFormat As String = ""
      ' In-place mode takes the format from the source extension, because the temp file has its
      ' own extension. For example, "a.jpeg" gives ".JPEG" and a JPEG save.
      If Data(4) = "1" Then
        sTempFile = Path.GetTempFileName()
        sOutputFormat = Path.GetExtension(Data(1)).ToUpper
      Else
        sTempFile = Data(5)
        sOutputFormat = Path.GetExtension(Data(5)).ToUpper
      End If

      ' Tag IDs are compared by enum name, and Enum.Parse throws if Data(2) is not a member of
      ' that enum.
      For n As Integer = 1 To oGdApp.IPTCCount(imageID)
        If oGdApp.IPTCGetID(imageID, n).ToString = Data(2) Then
          oGdApp.IPTCSetValueString(imageID, System.Enum.Parse(GetType(IPTCTags), Data(2)), Data(3))
          LogMessage(" • IPTC tag [" & Data(2) & "] set to value [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
          lTagFound = True
          Exit For
        End If
      Next
      ' This runs even after an IPTC match, so a name found in both lists is written twice.
      For n As Integer = 1 To oGdApp.TagCount(imageID)
        If oGdApp.TagGetID(imageID, n).ToString = Data(2) Then
          oGdApp.TagSetValueString(imageID, System.Enum.Parse(GetType(Tags), Data(2)), TagType.TagTypeASCII, Data(3))
          LogMessage(" • IPTC tag [" & Data(2) & "] set to value [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
          lTagFound = True
          Exit For
        End If
      Next

      ' A name in neither list is added as IPTC, so it must be a valid IPTCTags name.
      If lTagFound = False Then
        oGdApp.IPTCSetValueString(imageID, System.Enum.Parse(GetType(IPTCTags), Data(2)), Data(3))
        LogMessage(" • added IPTC tag [" & Data(2) & "], value [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        lTagFound = True
      End If

      If lTagFound = True Then
        LogMessage(" • quality=" & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Dim lSaved As Boolean = False
        ' Only JPEG and TIFF extensions are written; any other extension logs an error and leaves
        ' lSaved False.
        Select Case sOutputFormat.ToUpper
          Case ".JPG", ".JPEG"
            If oGdApp.SaveAsJPEG(imageID, sTempFile, Integer.Parse(Data(6))) <> GdPictureStatus.OK Then LogMessage(">>> ERROR saving outputfile [" & oGdApp.GetStat().ToString, LogMessageEnum.eError, True) Else lSaved = True
          Case ".TIF", ".TIFF"
            If oGdApp.SaveAsTIFF(imageID, sTempFile, TiffCompression.TiffCompressionAUTO, Integer.Parse(Data(6))) <> GdPictureStatus.OK Then LogMessage(">>> ERROR saving outputfile [" & oGdApp.GetStat().ToString, LogMessageEnum.eError, True) Else lSaved = True
          Case Else
            LogMessage(">>> ERROR unsupported output format [" & sOutputFormat & "]", LogMessageEnum.eError, True)
        End Select

        oGdApp.ReleaseGdPictureImage(imageID)

        ' The source is only replaced after a successful save, so a failed save leaves it
        ' untouched.
        If lSaved AndAlso Data(4) = "1" Then
          _FileCopy(sTempFile, Data(1), True)
          System.IO.File.Delete(sTempFile)
          LogMessage(" • updated sourcefile", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        ElseIf lSaved Then
          LogMessage(" • output saved to [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        End If
      End If

      LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

    Catch ex As Exception
      LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    Finally
      GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
      oGdApp.Dispose()
      ' This removes a leftover temp file in in-place mode when the save or copy failed before the
      ' delete.
      If sTempFile <> "" AndAlso Data(4) = "1" AndAlso File.Exists(sTempFile) Then File.Delete(sTempFile)
    End Try
  End Sub

End Module
