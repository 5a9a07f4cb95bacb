' Gates a reports page behind a machine-bound license, an authenticated user and a session value,
' then fills a report dropdown from session data. Page_Load caches the CheckLicense outcome in
' session, so the registry check runs again only while the stored flag is not true.
' CheckDaemonLicense sets the Company, LicenseHive and ApplicationDATA fields that CheckLicense
' reads, and tries a second ApplicationDATA if the first fails. CheckLicense decrypts four
' registry values with AES (DecryptString128Bit). It then re-encrypts a joined string with
' TripleDES (psEncrypt) and requires the result to equal the stored registration value. Errors
' from the report list are shown in a modal popup through ShowMessage.
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports ComponentArt.Web.UI
Imports System.Web.SessionState
Imports System
Imports System.Net.Mail
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization
Imports System.Random
Imports system.Convert
Imports System.Windows.Forms
Imports System.Web.Mail
Imports System.Data
Imports System.Data.OleDb
Imports AjaxControlToolkit

Partial Public Class Reports
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Fixed 8-byte IV for psEncrypt, matching the TripleDES block size; changing it changes every
    ''' computed registration value.
    ''' </summary>
    Private lbtVector As Byte() = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}
    ''' <summary>
    ''' Last segment of the registry key path that CheckLicense reads.
    ''' </summary>
    Private ApplicationID As String = A.L.B(903)
    ''' <summary>
    ''' Set by CheckDaemonLicense before each CheckLicense call; it forms the front of both the
    ''' decryption and encryption keys, with the machine name appended.
    ''' </summary>
    Private ApplicationDATA As String
    Private Company As String
    Private LicenseHive As String

    ''' <summary>
    ''' Typed view of the request's profile, cast from Context.Profile.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile

        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed view of the application object, cast from Context.ApplicationInstance.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property




    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' A stored False also passes this test, so a failed license is checked again on the next
        ' request.
        If Not Session(A.L.B(1)) Then

            Session(A.L.B(1)) = CheckDaemonLicense()

            If Not Session(A.L.B(1)) Then

                Session(A.L.B(24)) = A.L.B(49)

                ' Response.Redirect ends the response by default, so nothing below runs for an
                ' unlicensed site.
                Response.Redirect(A.L.B(100))

            End If

        End If

       
        If Not User.Identity.IsAuthenticated Then

            Session(A.L.B(24)) = A.L.B(121)

            Response.Redirect(A.L.B(100))

        Else
            ' The user must be signed in and also carry this session value equal to 1, or the
            ' request is redirected with a different message.
            If Session(A.L.B(202)) <> 1 Then

                Session(A.L.B(24)) = A.L.B(227)

                Response.Redirect(A.L.B(100))

            End If
            

            ' On postbacks the same script goes through ScriptManager under a fresh GUID key, so a
            ' duplicate key never suppresses it and it is emitted again on each partial update.
            If Not Page.IsPostBack() Then


                Page.ClientScript.RegisterStartupScript(Me.GetType, A.L.B(312), A.L.B(325), True)
                cmbReports.Attributes.Add(A.L.B(354), A.L.B(371))

            Else
                ScriptManager.RegisterStartupScript(Page, Page.GetType, Guid.NewGuid.ToString, A.L.B(325), True)

            End If

            ' Runs on every allowed request, postbacks included, so the list is always rebuilt
            ' from the current session value.
            LoadReports()

        End If
    End Sub


    Private Sub LoadReports()

        Try

            cmbReports.Items.clear()
            ' Placeholder first entry with an empty value.
            cmbReports.Items.Add(New ListItem(A.L.B(412), ""))
            Dim sTemp As String
            ' Entries come from one session string split on a separator without regard to case;
            ' empty pieces, such as after a trailing separator, are skipped.
            For Each sTemp In Split(CStr(Session(A.L.B(445))), A.L.B(460), , vbTextCompare)
                If sTemp <> "" Then
                    Select Case ""
                        Case Else
                            ' Each piece is "text#value", so "Sales#7" shows Sales with value 7; a
                            ' piece without '#' throws and is reported by the Catch below.
                            cmbReports.Items.Add(New ListItem(sTemp.Split("#"c)(0), sTemp.Split("#"c)(1)))
                    End Select
                End If
            Next

        Catch ex As Exception
            ShowMessage(ex.Message, A.L.B(473), True)
        End Try

    End Sub

    ''' <summary>
    ''' Picks one of two icons by bError, fills caption and text, and opens the modal popup; any
    ''' failure is ignored, so reporting an error never throws.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        Try

            If bError Then
                Select Case ""
                    Case Else
                        imgMessage.ImageUrl = A.L.B(498)
                End Select


            Else
                imgMessage.ImageUrl = A.L.B(539)

            End If

            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()

        Catch ex As Exception
        End Try

    End Sub

    Private Function CheckDaemonLicense() As Boolean

        Try

            ' These fields must be set before CheckLicense, which builds the registry path and
            ' keys from them.
            Company = A.L.B(576)
            LicenseHive = A.L.B(597)


            ApplicationDATA = A.L.B(612)

            If CheckLicense() Then
                Return True
            Else
                ' Second attempt with another ApplicationDATA; only its result is returned.
                ApplicationDATA = A.L.B(663)
                Return CheckLicense()
            End If


        Catch ex As Exception
        End Try

        Return False

    End Function

    Friend Function CheckLicense() As Boolean

        Try

            ' The machine name is part of every key below, so registry values written for one
            ' computer do not decrypt on another.
            Dim myMachine As String = SystemInformation.ComputerName
            ' verify if daemon licensed

            Dim sLicensed As String = DoDecrypt(CStr(My.Computer.Registry.GetValue(A.L.B(714) & Company & A.L.B(771) & LicenseHive & A.L.B(804) & ApplicationID, A.L.B(807), "")), ApplicationDATA & myMachine)
            Dim sRegistered As String = DoDecrypt(CStr(My.Computer.Registry.GetValue(A.L.B(714) & Company & A.L.B(771) & LicenseHive & A.L.B(804) & ApplicationID, A.L.B(816), "")), ApplicationDATA & myMachine)
            Dim sDaysCheck As String = DoDecrypt(CStr(My.Computer.Registry.GetValue(A.L.B(714) & Company & A.L.B(771) & LicenseHive & A.L.B(804) & ApplicationID, A.L.B(831), "")), ApplicationDATA & myMachine)
            Dim sRegisteredTo = DoDecrypt(CStr(My.Computer.Registry.GetValue(A.L.B(714) & Company & A.L.B(771) & LicenseHive & A.L.B(804) & ApplicationID, A.L.B(852), "")), ApplicationDATA & myMachine)

            ' The expiry value may be empty, but the other three must decrypt to non-empty text.
            If sLicensed = "" Or sRegistered = "" Or sRegisteredTo = "" Then
                Select Case ""
                    Case Else
                        Return False

                End Select

            End If

            ' The machine name and the first three values are joined with a separator and
            ' encrypted; the result must equal the decrypted registered-to value exactly.
            Dim bValid = Calculate(myMachine & A.L.B(873) & sLicensed & A.L.B(873) & sRegistered & A.L.B(873) & sDaysCheck, sRegisteredTo, ApplicationDATA & myMachine)

            If bValid Then

                ' Licensed. Lets Check if can be used by checking expire date
                If sDaysCheck = "" Then Return True 'if empty date, no check

                ' Days from now to the stored expiry, which must match the exact format or throw
                ' and make the check fail.
                Dim iDif As Long = DateDiff(DateInterval.Day, DateTime.Now, DateTime.ParseExact(sDaysCheck, A.L.B(876), CultureInfo.InvariantCulture, DateTimeStyles.None))

                ' Only a window of 0 to 65 days is accepted: an expiry 30 days ahead passes, while
                ' one 70 days ahead or already past fails.
                If iDif > 65 Or iDif < 0 Then
                    Return False

                End If

                Return True

            Else
                Return False

            End If

        Catch ex As Exception


        End Try

        Return False

    End Function

    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean

        Try

            ' Plain ordinal string equality; any exception counts as a mismatch.
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Deterministic: the same input and key always give the same Base64 text, which Calculate
    ''' relies on for comparing.
    ''' </summary>
    Public Function psEncrypt(ByVal sInputVal As String, _
                              ByVal lscryptoKey As String) _
                              As String

        Dim sInputBytes() As Byte
        Dim lscryptoProvider As TripleDESCryptoServiceProvider
        Dim lseHasher As MD5CryptoServiceProvider


        lscryptoProvider = New TripleDESCryptoServiceProvider()
        lseHasher = New MD5CryptoServiceProvider()

        Try

            ' ASCII encoding turns any non-ASCII character into '?', so such characters in the
            ' data or key do not affect the result.
            sInputBytes = System.Text.Encoding.ASCII.GetBytes(sInputVal)

            ' The 16-byte MD5 hash of the key string becomes the TripleDES key.
            lscryptoProvider.Key = lseHasher.ComputeHash( _
                             System.Text.ASCIIEncoding.ASCII.GetBytes( _
                                                       lscryptoKey))
            lscryptoProvider.IV = lbtVector
            ' Uses the provider's default cipher mode and padding, and returns the ciphertext as
            ' Base64.
            sInputVal = System.Convert.ToBase64String( _
                                       lscryptoProvider.CreateEncryptor() _
                                       .TransformFinalBlock(sInputBytes, 0, _
                                                            sInputBytes.Length()))


            Return sInputVal

        Catch ex As Exception

            ' An empty result cannot match in CheckLicense, which already rejects an empty
            ' registered value.
            Return ""

        Finally

            ' Clears both providers whether encryption succeeded or not.
            lscryptoProvider.Clear()
            lseHasher.Clear()
            lscryptoProvider = Nothing
            lseHasher = Nothing

        End Try


    End Function

    ''' <summary>
    ''' Data is passed by reference but only read.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        '*******************************************************************************
        '    Name: DoDecrypt
        'Purpose: This proc calls the method used to decrypt the given value with the specified key.
        '
        '  Inputs: Data: Value to be decrypted
        ' Returns: Decrypted Data
        '*******************************************************************************
        Return DecryptString128Bit(Data, strKey)

    End Function

    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        '*******************************************************************************
        'Purpose: To Decrypt strings that was encrypted using the EncryptString128Bit
        '         algorithm.  The same key used to encrypt MUST be used to decrypt
        'Inputs:  vstrStringToBeDecrypted (the string that is to be decrypted)
        '         vstrDecryptionKey (string of any length that is to be used as the key
        '                              to decrypt - must be same key that was used to
        '                              encrypt the string)
        'Returns: Decrypted string
        'Note:    (1) This algorithm can decrypt lengths of strings WAY beyond 10 Million
        '              characters, but the initial strings must be generated on a system
        '              that can hold the entire string in memory for the encryption process
        '         (2) WARNING! Do NOT change the salt values or you will not be able to
        '              decrypt values previously encrypted!
        '*******************************************************************************
        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte = Nothing
        ' Fixed 16-byte IV matching the Rijndael 128-bit block; it must equal the one used when
        ' the values were encrypted.
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim objRijndaelManaged As New RijndaelManaged
        Dim objMemoryStream As IO.MemoryStream = Nothing
        Dim objCryptoStream As CryptoStream
        Dim bytDecryptionKey() As Byte = Nothing
        Dim lngStringLength As Integer
        Dim intLengthOfRandomString As Integer

        'First convert incoming string to byte array
        Try
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)
            'pad the key up to 32 in length so that we
            'can convert to a byte array to be used as a key

            lngStringLength = Len(vstrDecryptionKey)

            ' The key is cut or filled to 32 characters: a 20-character key gets 12 filler
            ' characters appended.
            If lngStringLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                lngStringLength = Len(vstrDecryptionKey)
                intLengthOfRandomString = 32 - lngStringLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intLengthOfRandomString, A.L.B(897))
            End If

            ' Encoded with the system's default code page, so under a single-byte code page the 32
            ' characters give a 32-byte, 256-bit key.
            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())
            ' ReDim sets the upper bound, so the buffer holds one byte more than the ciphertext,
            ' which is enough for the shorter plaintext.
            ReDim bytTemp(bytDataToBeDecrypted.Length)
            objMemoryStream = New IO.MemoryStream(bytDataToBeDecrypted)
        Catch ex As Exception
        End Try

        Try
            objCryptoStream = New CryptoStream(objMemoryStream, _
                                                objRijndaelManaged.CreateDecryptor(bytDecryptionKey, bytIV), _
                                                CryptoStreamMode.Read)

            ' Bytes not filled by the decrypted text stay zero and are removed by
            ' StripNullCharacters.
            objCryptoStream.Read(bytTemp, 0, bytTemp.Length)
            objCryptoStream.FlushFinalBlock()
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch ex As Exception
        End Try
        ' Decodes with the same default code page used for the key.
        DecryptString128Bit = StripNullCharacters(System.Text.Encoding.Default.GetString(bytTemp))
    End Function

    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        '*******************************************************************************
        'Purpose: To strip null characters to allow for returning a usable
        '         "trimmed" string
        'Inputs:  String with null characters
        'Returns: String without null characters (returns original if an error is encountered)
        '*******************************************************************************
        Dim intPosition As Integer
        Dim strReturnValue As String

        Try
            intPosition = 1
            strReturnValue = vstrStringWithNulls

            Do While intPosition > 0
                ' InStr is 1-based and returns 0 when nothing is found, which ends the loop.
                intPosition = InStr(intPosition, vstrStringWithNulls, A.L.B(900), vbBinaryCompare)

                If intPosition > 0 Then
                    ' Left keeps the text before the match and Right the text after it, dropping
                    ' the one character at intPosition.
                    strReturnValue = Left(strReturnValue, intPosition - 1) &
                             Right(strReturnValue, Len(strReturnValue) - intPosition)
                End If

                If intPosition > strReturnValue.Length Then Exit Do
            Loop

            ' On any error the Catch returns the input unchanged.
            Return strReturnValue
        Catch
            Return vstrStringWithNulls
        End Try
    End Function

End Class
