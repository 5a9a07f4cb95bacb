Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Configuration
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class Tickets
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private Sub SendFile(ByVal strFilename As String)
        Dim sqlCmd As SqlCommand
        Dim SQLObject As SqlDataAdapter = Nothing
        Dim DBObject As DataSet
        Dim varCmdString As String
        Dim sqlConn As SqlConnection = Nothing

        Try
            sqlCmd = New SqlCommand()
            sqlConn = New SqlConnection(ConfigurationManager.ConnectionStrings("DB").ConnectionString)
            sqlConn.Open()

            ' The update runs before the select so the grid shows the new filename.
            varCmdString = "UPDATE Request SET SupportingFilename = @Filename WHERE LaunchID = @LaunchID"
            sqlCmd = New SqlCommand(varCmdString, sqlConn)
            sqlCmd.Parameters.AddWithValue("@LaunchID", cmdRefresh.Attributes("value"))
            ' A parameter whose value is Nothing is treated as not supplied, so Nothing is written
            ' as an empty string.
            sqlCmd.Parameters.AddWithValue("@Filename", If(strFilename, ""))
            sqlCmd.ExecuteNonQuery()

            varCmdString = "SELECT * FROM Request c WHERE c.LaunchID = @LaunchID"
            SQLObject = New SqlDataAdapter(varCmdString, sqlConn)
            SQLObject.SelectCommand.Parameters.AddWithValue("@LaunchID", cmdRefresh.Attributes("value"))
            DBObject = New DataSet
            SQLObject.Fill(DBObject)

            'Find the matching records
            gridFiles.DataSource = DBObject
            gridFiles.DataBind()

            If gridFiles.RecordCount = 0 Then
                panelFiles.Visible = False
            Else
                panelFiles.Visible = True
            End If

            ' These three Session values are the handoff to downloadTicketfile.aspx. fileName
            ' holds strFilename as passed, which may be Nothing while the row stores an empty
            ' string.
            Session("fileDownload") = "Attachment"
            Session("fileName") = strFilename
            Session("requestId") = cmdRefresh.Attributes("value")
            ' The Refresh header makes the browser load downloadTicketfile.aspx three seconds
            ' after this page renders, so the Session values above must be set first.
            Response.AppendHeader("Refresh", "3; url=downloadTicketfile.aspx")

        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown; the connection is still closed in
            ' Finally.
            ShowMessage(ex.Message, "Error", True)
        Finally
            If Not sqlConn Is Nothing Then
                sqlConn.Close()
                sqlConn.Dispose()
            End If
        End Try
    End Sub

    Private Sub downloadFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendFile(DirectCast(sender, Button).Attributes("value"))
    End Sub

    Protected Sub gridFiles_ItemContentCreated(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.GridItemContentCreatedEventArgs) Handles gridFiles.ItemContentCreated
        Dim btnDownload As Button = DirectCast(e.Content.FindControl("cmdDownloadFile"), Button)
        ' The first grid column becomes the value passed to SendFile.
        btnDownload.Attributes.Add("value", CStr(e.Item(0)))
        ' Dynamic handlers do not survive between requests, so the handler is attached each time
        ' row content is created.
        AddHandler btnDownload.Click, AddressOf downloadFile_Click
        Dim scriptMgr As ScriptManager = ScriptManager.GetCurrent(Me.Page)
        ' Forces a full postback for the button so the response header and Session changes reach
        ' the browser; GetCurrent needs a ScriptManager on the page.
        scriptMgr.RegisterPostBackControl(btnDownload)
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClear.Click
        Dim ctrlIndex As Integer
        Dim ctrlText As TextBox
        Dim ctrlList As ListBox
        Dim value As String
        Dim flListItem As ListItem
        Dim ctrlDropdownlist As DropDownList
        Dim dropDownValue As String
        Dim ddlListItem As ListItem
        Dim ctrlCheckbox As CheckBox
        Dim ctrlCheckboxList As CheckBoxList
        Dim checkboxValue As String
        Dim cblListItem As ListItem
        Dim ctrlTextarea As HtmlControls.HtmlTextArea

        Try
            ' cmdSubmit's value attribute holds the number of generated controls, named
            ' ControlNumber1 to ControlNumberN. Zero clears nothing; a non-numeric value throws
            ' and the empty Catch leaves everything as it was.
            For ctrlIndex = 1 To CInt(cmdSubmit.Attributes("value"))
                If isTextbox(sender, ctrlIndex.ToString) Then
                    ' Controls are looked up in the clear button's naming container, so they must
                    ' share it with the button.
                    ctrlText = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlText Is Nothing Then
                        ctrlText.Text = ""
                    End If
                ElseIf isListbox(sender, ctrlIndex.ToString) Then
                    ctrlList = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlList Is Nothing Then
                        ctrlList.ClearSelection()
                        ' Popup lists are reset to the defaults in multipleValues rather than left
                        ' empty; entries are split on ", " and matched by exact item text.
                        If ctrlList.Attributes("popup") = "True" Then
                            For Each value In Split(ctrlList.Attributes("multipleValues"), ", ", -1, CompareMethod.Text)
                                If value <> "" Then 'Some values might be blank
                                    For Each flListItem In ctrlList.Items
                                        If flListItem.Text = value Then
                                            flListItem.Selected = True
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If

                ElseIf isDropdownlist(sender, ctrlIndex.ToString) Then
                    ctrlDropdownlist = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlDropdownlist Is Nothing Then
                        ctrlDropdownlist.ClearSelection()
                        If ctrlDropdownlist.Attributes("popup") = "True" Then
                            ctrlDropdownlist.ClearSelection()
                            For Each dropDownValue In Split(ctrlDropdownlist.Attributes("multipleValues"), ", ", -1, CompareMethod.Text)
                                If dropDownValue <> "" Then 'Some values might be blank
                                    For Each ddlListItem In ctrlDropdownlist.Items
                                        If ddlListItem.Text = dropDownValue Then
                                            ddlListItem.Selected = True
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If

                ElseIf isCheckbox(sender, ctrlIndex.ToString) Then
                    ctrlCheckbox = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlCheckbox Is Nothing Then
                        ctrlCheckbox.Checked = False
                    End If
                ElseIf isCheckboxlist(sender, ctrlIndex.ToString) Then
                    ctrlCheckboxList = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlCheckboxList Is Nothing Then
                        ctrlCheckboxList.ClearSelection()
                        If ctrlCheckboxList.Attributes("popup") = "True" Then
                            ctrlCheckboxList.ClearSelection()
                            For Each checkboxValue In Split(ctrlCheckboxList.Attributes("multipleValues"), ", ", -1, CompareMethod.Text)
                                If checkboxValue <> "" Then 'Some values might be blank
                                    For Each cblListItem In ctrlCheckboxList.Items
                                        If cblListItem.Text = checkboxValue Then
                                            cblListItem.Selected = True
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If

                ElseIf isTextarea(sender, ctrlIndex.ToString) Then
                    ctrlTextarea = sender.NamingContainer.FindControl("ControlNumber" & ctrlIndex.ToString)
                    If Not ctrlTextarea Is Nothing Then
                        ctrlTextarea.InnerText = ""
                    End If
                End If
            Next

            ' Clearing also hides the attached files and the feedback panel.
            gridFiles.DataSource = Nothing
            panelFiles.Visible = False
            panelFeedback.Visible = False

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdShowTicket_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowTicket.Click
        panelTicket.Visible = True
        cmdShowTicket.Visible = False
    End Sub

    'Routine to check the application license
    Private Function CheckDaemonLicense() As Boolean
        ' Tries the first data value, then the second; any exception yields False.
        Try
            Company = "WorkflowManager"
            LicenseHive = "daemon"
            ApplicationDATA = "YOUR_LICENSE_DATA_1"

            'This first check makes sure its not a duplicated environment. That is, its the first time the service has been installed on this computer.
            If CheckLicense() Then
                Return True
            End If

            'Else change the data based on the registryID
            ApplicationDATA = "YOUR_LICENSE_DATA_2" 'Password to be used for encrypting data
            Return CheckLicense()

        Catch ex As Exception
        End Try

        Return False
    End Function

    Friend Function CheckLicense() As Boolean
        Dim registeredTo As String
        Dim version As String
        Dim expires As String
        Dim lscpuid As String
        Dim currentUsers As String
        Dim liExpires As Long

        Try
            ' The computer name is appended to ApplicationDATA to form every key below, so the
            ' stored values decrypt only on a machine with this name; renaming the computer makes
            ' the check fail.
            lscpuid = System.Windows.Forms.SystemInformation.ComputerName

            'Changed usage of this variable to supply the ComputerName instead of the CPUID

            'get the registered to name
            Dim strToDecrypt As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\\Contoso Labs\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Key1", "")
            registeredTo = DoDecrypt(strToDecrypt, ApplicationDATA & lscpuid)

            'get the version 
            strToDecrypt = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\\Contoso Labs\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Key2", "")
            version = DoDecrypt(strToDecrypt, ApplicationDATA & lscpuid)

            'get the exires date
            strToDecrypt = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\\Contoso Labs\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Key3", "")
            expires = DoDecrypt(strToDecrypt, ApplicationDATA & lscpuid)

            'get the current users
            strToDecrypt = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\\Contoso Labs\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Key4", "")
            currentUsers = DoDecrypt(strToDecrypt, ApplicationDATA & lscpuid)

            'if any of the registry vals are empty it means the app has either been tampered with or never registered
            'deny access
            If registeredTo = "" Or version = "" Or currentUsers = "" Then
                Return False
            End If

            'Calculate the license code
            If Calculate(lscpuid & "|" & registeredTo & "|" & version & "|" & expires, currentUsers, ApplicationDATA & lscpuid) Then

                'Its a valid license. Now lets see if the license has a time limit attached
                If expires = "" Then
                    Return True 'No expiration date, so we're good
                Else 'there's an expiration date
                    'See how long its been
                    liExpires = DateDiff(DateInterval.Day, DateTime.Now, DateTime.ParseExact(expires, "MM/dd/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                    ' The license is accepted only when expiry falls between today and 65 days
                    ' ahead; past dates and dates further out are both rejected.
                    If (liExpires > 65) Or (liExpires < 0) Then 'Been over 65 days, or the date is wrong
                        Return False
                    Else 'date is ok
                        Return True
                    End If
                End If
            Else
                Return False
            End If

        Catch ex As Exception
        End Try

        Return False
    End Function

    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            ' psEncrypt returns "" on failure, and strReg is known to be non-empty here, so a
            ' failed encryption never matches.
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If
        Catch e As Exception
            Return False
        End Try
    End Function

    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim bytKey() As Byte

        Dim TripleDes As New TripleDESCryptoServiceProvider
        Dim hashMD5 As New MD5CryptoServiceProvider

        Try
            ' These are the plaintext bytes to encrypt.
            bytKey = System.Text.Encoding.ASCII.GetBytes(sInputVal)

            ' The MD5 hash gives a 16-byte key, i.e. two-key TripleDES. ASCII encoding turns
            ' non-ASCII characters into "?" in both key and data.
            TripleDes.Key = hashMD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(lscryptoKey))
            TripleDes.IV = lbtVector
            ' Any failure returns "", which Calculate treats as no match.
            sInputVal = Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(bytKey, 0, bytKey.Length))
            Return sInputVal
        Catch e As Exception
            Return ""
        Finally
            ' Clear zeroes the key material held by both providers.
            TripleDes.Clear()
            hashMD5.Clear()
            TripleDes = Nothing
            hashMD5 = Nothing
        End Try
    End Function

    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function

    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        Dim bytTemp() As Byte
        Dim bytKey() As Byte
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim lintLength As Integer
        Dim lintRemaining As Integer
        Dim lobjCryptoStream As CryptoStream
        Dim lobjMemoryStream As MemoryStream
        Dim lobjRijndaelManaged As RijndaelManaged

        ' Convert the encrypted  text string to a byte array. 
        Dim lbyteText() As Byte = Nothing

        ' Ensure that the  text array is always longer than the encrypted byte array.
        lobjRijndaelManaged = New RijndaelManaged()
        lobjMemoryStream = Nothing
        bytKey = Nothing

        Try
            bytTemp = Convert.FromBase64String(vstrStringToBeDecrypted)
            lintLength = Len(vstrDecryptionKey)
            ' The key is cut or padded with "X" to exactly 32 characters, giving a 256-bit key
            ' under a single-byte Default encoding; a 20-character key gets 12 X characters
            ' appended.
            If lintLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                lintLength = Len(vstrDecryptionKey)
                lintRemaining = 32 - lintLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(lintRemaining, "X")
            End If
            ' Default is the system ANSI code page; a code page with multibyte characters could
            ' yield a key length the decryptor rejects.
            bytKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray)
            ' The buffer is one byte longer than the ciphertext, and plaintext is never longer
            ' than its ciphertext, so unused trailing bytes stay zero; StripNullCharacters removes
            ' them from the result.
            lbyteText = New Byte(bytTemp.Length) {}
            lobjMemoryStream = New MemoryStream(bytTemp)
        Catch ex As Exception
        End Try

        ' Failures in either Try block are swallowed, so the method returns whatever bytes were
        ' decrypted before the failure.
        Try
            'User CryptoStream object.  
            lobjCryptoStream = New CryptoStream(lobjMemoryStream, lobjRijndaelManaged.CreateDecryptor(bytKey, bytIV), Security.Cryptography.CryptoStreamMode.Read)

            lobjCryptoStream.Read(lbyteText, 0, lbyteText.Length)
            lobjCryptoStream.FlushFinalBlock()
            lobjMemoryStream.Close()
            lobjCryptoStream.Close()
        Catch ex As Exception
        End Try

        Return StripNullCharacters(System.Text.Encoding.Default.GetString(lbyteText))
    End Function

    ''' <summary>
    ''' Removes every Chr(0); on any error the input is returned unchanged.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        ' get rid of null characters.
        Dim lintPosition As Integer
        Dim lstrReturnValue As String

        Try
            lintPosition = 1
            lstrReturnValue = vstrStringWithNulls
            Do While lintPosition > 0
                lintPosition = InStr(lintPosition, vstrStringWithNulls, Chr(0))
                If lintPosition > 0 Then
                    lstrReturnValue = Left(lstrReturnValue, lintPosition - 1) + Right(lstrReturnValue, Len(lstrReturnValue) - lintPosition)
                End If
                If lintPosition > lstrReturnValue.Length Then
                    Exit Do
                End If
            Loop
            Return lstrReturnValue
        Catch ex As Exception
            Return vstrStringWithNulls
        End Try
    End Function

    ''' <summary>
    ''' Output is Base64 of a 4-byte BitConverter length prefix followed by the gzip data. Empty or
    ''' Nothing input returns "".
    ''' </summary>
    Private Function Zip(ByVal text As String) As String
        Try
            If text & "" <> "" Then
                'Declare the buffer variable
                Dim zipBuffer As Byte()
                'Get the bytes contained in the text string that was sent from the Transform object
                Dim stringBuffer As Byte() = System.Text.Encoding.Default.GetBytes(text)
                'Set the new stream that will hold the compressed string
                Dim ms As New MemoryStream()
                'Compress the stream using the Compress method.
                Using archive As New GZipStream(ms, CompressionMode.Compress, True)
                    ' leaveOpen is True so ms can still be read after the archive is disposed,
                    ' which writes the gzip footer.
                    archive.Write(stringBuffer, 0, stringBuffer.Length)
                End Using
                'Set the position to the 0 so we can read all of the ms object to the end
                ms.Position = 0
                'Set the size of the buffer to the length of the ms object
                ReDim zipBuffer(ms.Length - 1)
                'Read in the ms object 
                Dim numRead As Integer = ms.Read(zipBuffer, 0, zipBuffer.Length)
                'Set the compressionBuffer size to the length of the ms object plus 4 for the length prefix
                Dim compressionBuffer(zipBuffer.Length + 3 + 1 - 1) As Byte
                'Copy the ms memory stream into the compressionBuffer
                System.Buffer.BlockCopy(zipBuffer, 0, compressionBuffer, 4, zipBuffer.Length)
                'Copy the stringBuffer.length into the compressionBuffer
                System.Buffer.BlockCopy(BitConverter.GetBytes(stringBuffer.Length), 0, compressionBuffer, 0, 4)
                'Return the compressionBuffer converted to a base64 string
                'Base64 string is used so the binary is not compromised when transmitting through html
                Return Convert.ToBase64String(compressionBuffer)
            End If
        Catch ex As Exception
        End Try

        Return ""
    End Function

    Private Function UnZip(ByVal compressedText As String) As String
        Try
            If compressedText & "" <> "" Then
                'Get the bytes from the compression text
                Dim compressionBuffer As Byte() = Convert.FromBase64String(compressedText)
                'Set the memory stream that will house the compression
                Dim ms As New MemoryStream()

                Try
                    'Read the length of the string by reading the first 4 bytes of the compressionBuffer
                    Dim size As Integer = BitConverter.ToInt32(compressionBuffer, 0)

                    'Write the compression buffer string to the ms memory stream starting at the 5th position (index 4)
                    ms.Write(compressionBuffer, 4, compressionBuffer.Length - 4)
                    'Set the buffer to the size of the uncompressed string that was derived from the compressionBuffer (first 4 bytes)
                    Dim buffer(size - 1) As Byte
                    'Set the position of the ms memory stream to the beginning
                    ms.Position = 0
                    'set the new GZipStream object ready to decompress
                    Using archive As New GZipStream(ms, CompressionMode.Decompress)
                        'read the compression into the buffer
                        Dim numRead As Integer = archive.Read(buffer, 0, buffer.Length)
                    End Using
                    'Return the buffer as a string
                    Return System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
                Finally
                    If ms IsNot Nothing Then
                        ms.Dispose()
                    End If
                End Try
            End If
        Catch ex As Exception
            ' The log path is relative, so it lands in the process working directory.
            System.IO.File.WriteAllText("FailedToValidate.log", ex.Message & vbCrLf)
        End Try

        Return ""
    End Function
End Class
