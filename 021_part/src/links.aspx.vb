' Gates a page behind a machine license, sign-in and a session flag, then fills a drop-down of
' links from a delimited session string. Page_Load checks the cached license result first, then
' authentication, then the session flag, and redirects with a message key stored in the session
' when a check fails. CheckDaemonLicense sets the Company, LicenseHive and ApplicationDATA fields
' that CheckLicense reads, so they must be set before CheckLicense runs. CheckLicense decrypts
' four registry values with DecryptString128Bit, then re-encrypts the joined values with psEncrypt
' and compares the result to a stored signature.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
Imports Bnv1

Partial Public Class Links
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The IV for psEncrypt's TripleDES is 8 bytes because TripleDES works on 64-bit blocks.
    ''' </summary>
    Dim lbtVector() As Byte =
        {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}

    Private ApplicationID As String = _
        dValue(865)

    Private ApplicationDATA As String
    Private Company As String
    Private LicenseHive As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The license result is cached in the session, so the registry read and decryption happen
        ' only until one check succeeds; a False result is checked again on every load.
        If Not Session(dValue(1)) Then
            Session(dValue(1)) = CheckDaemonLicense()
            If Not Session(dValue(1)) Then
                Session(dValue(24)) = dValue(49)
                ' Response.Redirect(url) ends the response by default, so the code below does not
                ' run for an unlicensed session.
                Response.Redirect(dValue(100))
            End If
        End If

        If Not Page.User.Identity.IsAuthenticated Then
            Session(dValue(24)) = dValue(121)
            Response.Redirect(dValue(100))
            Exit Sub
        End If

        If Session(dValue(202)) <> 1 Then
            Session(dValue(24)) = dValue(223)
            Response.Redirect(dValue(100))
        End If


        ' ClientScript registers the startup script on the first load; postbacks use ScriptManager
        ' with a fresh GUID key so the script is emitted again after partial postbacks.
        If Not Page.IsPostBack Then
            Page.ClientScript.RegisterStartupScript(Page.GetType(), dValue(308), dValue(321), True)

            cmbLinks.Attributes.Add(dValue(350), dValue(367))
        Else
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), Guid.NewGuid().ToString(), dValue(321), True)
        End If

        ' The list is rebuilt from the session on every request, postbacks included.
        LoadLinks()

    End Sub


    Private Sub LoadLinks()
        Dim str As String
        Dim arr() As String

        Try


            cmbLinks.Items.Clear()
            ' A leading item with an empty value is added before the session entries.
            cmbLinks.Items.Add(New WebControls.ListItem(dValue(408), ""))

            arr = Split(Session(dValue(415)), dValue(426), -1, CompareMethod.Text)


            For Each str In arr

                ' Empty segments, such as one left by a trailing delimiter, are skipped.
                If str <> "" Then
                    ' Each entry has the form text#value, e.g. "Home#/default.aspx" gives display
                    ' text Home and value /default.aspx. Parts after a second '#' are ignored. An
                    ' entry without '#' throws, and the Catch reports it, so the later entries are
                    ' not added.
                    cmbLinks.Items.Add(New ListItem(str.Split("#"c)(0), str.Split("#"c)(1)))
                End If
            Next


        Catch ex As Exception
            ShowMessage(ex.Message, dValue(439), True)

        End Try
    End Sub

    ''' <summary>
    ''' Fills the modal popup's icon, caption and text, then shows it; any failure is swallowed so
    ''' reporting an error cannot raise another one.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        Try
            If bError = True Then
                imgMessage.ImageUrl = dValue(460)
            Else
                imgMessage.ImageUrl = dValue(501)
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Tries two ApplicationDATA values in turn; the second is used only if the first fails, and
    ''' any exception yields False.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean


        Try

            Company = dValue(538)
            LicenseHive = dValue(559)
            ApplicationDATA = dValue(574)

            If CheckLicense() = True Then
                Return True
            Else
                ApplicationDATA = dValue(625)
                Return (CheckLicense())
            End If


        Catch ex As Exception

        End Try

        Return False
    End Function

    Friend Function CheckLicense() As Boolean
        Dim strPID As String

        Dim strRegEnc As String

        Dim strRunDeadEnc As String
        Dim strRunDead As String

        Dim strLicenseTo As String


        Try
            ' The computer name is part of every decryption key, so values stored for one machine
            ' name do not decrypt under another.
            strPID = SystemInformation.ComputerName
            ' The registry path joins fixed parts with Company, LicenseHive and ApplicationID;
            ' GetValue returns "" when the key or value is missing, and the decryption then fails.
            strLicenseTo = DoDecrypt(My.Computer.Registry.GetValue(dValue(676) & Company & dValue(733) & LicenseHive & dValue(766) & ApplicationID, dValue(769), ""), ApplicationDATA & strPID)
            strRegEnc = DoDecrypt(My.Computer.Registry.GetValue(dValue(676) & Company & dValue(733) & LicenseHive & dValue(766) & ApplicationID, dValue(778), ""), ApplicationDATA & strPID)
            strRunDead = DoDecrypt(My.Computer.Registry.GetValue(dValue(676) & Company & dValue(733) & LicenseHive & dValue(766) & ApplicationID, dValue(793), ""), ApplicationDATA & strPID)
            strRunDeadEnc = DoDecrypt(My.Computer.Registry.GetValue(dValue(676) & Company & dValue(733) & LicenseHive & dValue(766) & ApplicationID, dValue(814), ""), ApplicationDATA & strPID)

            ' strRunDead may be empty, meaning no expiry; the other three values are required.
            If (strLicenseTo = "" Or strRegEnc = "" Or strRunDeadEnc = "") Then
                Return (False)
            End If


            ' The fields are joined in a fixed order and re-encrypted under the same key, so
            ' changing any one field alters the result and the comparison fails.
            If Calculate(strPID & dValue(835) & strLicenseTo & dValue(835) & strRegEnc & dValue(835) & strRunDead, strRunDeadEnc, ApplicationDATA & strPID) = True Then

                If strRunDead = "" Then
                    Return True
                End If
                Dim lngCheck As Long
                ' Days from now until the expiry date. Expiry 30 days ahead gives 30 and passes;
                ' 70 days gives 70 and fails; a past date gives a negative number and fails.
                lngCheck = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(strRunDead, dValue(838), System.Globalization.DateTimeFormatInfo.InvariantInfo))
                If lngCheck > 65 Or lngCheck < 0 Then
                    Return False
                End If

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
        End Try

        Return (False)
    End Function

    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try


            ' The key derivation and the IV are fixed, so encryption is deterministic and an
            ' equality test against the stored value works.
            If psEncrypt(strData, strKey) = strReg Then
                Return (True)
            Else
                Return (False)
            End If

        Catch ex As Exception
            Return (False)
        End Try

    End Function

    ' A subroutine to create a hash.
    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String

        Dim IV() As Byte = lbtVector
        Dim inputByteArray As Byte()
        Dim objDESprovider As New TripleDESCryptoServiceProvider
        Dim objHashMD5 As New MD5CryptoServiceProvider

        Try

            inputByteArray = Encoding.ASCII.GetBytes(sInputVal)
            ' MD5 yields 16 bytes, a valid two-key TripleDES key length. On any failure the Catch
            ' returns "".
            objDESprovider.Key = objHashMD5.ComputeHash(Encoding.ASCII.GetBytes(lscryptoKey))
            objDESprovider.IV = IV
            sInputVal = Convert.ToBase64String(objDESprovider.CreateEncryptor().TransformFinalBlock(inputByteArray, 0, inputByteArray.Length))
            Return sInputVal
        Catch
            Return ("")
        Finally
            ' The Finally block clears key material from both providers whether or not encryption
            ' succeeded.
            objDESprovider.Clear()
            objHashMD5.Clear()
            objDESprovider = Nothing
            objHashMD5 = Nothing
        End Try

    End Function

    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Return (DecryptString128Bit(Data, strKey))
    End Function

    Friend Function DecryptString128Bit( _
      ByVal vstrStringToBeDecrypted As String, _
      ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte
        ' The 16-byte IV matches RijndaelManaged's default 128-bit block size.
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim objRijndaelManaged As New RijndaelManaged()
        Dim objFileStream_InputDataFile As MemoryStream = Nothing
        Dim bytes() As Byte = Nothing
        Dim iBytesRead As Integer
        Dim bytDecryptedData() As Byte
        Dim objCrytoStream_Decrypted As CryptoStream

        bytTemp = Nothing

        Try
            '-- Convert strings into byte arrays.
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

            '-- Since the key is 128 bits, truncate or pad it as necessary.

            If Len(vstrDecryptionKey) >= 32 Then
                ' The key is forced to exactly 32 characters. A 20-character key gets 12 copies of
                ' dValue(859) appended. With a single-byte default encoding this gives a 32-byte
                ' key.
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                Dim intSpaces As Integer = Len(vstrDecryptionKey)
                Dim intSpacesToAdd As Integer = 32 - intSpaces
                vstrDecryptionKey = vstrDecryptionKey & _
                  StrDup(intSpacesToAdd, dValue(859))
            End If
            bytTemp = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())

            '-- The output buffer is one byte larger than the data to be decrypted.

            ReDim bytes(bytDataToBeDecrypted.Length)

            ' If anything above fails, the stream stays Nothing, and the next Try fails and is
            ' swallowed too.
            objFileStream_InputDataFile = New MemoryStream(bytDataToBeDecrypted)
        Catch ex As Exception

        End Try

        Try

            ' Read is called once into a buffer longer than the ciphertext; unused tail bytes stay
            ' zero and are handled by StripNullCharacters.
            objCrytoStream_Decrypted = New CryptoStream( _
                         objFileStream_InputDataFile, _
                         objRijndaelManaged.CreateDecryptor(bytTemp, bytIV), _
                         CryptoStreamMode.Read)

            '-- Reading from the stream activates the decryption
            '-- process.
            iBytesRead = objCrytoStream_Decrypted.Read(bytes, 0, bytes.Length)
            objCrytoStream_Decrypted.FlushFinalBlock()

            objFileStream_InputDataFile.Close()
            objCrytoStream_Decrypted.Close()

        Catch ex As Exception
            '-- Log errors or show message as needed.
        End Try

        ' The buffer is returned whether or not decryption succeeded; if the buffer was never
        ' allocated, GetString throws to the caller.
        bytDecryptedData = bytes
        Return StripNullCharacters(Text.Encoding.Default.GetString(bytDecryptedData))

    End Function

    Private Function StripNullCharacters( _
     ByVal vstrStringWithNulls As String) As String

        Try

            '-- Replace null characters.
            '-- This may occur when converting from Unicode to
            '-- ASCII. Nulls can make string comparisons and
            '-- string displays misleading.

            Dim lngPosn As Integer = 1
            Dim strWork As String = vstrStringWithNulls


            ' Each match of dValue(862) found is cut out of strWork; the loop stops when no match
            ' is found or the position passes strWork's length.
            Do While lngPosn > 0
                lngPosn = InStr(lngPosn, vstrStringWithNulls, dValue(862), CompareMethod.Binary)
                If lngPosn > 0 Then
                    strWork = Left$(strWork, lngPosn - 1) & _
                        Right$(strWork, Len(strWork) - lngPosn)
                End If
                If lngPosn > strWork.Length Then Exit Do
            Loop

            Return strWork

        Catch ex As Exception
            ' On any error the input is returned unchanged.
            Return vstrStringWithNulls
        End Try


    End Function


End Class
