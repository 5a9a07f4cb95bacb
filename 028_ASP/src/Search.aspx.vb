Imports System.Configuration
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class Search
    Inherits System.Web.UI.Page

    ' Placeholder: set the deployment's 8-byte vector.
    Dim lbtVector() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    ''' <summary>
    ''' Last segment of the registry key path that CheckLicense builds for every value it reads.
    ''' </summary>
    Dim ApplicationID As String = CrossCutter.N.B(1766)
    ''' <summary>
    ''' Set by CheckDaemonLicense before each CheckLicense call. The value plus the machine name is
    ''' the key for every decryption and for the check calculation.
    ''' </summary>
    Dim ApplicationDATA As String
    ''' <summary>
    ''' Assigned by CheckDaemonLicense and placed in the registry path ahead of LicenseHive.
    ''' </summary>
    Dim Company As String
    Dim LicenseHive As String

    ''' <summary>
    ''' Runs three gates in order. The license gate comes first, then authentication, then the
    ''' session value at 186, which must equal 1. Each failing gate stores a message under the
    ''' session key at 24 and redirects to the same page. Response.Redirect ends the response, so
    ''' later gates do not run for that request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If (Not Session(CrossCutter.N.B(1))) Then
            ' The license result is cached in the session, so the registry is read at most once
            ' per session while the result stays true. A failing session retries on its next
            ' request.
            Session(CrossCutter.N.B(1)) = CheckDaemonLicense()
            If (Not Session(CrossCutter.N.B(1))) Then
                Session(CrossCutter.N.B(24)) = CrossCutter.N.B(49)
                Response.Redirect(CrossCutter.N.B(100))
            End If
        End If
        If (Not User.Identity.IsAuthenticated) Then
            Session(CrossCutter.N.B(24)) = CrossCutter.N.B(121)
            Response.Redirect(CrossCutter.N.B(100))
        ElseIf (Session(CrossCutter.N.B(186)) <> 1) Then
            Session(CrossCutter.N.B(24)) = CrossCutter.N.B(209)
            Response.Redirect(CrossCutter.N.B(100))
        End If
    End Sub

    ''' <summary>
    ''' Picks the error or information image, fills the caption and text, and opens the modal popup.
    ''' Any exception here is swallowed, so callers inside their own Catch blocks never get a second
    ''' error from it.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Try
            If bError = True Then
                imgMessage.ImageUrl = CrossCutter.N.B(294)
            Else
                imgMessage.ImageUrl = CrossCutter.N.B(335)
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            Me.ButtonMessage_ModalPopupExtender.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid and hides the detail panel before anything else. A blank search or a failed
    ''' query therefore leaves no rows or details from an earlier search.
    ''' </summary>
    Private Sub Find(ByVal strString As String)
        'We delete all the items that are already in the grid
        CType(gridResult, ComponentArt.Web.UI.Grid).Items.Clear()
        panelResult.Visible = False

        ' An empty term returns here without opening a connection.
        If (strString = "") Then
            Exit Sub
        End If

        Dim osqlConnection As SqlConnection = Nothing
        Dim osqlDataAdapter As SqlDataAdapter = Nothing
        Try
            osqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings(CrossCutter.N.B(372)).ConnectionString)
            osqlConnection.Open()

            ' Doubles single quotes so the term can sit inside a quoted SQL literal. For example,
            ' O'Brien becomes O''Brien.
            Dim strSafe As String = strString.Replace("'", "''")
            ' The same escaped term is placed in three spots of the statement.
            Dim ssqlStatement As String = CrossCutter.N.B(383) + strSafe + CrossCutter.N.B(597) + strSafe + CrossCutter.N.B(648) + strSafe + CrossCutter.N.B(699)

            ' The column filter is added only when the session value at 706 differs from the one
            ' at 715 and the list at 744 is not empty.
            If (Session(CrossCutter.N.B(706)) <> CrossCutter.N.B(715) And Session(CrossCutter.N.B(744)) <> "") Then
                ssqlStatement = ssqlStatement & CrossCutter.N.B(773)
                ' The list is split on a separator, and empty entries are skipped. A trailing
                ' separator therefore adds no extra clause.
                For Each strCol As String In Split(Session(CrossCutter.N.B(744)), CrossCutter.N.B(786))
                    If (strCol <> "") Then
                        ssqlStatement = ssqlStatement & CrossCutter.N.B(799) + strCol + CrossCutter.N.B(822)
                    End If
                Next
                ' Cuts the last four characters, which end the last appended fragment, then closes
                ' the group. If every entry was empty, those four characters come from the text
                ' added at 71.
                ssqlStatement = ssqlStatement.Substring(0, ssqlStatement.Length - 4) & CrossCutter.N.B(833)
            End If

            ' The closing fragment is appended whether or not the column filter was added.
            ssqlStatement = ssqlStatement & CrossCutter.N.B(836)

            osqlDataAdapter = New SqlDataAdapter(ssqlStatement, osqlConnection)
            Dim odataSet As New DataSet()
            Dim iReturned As Integer = osqlDataAdapter.Fill(odataSet)
            gridResult.DataSource = odataSet
            gridResult.DataBind()
        Catch ex As Exception
            ' Query errors are shown in the popup instead of escaping to the page.
            ShowMessage(ex.Message, CrossCutter.N.B(931), True)
        Finally
            ' Closing in Finally releases the connection on success and on failure alike.
            If (Not osqlConnection Is Nothing) Then
                osqlConnection.Close()
                osqlConnection.Dispose()
            End If
        End Try
    End Sub

    Protected Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Find(txtFind.Text)
    End Sub

    ''' <summary>
    ''' Loads the selected grid row's details by its key and fills the labels. Occurrences of the
    ''' current search term are wrapped inside the name, command and comment fields. Every value is
    ''' HTML-encoded before it reaches a label.
    ''' </summary>
    Protected Sub gridResult_SelectCommand(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.GridItemEventArgs) Handles gridResult.SelectCommand
        Dim osqlConnection As SqlConnection = Nothing
        Dim osqlDataReader As SqlDataReader = Nothing
        Dim osqlCommand As New SqlCommand()
        Dim ssqlStatement As String = ""
        Try
            osqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings(CrossCutter.N.B(372)).ConnectionString)
            osqlConnection.Open()

            ' The key is bound through the @ItemKey parameter rather than joined into the text.
            osqlCommand = New SqlCommand(CrossCutter.N.B(940) + "@ItemKey", osqlConnection)
            ' The key comes from the selected row's field at 1015 and is sent as a string.
            osqlCommand.Parameters.AddWithValue("@ItemKey", e.Item(CrossCutter.N.B(1015)).ToString())
            osqlDataReader = osqlCommand.ExecuteReader()

            ' Only the first row is used. With no row, this call fills nothing and does not show
            ' the panel.
            If (osqlDataReader.Read()) Then
                ' Appending "" turns a DBNull column into an empty string before encoding.
                lblWorkflowType.Text = Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1026)) & "")
                lblDaemonDescription.Text = Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1057)) & "")
                lblInterval.Text = Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1098)) & "")
                ' The hotfolder column is shown only for the workflow type at 1121. Every other
                ' type gets fixed text.
                Select Case (osqlDataReader(CrossCutter.N.B(1026)) & "")
                    Case CrossCutter.N.B(1121)
                        lblHotfolder.Text = Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1140)) & "")
                    Case Else
                        lblHotfolder.Text = CrossCutter.N.B(1165)
                End Select
                ' The term is encoded so it can be matched inside the already-encoded field text.
                Dim sfindEncoded As String = Server.HtmlEncode(txtFind.Text)
                ' The escaped term sits between the fragments at 1203 and 1210 and is matched
                ' case-insensitively. The result of this replacement becomes the insertion text
                ' for the Replace on the next line.
                ssqlStatement = Regex.Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1172)) & ""), CrossCutter.N.B(1203) + Regex.Escape(sfindEncoded) + CrossCutter.N.B(1210), CrossCutter.N.B(1217), RegexOptions.IgnoreCase)
                ' Replaces each case-insensitive occurrence of the term, starting at position 1
                ' with no count limit. The occurrence is replaced by the fragment at 1222, the
                ' text built above, and the fragment at 1345.
                lblWorkflowName.Text = Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1172)) & ""), sfindEncoded, CrossCutter.N.B(1222) + ssqlStatement + CrossCutter.N.B(1345), 1, -1, CompareMethod.Text)
                ssqlStatement = Regex.Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1360)) & ""), CrossCutter.N.B(1203) + Regex.Escape(sfindEncoded) + CrossCutter.N.B(1210), CrossCutter.N.B(1217), RegexOptions.IgnoreCase)
                lblCommands.Text = Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1360)) & ""), sfindEncoded, CrossCutter.N.B(1222) + ssqlStatement + CrossCutter.N.B(1345), 1, -1, CompareMethod.Text)
                ssqlStatement = Regex.Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1383)) & ""), CrossCutter.N.B(1203) + Regex.Escape(sfindEncoded) + CrossCutter.N.B(1210), CrossCutter.N.B(1217), RegexOptions.IgnoreCase)
                lblComments.Text = Replace(Server.HtmlEncode(osqlDataReader(CrossCutter.N.B(1383)) & ""), sfindEncoded, CrossCutter.N.B(1222) + ssqlStatement + CrossCutter.N.B(1345), 1, -1, CompareMethod.Text)
                panelResult.Visible = True
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, CrossCutter.N.B(1406), True)
        Finally
            ' The reader is closed before its connection in both the success and the failure
            ' paths.
            If (Not osqlDataReader Is Nothing) Then
                osqlDataReader.Close()
            End If

            If (Not osqlConnection Is Nothing) Then
                osqlConnection.Close()
                osqlConnection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fixes Company and LicenseHive, then tries the first ApplicationDATA value. Only if that
    ''' check fails does it try a second value. Any exception counts as unlicensed.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean
        Try
            Company = CrossCutter.N.B(1439)
            LicenseHive = CrossCutter.N.B(1460)
            ApplicationDATA = CrossCutter.N.B(1475)
            If (CheckLicense()) Then
                Return True
            End If
            ApplicationDATA = CrossCutter.N.B(1526)
            Return CheckLicense()
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads four values under one registry key built from Company, LicenseHive and ApplicationID.
    ''' Each is decrypted with ApplicationDATA plus the machine name, so data written for another
    ''' machine does not decrypt to the same text.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Try
            Dim strMachine As String = SystemInformation.ComputerName
            Dim strAP As String
            Dim strRE As String
            Dim strEX As String
            Dim strLK As String

            strAP = DoDecrypt(My.Computer.Registry.GetValue(CrossCutter.N.B(1577) + Company + CrossCutter.N.B(1634) + LicenseHive + CrossCutter.N.B(1667) + ApplicationID, CrossCutter.N.B(1670), ""), (ApplicationDATA + strMachine))
            strRE = DoDecrypt(My.Computer.Registry.GetValue(CrossCutter.N.B(1577) + Company + CrossCutter.N.B(1634) + LicenseHive + CrossCutter.N.B(1667) + ApplicationID, CrossCutter.N.B(1679), ""), (ApplicationDATA + strMachine))
            strEX = DoDecrypt(My.Computer.Registry.GetValue(CrossCutter.N.B(1577) + Company + CrossCutter.N.B(1634) + LicenseHive + CrossCutter.N.B(1667) + ApplicationID, CrossCutter.N.B(1694), ""), (ApplicationDATA + strMachine))
            strLK = DoDecrypt(My.Computer.Registry.GetValue(CrossCutter.N.B(1577) + Company + CrossCutter.N.B(1634) + LicenseHive + CrossCutter.N.B(1667) + ApplicationID, CrossCutter.N.B(1715), ""), (ApplicationDATA + strMachine))

            ' The AP, RE and LK values are required. EX may be empty.
            If (strAP = "" Or strRE = "" Or strLK = "") Then
                Return False
            End If

            ' Joins the machine name and the AP, RE and EX values with a separator and encrypts
            ' the result. The output must equal the stored LK value.
            If (Calculate(strMachine & CrossCutter.N.B(1736) & strAP & CrossCutter.N.B(1736) & strRE & CrossCutter.N.B(1736) & strEX, strLK, ApplicationDATA + strMachine)) Then
                ' An empty EX means no expiry date is checked.
                If (strEX = "") Then
                    Return True
                End If
                ' Counts whole days from now to the EX date, parsed in the exact format at 1739.
                Dim iDays = DateDiff(DateInterval.Day, System.DateTime.Now, DateTime.ParseExact(strEX, CrossCutter.N.B(1739), System.Globalization.DateTimeFormatInfo.InvariantInfo), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' Accepts only a result from 0 to 65. For example, 30 passes, while -1 (already
                ' past) and 70 both fail.
                If (iDays > 65 Or iDays < 0) Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when encrypting strData gives exactly strReg. psEncrypt returns "" on
    ''' failure, which is why CheckLicense rejects an empty LK before calling this.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If (psEncrypt(strData, strKey) = strReg) Then
                Calculate = True
            Else
                Calculate = False
            End If
        Catch ex As Exception
            Calculate = False
        End Try
    End Function

    ''' <summary>
    ''' Hashes the ASCII key with MD5 into 16 bytes, which become the TripleDES key. The IV is
    ''' lbtVector, and the provider's default mode and padding apply. The ciphertext is returned as
    ''' Base64, or "" on any exception.
    ''' </summary>
    Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim DES As New TripleDESCryptoServiceProvider
        Dim cryptoHash As New MD5CryptoServiceProvider
        Dim encryptedBytes() As Byte
        Dim bKey() As Byte
        Dim bIV() As Byte
        Dim bytesInput() As Byte
        Try
            ' The ASCII encoding maps any non-ASCII character to '?', so such inputs lose detail
            ' before encryption.
            bytesInput = System.Text.Encoding.ASCII.GetBytes(sInputVal)
            bKey = cryptoHash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(lscryptoKey))
            bIV = lbtVector
            DES.Key = bKey
            DES.IV = bIV
            encryptedBytes = DES.CreateEncryptor.TransformFinalBlock(bytesInput, 0, bytesInput.Length)
            sInputVal = Convert.ToBase64String(encryptedBytes)
            psEncrypt = sInputVal
        Catch ex As Exception
            psEncrypt = ""
        Finally
            ' Runs on both paths so key material held by the providers is cleared.
            DES.Clear()
            cryptoHash.Clear()
            DES = Nothing
            cryptoHash = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Forwards unchanged to DecryptString128Bit.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Decodes the Base64 input and normalizes the key to 32 characters. It then decrypts with
    ''' Rijndael through a read-mode CryptoStream, using the fixed IV below. Null padding is
    ''' stripped from the result.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, _
    ByVal vstrDecryptionKey As String) As String

        ' Placeholder: set the deployment's 16-byte vector.
        Dim arrRijndaelKeyAndIvDecrypt() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
        &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

        Dim arrEncryptedText() As Byte
        Dim arrDeCryptedText() As Byte = Nothing
        Dim sDeCryptedText As String
        Dim objRijndaelManaged As New System.Security.Cryptography.RijndaelManaged
        Dim objDecryptorStream As System.Security.Cryptography.CryptoStream
        Dim objMemoryStream As System.IO.MemoryStream = Nothing
        Dim arrDecryptionKey() As Byte = Nothing

        Try

            ' Convert incoming string to a byte array
            arrEncryptedText = Convert.FromBase64String(vstrStringToBeDecrypted)

            ' Check for the highest possible key length and ensure the 
            ' correct length               

            If Len(vstrDecryptionKey) >= 32 Then

                ' A 40-character key keeps only its first 32 characters.
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)

            Else

                Dim iLen As Integer = Len(vstrDecryptionKey)
                ' A 20-character key gets 12 padding characters, for 32 in total.
                Dim iPadding As Integer = 32 - iLen
                vstrDecryptionKey = vstrDecryptionKey & StrDup(iPadding, CrossCutter.N.B(1760))

            End If

            ' Convert the key into a bytearray as the decryptor class requires
            arrDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray)

            ' Memory stream to store the decrypted text
            ReDim arrDeCryptedText(arrEncryptedText.Length)
            ' The output buffer is one byte longer than the ciphertext, so unused trailing bytes
            ' stay zero until they are stripped.
            objMemoryStream = New System.IO.MemoryStream(arrEncryptedText)

        Catch ex As Exception
        End Try

        ' A separate Try lets a decryption failure leave the output buffer as allocated, so the
        ' method still returns a string.
        Try
            ' Create a CryptoStream which wraps the Memory and Rijndael objects 
            objDecryptorStream = New System.Security.Cryptography.CryptoStream(objMemoryStream, _
                                            objRijndaelManaged.CreateDecryptor(arrDecryptionKey, _
                                            arrRijndaelKeyAndIvDecrypt), _
                                            System.Security.Cryptography.CryptoStreamMode.Read)
            ' Read the data out of the crypto stream. 
            objDecryptorStream.Read(arrDeCryptedText, 0, arrDeCryptedText.Length)

            ' Clear out the resources used. 
            objDecryptorStream.FlushFinalBlock()
            objMemoryStream.Close()
            objDecryptorStream.Close()

        Catch ex As Exception

        End Try

        ' Convert the decrypted bytes back to a string. This string will contain 
        ' bytes of padding(empty data) attached to the end.
        sDeCryptedText = StripNullCharacters(System.Text.Encoding.Default.GetString(arrDeCryptedText))
        ' The result is the decoded text with the stripped characters removed.
        DecryptString128Bit = sDeCryptedText
    End Function

    ''' <summary>
    ''' Walks the string with InStr and removes each found occurrence of the character at 1763, one
    ''' at a time.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        Try
            ' This function strips all null values added to the 
            ' encrypted string. These nulls have been added to bring out 
            ' the string length to a multiple of 16.

            Dim iPosition As Integer
            iPosition = 1

            StripNullCharacters = vstrStringWithNulls

            Do While iPosition > 0

                ' The search resumes from the last found position instead of restarting at 1.
                iPosition = InStr(iPosition, vstrStringWithNulls, CrossCutter.N.B(1763))

                If iPosition > 0 Then

                    StripNullCharacters = Left(StripNullCharacters, iPosition - 1) & _
                        Right(StripNullCharacters, Len(StripNullCharacters) - iPosition)

                End If

                ' Stops once the position passes the end of the shortened string.
                If iPosition > StripNullCharacters.Length Then
                    Exit Do
                End If

            Loop

        Catch ex As Exception

            ' On any exception, the input is returned unchanged.
            StripNullCharacters = vstrStringWithNulls
            Exit Function

        End Try

    End Function

End Class
