''' <summary>
''' Signs a payment file with truncated HMAC-SHA256 values and writes a signed copy with optional
''' header and trailer records. RunHMACsign reads its settings from the positional Data array: it
''' picks the key whose start date has passed, stages the input in a temp file, and builds an
''' 80-character TK00 header. It then computes a key check value and the file MAC, which together
''' make up the TK99 record. Normalize sends the header plus file bytes through one of three byte
''' filters before hashing. Data(3) names the output file, and the temp file is deleted in Finally
''' on every path.
''' </summary>
Module modHMACsign

	Friend Sub RunHMACsign(ByVal Data() As String, ByVal orgData() As String)

		Dim TMPfile As String = System.IO.Path.GetTempFileName

		Try
			LogMessage("-- Signing file [" & Data(1) & "] using HMAC ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' An empty method name falls back to DEFAULT, so the Select below accepts it.
			If Data(8) = "" Then Data(8) = "DEFAULT"

			Dim strASC As New System.Text.ASCIIEncoding()
			Dim strREC As String
			Dim strTPR As String
			Dim strKEY As String
			Dim strMAC As String
			Dim strTK00 As String
			Dim strTK99 As String

			strMAC = ""
			' Six-character date stamp: the last two digits of the year, then the zero-padded
			' month and day; it is used in both TK00 and TK99.
			strREC = Now.Year.ToString.Substring(2, 2) & Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0")
			strKEY = Data(2)
			strTPR = ""

			' The five date slots are checked in order and each one overwrites the last, so the
			' highest-numbered slot whose date has passed wins, whatever the order of the dates. A
			' date not in dd-MM-yyyy format makes ParseExact throw, which ends in the Catch.
			If Data(11) <> "" Then
				If Now.Date >= Date.ParseExact(Data(11), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo) Then
					strKEY = Data(12)
					strTPR = "using key from date-1 [" & Data(11) & "]"
				End If
			End If
			If Data(13) <> "" Then
				If Now.Date >= Date.ParseExact(Data(13), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo) Then
					strKEY = Data(14)
					strTPR = "using key from date-2 [" & Data(13) & "]"
				End If
			End If
			If Data(15) <> "" Then
				If Now.Date >= Date.ParseExact(Data(15), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo) Then
					strKEY = Data(16)
					strTPR = "using key from date-3 [" & Data(15) & "]"
				End If
			End If
			If Data(17) <> "" Then
				If Now.Date >= Date.ParseExact(Data(17), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo) Then
					strKEY = Data(18)
					strTPR = "using key from date-4 [" & Data(17) & "]"
				End If
			End If
			If Data(19) <> "" Then
				If Now.Date >= Date.ParseExact(Data(19), "dd-MM-yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo) Then
					strKEY = Data(20)
					strTPR = "using key from date-5 [" & Data(19) & "]"
				End If
			End If
			If strTPR <> "" Then LogMessage(" • " & strTPR, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' When Data(7) is 1, the file is rewritten through Latin-1 (one byte per char), with
			' lines joined by CRLF. A final empty line is dropped, and so is the trailing CRLF. An
			' input with no non-empty content leaves dataTP empty, and Substring then throws into
			' the Catch.
			If Data(7) = "1" Then
				Dim dataCC() As String = System.IO.File.ReadAllLines(Data(1), System.Text.Encoding.GetEncoding(28591))
				Dim dataTP As String = ""

				For ii As Integer = 0 To dataCC.Length - 1
					If ii = dataCC.Length - 1 Then
						If dataCC(ii) <> "" Then dataTP = dataTP & dataCC(ii) & vbCrLf
					Else
						dataTP = dataTP & dataCC(ii) & vbCrLf
					End If
				Next
				dataTP = dataTP.Substring(0, dataTP.Length - 2)

				System.IO.File.WriteAllText(TMPfile, dataTP, System.Text.Encoding.GetEncoding(28591))
			Else
				_FileCopy(Data(1), TMPfile, True)
			End If

			' Header length is 2 + 6 + 4 + 68 spaces = 80 characters.
			strTK00 = "00" & strREC & "HMAC"
			For i As Integer = 1 To 68
				strTK00 = strTK00 & " "
			Next
			' In test mode the header is neither written nor included in the MAC input.
			If Data(9) = "1" Then
				strTK00 = ""
				LogMessage(" • Test Mode Enabled", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			End If

			strTK99 = "99" & strREC
			' The first HMAC covers the fixed ASCII text "00000000", so it depends only on the
			' key. It acts as a key check value, placed before the file MAC in TK99 and in the
			' long MAC.
			Using hmacsha1 As New System.Security.Cryptography.HMACSHA256(HexToByte(strKEY))
				Dim hashString As String
				Dim mhResult() As Byte

				mhResult = hmacsha1.ComputeHash(strASC.GetBytes("00000000"))
				' Keeps only the first 16 of the 32 HMAC-SHA256 bytes, which gives 32 hex
				' characters.
				ReDim Preserve mhResult(15)
				hashString = ConvertStringToHex(mhResult)

				strMAC = hashString

				strTK99 = strTK99 & hashString
			End Using

			' NORDEA gets neither a TK00 header nor a TK99 record, so its MAC covers only the file
			' bytes.
			If Data(8) = "NORDEA" Then strTK00 = ""

			Select Case Data(8)
				Case "NORDEA"
					LogMessage(" • encoding method: NORDEA", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
				Case "DEFAULT"
					LogMessage(" • encoding method: DEFAULT", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
				Case "BGC"
					LogMessage(" • encoding method: " & Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
				Case Else
					LogMessage(">>> Unknown encoding configured: " & Data(8), LogMessageEnum.eError, True)
					' Exit Sub still runs Finally, so the temp file is removed even for an unknown
					' method.
					Exit Sub
			End Select

			Using hmacsha256 As New System.Security.Cryptography.HMACSHA256(HexToByte(strKEY))
				Dim hashString As String
				Dim mhResult() As Byte

				' The MAC input is the header bytes followed by the filtered temp file, so the
				' header is covered by the MAC.
				mhResult = hmacsha256.ComputeHash(Normalize(strTK00, TMPfile, Data(8)))
				ReDim Preserve mhResult(15)
				hashString = ConvertStringToHex(mhResult)

				' TK99 is now 2 + 6 + 32 + 32 = 72 characters, and the eight spaces added below
				' bring it to 80.
				strTK99 = strTK99 & hashString
				strMAC = strMAC & hashString

				If Data(4) = "1" Then
					' Data(10) chooses the 64-character long form (check value plus MAC) over the
					' 32-character MAC alone. The variable name comes from orgData(5).
					If Data(10) = "1" Then
						Save2Variable(orgData(5), strMAC)
						LogMessage(" • saved MAC (long) to variable " & orgData(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
					Else
						Save2Variable(orgData(5), hashString)
						LogMessage(" • saved MAC to variable " & orgData(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
					End If
				End If
			End Using

			strTK99 = strTK99 & "        "
			If Data(6) = "1" And Data(8) <> "NORDEA" And Data(3) <> "" Then LogMessage(" • TK99 (Tamper Protection record) will be placed at the bottom of the signed file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' With no output path, nothing is written, and the MAC is only logged or stored.
			If Data(3) <> "" Then
				LogMessage(" • creating signed file [" & Data(3) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
				If FileExists(Data(3)) Then System.IO.File.Delete(Data(3))
				' When TK00 is empty, AppendAllText below creates the file instead.
				If strTK00 <> "" Then System.IO.File.WriteAllText(Data(3), strTK00 & vbCrLf, System.Text.Encoding.GetEncoding(28591))

				' Data(6) puts TK99 after the file body, without a trailing CRLF. Otherwise TK99
				' goes before the body and is followed by CRLF.
				If Data(6) = "1" Then
					System.IO.File.AppendAllText(Data(3), System.IO.File.ReadAllText(TMPfile, System.Text.Encoding.GetEncoding(28591)) & vbCrLf, System.Text.Encoding.GetEncoding(28591))
					If Data(8) <> "NORDEA" Then System.IO.File.AppendAllText(Data(3), strTK99, System.Text.Encoding.GetEncoding(28591))
				Else
					If Data(8) <> "NORDEA" Then System.IO.File.AppendAllText(Data(3), strTK99 & vbCrLf, System.Text.Encoding.GetEncoding(28591))
					System.IO.File.AppendAllText(Data(3), System.IO.File.ReadAllText(TMPfile, System.Text.Encoding.GetEncoding(28591)), System.Text.Encoding.GetEncoding(28591))
				End If
			End If

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		Finally
			' Runs on success, on error and on Exit Sub.
			If FileExists(TMPfile) Then System.IO.File.Delete(TMPfile)
		End Try
	End Sub

	''' <summary>
	''' Any value other than NORDEA or BGC uses the DEFAULT filter; RunHMACsign has already rejected
	''' unknown values.
	''' </summary>
	Private Function Normalize(ByVal strTPR As String, ByVal strFile As String, ByVal strOption As String) As Byte()
		Select Case strOption
			Case "NORDEA"
				Normalize = NormalizeNORDEA(strTPR, strFile)
			Case "BGC"
				Normalize = NormalizeBGC(strTPR, strFile)
			Case Else
				Normalize = NormalizeDEFAULT(strTPR, strFile)
		End Select

	End Function

	''' <summary>
	''' Returns the ASCII header bytes followed by each file byte in 32..126 unchanged. CR and LF
	''' are dropped, and every other byte becomes 195.
	''' </summary>
	Private Function NormalizeDEFAULT(ByVal strTPR As String, ByVal strFile As String) As Byte()
		Dim strRES() As Byte
		Dim strASC As New System.Text.ASCIIEncoding()
		Dim strINP As System.IO.FileStream
		Dim strOUT As Integer
		Dim strCNT As Integer

		strRES = strASC.GetBytes(strTPR)

		Try
			' strCNT stays one past the next free index, and each ReDim leaves a spare slot that
			' the final ReDim trims. For example, with an 80-byte header and file "AB", strCNT
			' ends at 83 and ReDim(81) leaves 82 bytes.
			strCNT = strRES.Length + 1
			strINP = System.IO.File.OpenRead(strFile)
			Do While strOUT <> -1
				strOUT = strINP.ReadByte
				If strOUT <> -1 Then
					If strOUT >= 32 And strOUT <= 126 Then
						ReDim Preserve strRES(strCNT)
						strRES(strCNT - 1) = strOUT
						strCNT = strCNT + 1
					Else
						If strOUT = 13 Or strOUT = 10 Then
							'Ignore CR / LF
						Else
							ReDim Preserve strRES(strCNT)
							strRES(strCNT - 1) = 195
							strCNT = strCNT + 1
						End If
					End If
				End If
			Loop
			strINP.Close()
			ReDim Preserve strRES(strCNT - 2)
			NormalizeDEFAULT = strRES

		Catch ex As Exception
			LogMessage(">>> ERROR in NormalizeDEFAULT: " & ex.Message, LogMessageEnum.eError, True)
			' On an exception, the bytes gathered so far are returned, and RunHMACsign still
			' hashes them.
			NormalizeDEFAULT = strRES
		End Try

	End Function

	''' <summary>
	''' Same filter as NormalizeDEFAULT, except that a fixed set of high byte values is first
	''' remapped onto printable codes. Those bytes are then kept instead of becoming 195.
	''' </summary>
	Private Function NormalizeBGC(ByVal strTPR As String, ByVal strFile As String) As Byte()
		Dim strRES() As Byte
		Dim strASC As New System.Text.ASCIIEncoding()
		Dim strINP As System.IO.FileStream
		Dim strOUT As Integer
		Dim strCNT As Integer

		strRES = strASC.GetBytes(strTPR)

		Try
			strCNT = strRES.Length + 1
			strINP = System.IO.File.OpenRead(strFile)
			Do While strOUT <> -1
				strOUT = strINP.ReadByte
				If strOUT <> -1 Then

					'Ændringer
					Select Case strOUT
						Case 201
							strOUT = 64
						Case 192
							strOUT = 91
						Case 214
							strOUT = 92
						Case 220
							strOUT = 94
						Case 233
							strOUT = 96
						Case 228
							strOUT = 123
						Case 246
							strOUT = 124
						Case 229
							strOUT = 125
						Case 252
							strOUT = 126
					End Select


					If strOUT >= 32 And strOUT <= 126 Then
						ReDim Preserve strRES(strCNT)
						strRES(strCNT - 1) = strOUT
						strCNT = strCNT + 1
					Else
						If strOUT = 13 Or strOUT = 10 Then
							'Ignore CR / LF
						Else
							ReDim Preserve strRES(strCNT)
							strRES(strCNT - 1) = 195
							strCNT = strCNT + 1
						End If
					End If
				End If
			Loop
			strINP.Close()
			ReDim Preserve strRES(strCNT - 2)
			NormalizeBGC = strRES

		Catch ex As Exception
			LogMessage(">>> ERROR in NormalizeBGC: " & ex.Message, LogMessageEnum.eError, True)
			NormalizeBGC = strRES
		End Try

	End Function

	''' <summary>
	''' Same as NormalizeBGC, but its remap table differs: it maps 196 and 197 and does not map 192
	''' or 252.
	''' </summary>
	Private Function NormalizeNORDEA(ByVal strTPR As String, ByVal strFile As String) As Byte()
		Dim strRES() As Byte
		Dim strASC As New System.Text.ASCIIEncoding()
		Dim strINP As System.IO.FileStream
		Dim strOUT As Integer
		Dim strCNT As Integer

		strRES = strASC.GetBytes(strTPR)

		Try
			strCNT = strRES.Length + 1
			strINP = System.IO.File.OpenRead(strFile)
			Do While strOUT <> -1
				strOUT = strINP.ReadByte
				If strOUT <> -1 Then

					'Ændringer
					Select Case strOUT
						Case 196
							strOUT = 91
						Case 197
							strOUT = 93
						Case 201
							strOUT = 64
						Case 214
							strOUT = 92
						Case 220
							strOUT = 94
						Case 228
							strOUT = 123
						Case 229
							strOUT = 125
						Case 233
							strOUT = 96
						Case 246
							strOUT = 124
					End Select


					If strOUT >= 32 And strOUT <= 126 Then
						ReDim Preserve strRES(strCNT)
						strRES(strCNT - 1) = strOUT
						strCNT = strCNT + 1
					Else
						If strOUT = 13 Or strOUT = 10 Then
							'Ignore CR / LF
						Else
							ReDim Preserve strRES(strCNT)
							strRES(strCNT - 1) = 195
							strCNT = strCNT + 1
						End If
					End If
				End If
			Loop
			strINP.Close()
			ReDim Preserve strRES(strCNT - 2)
			NormalizeNORDEA = strRES

		Catch ex As Exception
			LogMessage(">>> ERROR in NormalizeNORDEA: " & ex.Message, LogMessageEnum.eError, True)
			NormalizeNORDEA = strRES
		End Try

	End Function

	''' <summary>
	''' An odd-length input gets a leading "0". For example, "ABC" becomes "0ABC", tmpMAX is 1, and
	''' the result is two bytes 0A and BC. Invalid hex logs and returns Nothing, and the HMACSHA256
	''' constructor then throws into RunHMACsign's Catch.
	''' </summary>
	Private Function HexToByte(ByVal hexString As String) As Byte()

		Try
			Dim tmpLen As Integer = hexString.Length
			Dim tmpMAX As Integer = tmpLen \ 2

			If tmpLen Mod 2 = 0 Then
				tmpMAX = tmpMAX - 1
			Else
				hexString = "0" & hexString
			End If

			Dim returnBytes(tmpMAX) As Byte
			For i As Integer = 0 To tmpMAX
				returnBytes(i) = Convert.ToByte(hexString.Substring(i * 2, 2), 16)
			Next
			Return returnBytes

		Catch ex As Exception
			LogMessage(">>> ERROR in HexToByte: " & ex.Message, LogMessageEnum.eError, True)
			Return Nothing
		End Try

	End Function

	''' <summary>
	''' Hex already gives uppercase digits, and PadLeft turns 0x0A into "0A", so 16 bytes give
	''' exactly 32 characters.
	''' </summary>
	Private Function ConvertStringToHex(ByVal Hash() As Byte) As String
		Dim hexString As String

		Try
			Dim hexStringBuilder As System.Text.StringBuilder = New System.Text.StringBuilder((Hash.Length * 2))

			For Each b As Byte In Hash
				hexStringBuilder.Append(Hex(b).PadLeft(2, "0"))
			Next
			hexString = hexStringBuilder.ToString
			Return hexString.ToUpper

		Catch ex As Exception
			LogMessage(">>> ERROR in ConvertStringToHex: " & ex.Message, LogMessageEnum.eError, True)
			Return "***ERROR***"
		End Try

	End Function

End Module
