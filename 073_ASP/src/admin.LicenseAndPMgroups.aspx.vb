' Checks a machine license held in the registry and runs the admin page's ProcessMon group, server
' and profile editing against the conCOMMAND database. CheckDaemonLicense sets the shared fields
' Company, LicenseHive and ApplicationDATA, and CheckLicense then reads those fields to find and
' decrypt the registry values and verify them. Each registry value is decrypted with
' DecryptString128Bit, and the registration code is checked by re-encrypting the license text with
' psEncrypt. The group handlers edit ProcessGroupTable, and cmdPMgroupSave_Click calls
' UpdateServers, which rebuilds ProcessList from every group's pipe-delimited ServerList.
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text
Imports ComponentArt.Web.UI
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.Web.UI
Imports AjaxControlToolkit

Partial Class Admin
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "License Code"


    ''' <summary>
    ''' Leaves Company, LicenseHive and ApplicationDATA set to the last values tried, so any later
    ''' CheckLicense call reads that same registry path and key.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean

        Try
            Company = "bratador"
            LicenseHive = "sobd"
            ApplicationDATA = "AKjhsdfkjagkljagdfg"


            ' The first ApplicationDATA value is tried, and only if that license fails is the
            ' second one tried, so either registration passes.
            If CheckLicense() = True Then
                Return True
            End If

            ApplicationDATA = "Daemon"
            Return CheckLicense()


        Catch ex As Exception

        End Try
        ' Reached only when setting the fields or CheckLicense throws, because both checks already
        ' return from inside the Try.
        Return False

    End Function


    '============================================================================
    ' Encrypts using RijndaelManaged.
    '============================================================================
    Private Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, _
                               ByVal vstrEncryptionKey As String) As String

        ' Rijndael encryption with a 32-character key and a fixed IV, returned as Base64, so
        ' DecryptString128Bit can reverse it given the same key string.
        Dim bytValue() As Byte = Nothing
        Dim bytKey() As Byte = Nothing
        ' Must match the IV in DecryptString128Bit byte for byte, since the IV is not stored in
        ' the Base64 output.
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim lenK As Integer

        Dim ms As MemoryStream = New System.IO.MemoryStream()
        Dim cs As CryptoStream


        Dim rj As Security.Cryptography.RijndaelManaged = Nothing

        Dim bytevalue2(0) As Byte

        Try
            vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)
            'Convert strings into byte arrays.
            bytValue = System.Text.Encoding.Default.GetBytes(vstrTextToBeEncrypted.ToCharArray)


            ' Normalises the key to exactly 32 characters, for example "abc" becomes "abc"
            ' followed by 29 "X" characters, and a 40-character key keeps its first 32.
            lenK = Len(vstrEncryptionKey)
            'test for rightness for len
            If lenK >= 32 Then
                vstrEncryptionKey = Left$(vstrEncryptionKey, 32)
            Else
                lenK = Len(vstrEncryptionKey)
                Dim MissingChars As Integer = 32 - lenK
                vstrEncryptionKey = vstrEncryptionKey & StrDup(MissingChars, "X")

            End If

            ' Encoding.Default gives one byte per character on single-byte code pages, which
            ' yields the 32-byte (256-bit) key Rijndael accepts.
            bytKey = System.Text.Encoding.Default.GetBytes(vstrEncryptionKey.ToCharArray)

            rj = New Security.Cryptography.RijndaelManaged

        Catch ex As Exception
        End Try

        Try
            ' If the first Try failed, rj is Nothing and this throws, the Catch swallows it, and
            ' the method returns the Base64 of the initial one-byte array.
            cs = New CryptoStream(ms, rj.CreateEncryptor(bytKey, bytIV), Security.Cryptography.CryptoStreamMode.Write)

            cs.Write(bytValue, 0, bytValue.Length)
            ' Writes the padded final block, without which the last partial block of plaintext
            ' would never reach the MemoryStream.
            cs.FlushFinalBlock()
            bytevalue2 = ms.ToArray()
            ms.Close()
            cs.Close()


        Catch
        End Try
        Return Convert.ToBase64String(bytevalue2)

    End Function

    ''' <summary>
    ''' Removes NUL characters, which matters because DecryptString128Bit reads into a buffer larger
    ''' than the plaintext and the unused bytes stay zero.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        'This function strips any null characters
        '   from vstrStringWithNulls and returns it.
        Try
            Dim intPosition As Integer
            intPosition = 1

            StripNullCharacters = vstrStringWithNulls

            Do While intPosition > 0
                ' InStr searches the original argument while the splices below shrink the result
                ' copy.
                intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

                If intPosition > 0 Then

                    ' Splices out the character at intPosition, for example "ab" & NUL & "c" with
                    ' a NUL found at 3 becomes "ab" & "c".
                    StripNullCharacters = Left$(StripNullCharacters, intPosition - 1) & Right$(StripNullCharacters, Len(StripNullCharacters) - intPosition)
                End If

                If intPosition > StripNullCharacters.Length Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            Return vstrStringWithNulls
        End Try
    End Function
    ''' <summary>
    ''' Reverses EncryptString128Bit using the same key padding, the same fixed IV and a Rijndael
    ''' instance with default settings, then strips the zero bytes left in the read buffer.
    ''' </summary>
    Private Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte = Nothing
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim bytDecryptionKey() As Byte
        Dim lenK As Integer

        Dim mStream As MemoryStream
        Dim cStream As CryptoStream
        Dim strReturnString As String
        Dim rj As New Security.Cryptography.RijndaelManaged

        '" Convert base64 encoded string to Byte array."
        Try
            ' A registry value that is not valid Base64 throws here, so bytTemp stays Nothing and
            ' the GetString call below throws out of this method to its caller.
            bytDataToBeDecrypted = System.Convert.FromBase64String(vstrStringToBeDecrypted)

            lenK = Len(vstrDecryptionKey)
            'test for rightness for len
            If lenK >= 32 Then
                vstrDecryptionKey = Left$(vstrDecryptionKey, 32)
            Else
                lenK = Len(vstrDecryptionKey)

                Dim MissingChars As Integer = 32 - lenK
                vstrDecryptionKey = vstrDecryptionKey & StrDup(MissingChars, "X")
            End If

            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray)

            ' ReDim n allocates n + 1 elements, and padded ciphertext is never shorter than its
            ' plaintext, so one Read fits the whole result and leaves zero bytes after it.
            ReDim bytTemp(bytDataToBeDecrypted.Length)


            mStream = New System.IO.MemoryStream(bytDataToBeDecrypted)

        Catch e As Exception
        End Try


        ' IMPORTANT: Both the Key and the IV parameters should be exactly the same as
        '   those used for encryption, but cannot be obtained back from the Encrypted string.

        Try

            '" Define stream from which the data will be read."
            cStream = New System.Security.Cryptography.CryptoStream(mStream, rj.CreateDecryptor(bytDecryptionKey, bytIV), CryptoStreamMode.Read)

            '" Read the data out of the crypto stream."
            cStream.Read(bytTemp, 0, bytTemp.Length)

            cStream.FlushFinalBlock()
            mStream.Close()
            cStream.Close()

        Catch e As Exception
        End Try


        ' A wrong key makes the decryptor throw on padding, which the Catch swallows, leaving
        ' bytTemp as zeros that strip away to an empty string.
        strReturnString = StripNullCharacters(System.Text.Encoding.Default.GetString(bytTemp))

        Return (strReturnString)


    End Function
    ''' <summary>
    ''' TripleDES encryption of the ASCII bytes of the input, keyed by the MD5 hash of the key
    ''' string, returned as Base64, or "" on any error.
    ''' </summary>
    Private Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String

        Dim bByteKey() As Byte
        Dim bByteBuffer() As Byte
        Dim objDESProvider As TripleDESCryptoServiceProvider
        Dim objMD5Provider As MD5CryptoServiceProvider

        objDESProvider = New TripleDESCryptoServiceProvider
        objMD5Provider = New MD5CryptoServiceProvider

        Try
            ' Convert the glngulated input string to a byte() and assign it to the
            ' local byte array
            bByteBuffer = Encoding.ASCII.GetBytes(sInputVal)

            ' Set the encryption key to a byte() assigned from the encryption key
            ' string glngulated input parameter
            ' and assign the IV (initialization Vector) to the Service Provider's IV value
            bByteKey = objMD5Provider.ComputeHash(Encoding.ASCII.GetBytes(lscryptoKey))
            ' MD5 yields 16 bytes, which TripleDESCryptoServiceProvider accepts as a two-key
            ' TripleDES key.
            objDESProvider.Key = bByteKey
            ' The IV comes from the class field lbtVector, so Calculate only matches when that
            ' field holds the same bytes that were used to produce RegCode.
            objDESProvider.IV = lbtVector
            ' Change the class-level string variable (sInputVal) to the base-64 transformed
            ' string in order to return it
            sInputVal = Convert.ToBase64String(objDESProvider.CreateEncryptor().TransformFinalBlock(bByteBuffer, 0, bByteBuffer.Length))
            ' The Finally block still runs after this Return, clearing both providers.
            Return sInputVal
        Catch ex As Exception
            ' If an error occurs return an empty value.
        Finally
            ' Clear both providers of any intermediate results from memory
            objDESProvider.Clear()
            objMD5Provider.Clear()
            ' Clean up memory allocated to variables.
            objDESProvider = Nothing
            objMD5Provider = Nothing
        End Try

        Return ""

    End Function
    ''' <summary>
    ''' Reads RegStr, fullname, ExpireStr and RegCode from
    ''' HKLM\Software\Company\LicenseHive\ApplicationID, decrypting each with ApplicationDATA plus
    ''' the upper-cased computer name, so the license is bound to this machine.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Dim RegStr As String
        Dim fullname As String
        Dim ExpireStr As String
        Dim RegCode As String


        Try
            Dim ComputerName As String
            ' Upper-cased so the decryption key and the signed text do not depend on how the
            ' machine name is cased.
            ComputerName = System.Windows.Forms.SystemInformation.ComputerName.ToUpper
            ' GetValue returns the "" default when the value is absent, so a missing value
            ' decrypts to an empty string.
            RegStr = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "RegStr", ""), ApplicationDATA & ComputerName)
            fullname = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "fullname", ""), ApplicationDATA & ComputerName)
            ExpireStr = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ExpireStr", ""), ApplicationDATA & ComputerName)
            RegCode = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "RegCode", ""), ApplicationDATA & ComputerName)

            ' ExpireStr may be empty and then means no expiry, but the other three values are
            ' required, and the 0 returned here converts to False.
            If RegStr = "" Or fullname = "" Or RegCode = "" Then
                Return 0
            End If

            ' The signed text is the computer name, RegStr, fullname and ExpireStr joined with
            ' dots, for example "HOST.R1.NAME.", which psEncrypt must turn into exactly RegCode.
            If Calculate(ComputerName & "." & RegStr & "." & fullname & "." & ExpireStr, RegCode, ApplicationDATA & ComputerName) = True Then
                If ExpireStr = "" Then
                    Return True
                Else

                    Dim DaysBeforeExp As Long
                    ' ExpireStr must be in MM.dd.yyyy form, or ParseExact throws and the Catch
                    ' returns False, and DateDiff counts whole days from now to the expiry date.
                    DaysBeforeExp = DateDiff(DateInterval.Day, DateTime.Now, Date.ParseExact(ExpireStr, "MM.dd.yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))

                    ' Accepts only expiry dates 0 to 65 days ahead, so an expiry 30 days away
                    ' passes while one 70 days away or already past fails.
                    If DaysBeforeExp > 65 Or DaysBeforeExp < 0 Then
                        Return False
                    End If

                    Return True

                End If
            Else
                Return False
            End If

        Catch ex As Exception
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Verifies the registration code by encrypting strData with psEncrypt under strKey and
    ''' comparing the result to strReg as an exact, case-sensitive string.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean

        Try

            If (psEncrypt(strData, strKey) = strReg) Then
                Return True
            Else
                Return False
            End If

        Catch e As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Wraps DecryptString128Bit, and the ByRef parameter is only read, never assigned.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Dim strDecrData As String

        strDecrData = DecryptString128Bit(Data, strKey)
        Return (strDecrData)

    End Function
#End Region

    ''' <summary>
    ''' Clears ProcessList and refills it with one row per non-empty server name found in every
    ''' group's ServerList, each with status '4001'.
    ''' </summary>
    Private Sub UpdateServers()

        Dim cmd As New SqlClient.SqlCommand

        Dim con As SqlConnection = Nothing
        Dim OSConnection As SqlConnection = Nothing
        Dim readerUpdate As SqlDataReader = Nothing
        Dim Servername As String


        Try

            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()
            ' A second connection is needed because con holds an open data reader while the
            ' inserts run, and a connection without multiple active result sets cannot run another
            ' command until that reader closes.
            OSConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            OSConnection.Open()


            ' The table is emptied before the refill with no transaction, so a failure partway
            ' leaves only the rows inserted so far.
            cmd = New SqlCommand("Truncate Table ProcessList", con)
            Dim myCountint As Integer = cmd.ExecuteNonQuery

            cmd = New SqlCommand("Select counter, ConfigGroup, ServerList from ProcessGroupTable", con)
            readerUpdate = cmd.ExecuteReader

            Do While readerUpdate.Read()
                If (readerUpdate("ServerList") & "") <> "" Then

                    Dim strArray As String = (readerUpdate("ServerList") & "").ToString

                    Dim cArray() As Char = {"|"c}

                    Dim strA As String
                    ' For example "SRV1|SRV2|" splits into "SRV1", "SRV2" and a trailing empty
                    ' entry, which the check below skips.
                    For Each strA In strArray.Split(cArray)
                        If strA <> "" Then
                            Servername = strA

                            ' No de-duplication, so a server listed in two groups is inserted
                            ' twice.
                            cmd = New SqlCommand("Insert into ProcessList (Servername, status) values(@Servername, '4001')", OSConnection)
                            cmd.Parameters.AddWithValue("@Servername", Servername)
                            Dim myOSSessioncount As Integer = cmd.ExecuteNonQuery
                        End If
                    Next
                End If
            Loop


        Catch ex As Exception
            ' Errors are reported here and not rethrown, so callers carry on as if the rebuild
            ' succeeded.
            ShowMessage(ex.Message, "Load ProcesMonitor Report", True)
        Finally
            If readerUpdate IsNot Nothing Then
                readerUpdate.Close()
            End If

            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
            If OSConnection IsNot Nothing Then
                OSConnection.Close()
                OSConnection.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected group into the group dialog for editing, locking the name box and tagging
    ''' it so cmdPMgroupNewOK_Click updates the row instead of inserting one.
    ''' </summary>
    Protected Sub cmdPMgroupEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMgroupEdit.Click
        Dim con As SqlConnection = Nothing
        Dim reader As SqlDataReader = Nothing
        Try
            Dim cmd As New SqlCommand
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            cmd = New SqlCommand("Select * from ProcessGroupTable where ConfigGroup = @ConfigGroup;", con)
            ' With no group selected, SelectedItem is Nothing, and the resulting exception is
            ' shown through ShowMessage.
            cmd.Parameters.AddWithValue("@ConfigGroup", listPMgroups.SelectedItem.Text)
            reader = cmd.ExecuteReader

            If reader.Read Then
                txtPMgroupName.Text = listPMgroups.SelectedItem.Text
                txtPMgroupName.Enabled = False
                txtPMgroupDescription.Text = reader("GroupDescription") & ""
                cmbPMgroupCategory.Text = reader("GroupCategory") & ""
                ' This attribute is the flag cmdPMgroupNewOK_Click reads to choose between update
                ' and insert.
                txtPMgroupName.Attributes("edit") = "server group"
                ' The preview image path is built from the category name, so each category needs a
                ' matching .gif file in that folder.
                imgGroup.ImageUrl = "images/menuimages/groupcategory/" & reader("GroupCategory") & ".gif"

                ModalPopupAddProcesMonitorGroup.Show()
            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "ProcessMon Group Update", True)
        Finally
            If reader IsNot Nothing Then reader.Close()
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Renames the selected server in ProcessList after rejecting any name already present in the
    ''' server list.
    ''' </summary>
    Protected Sub cmdPMserverRenameOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMserverRenameOK.Click
        ' need to ensure that server name is not already in use

        Dim con As SqlConnection = Nothing


        Try
            Dim cmd As New SqlCommand

            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            ' The comparison ignores case and includes the selected server itself, so changing
            ' only the case of its name is rejected too.
            For Each thisItem As ListItem In listPMservers.Items
                If txtPMserverNameRename.Text.ToUpper = thisItem.Text.ToUpper Then
                    ShowMessage("Server Name Already Exists", "ProcessMon Server Name", True)
                    ' Exit Sub inside Try still runs the Finally block, so the connection closes
                    ' and the rename box is cleared.
                    Exit Sub
                End If
            Next

            ' Only ProcessList is changed, so group ServerList strings keep the old name.
            cmd = New SqlCommand("Update ProcessList set Servername = @NewServername where Servername = @Servername;", con)
            cmd.Parameters.AddWithValue("@NewServername", txtPMserverNameRename.Text)
            cmd.Parameters.AddWithValue("@Servername", listPMservers.SelectedItem.Text)

            Dim myint As Integer = cmd.ExecuteNonQuery
            LoadProcesMonitorServers()
            ShowMessage("Rename Server Successful", "Server Rename", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Server Rename", True)
        Finally
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If

            txtPMserverNameRename.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the stored ProcessMon profile with a single row built from the form.
    ''' </summary>
    Protected Sub cmdPMconfigSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMconfigSave.Click
        Dim con As SqlConnection = Nothing

        Try
            Dim cmd As New SqlCommand

            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            ' Truncating first keeps UserPMconfig at one row, but if the insert then fails the
            ' table is left empty.
            cmd = New SqlCommand("Truncate Table UserPMconfig ", con)
            Dim myint As Integer = cmd.ExecuteNonQuery

            Dim numTop As String
            numTop = "0"
            ' The group checkbox is stored in ConfigOwner as "1" when checked and "0" otherwise.
            If chkPMconfigGroup.Checked = True Then
                numTop = "1"
            End If

            cmd = New SqlCommand("Insert into UserPMconfig (IconSize, NumIconsperGroup, ConfigOwner, ConfigTimeout) " &
                "values(@IconSize, @NumIconsperGroup, @ConfigOwner, @ConfigTimeout)", con)
            cmd.Parameters.AddWithValue("@IconSize", cmbPMconfigIconSize.Text)
            cmd.Parameters.AddWithValue("@NumIconsperGroup", txtPMconfigNumIcons.Text)
            cmd.Parameters.AddWithValue("@ConfigOwner", numTop)
            cmd.Parameters.AddWithValue("@ConfigTimeout", txtPMupdateTimeout.Text)
            Dim myintUSER As Integer = cmd.ExecuteNonQuery

            ShowMessage("Profile Saved", "Profile Configuration", False)


        Catch ex As Exception
            ShowMessage(ex.Message, "Save Profile Error", True)
        Finally
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub

    Protected Sub chkUserUseGlobalLayout_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUserUseGlobalLayout.CheckedChanged
        ' The per-user layout panel is editable only while the global layout is not in use.
        panelLayout.Enabled = Not chkUserUseGlobalLayout.Checked
    End Sub

    ''' <summary>
    ''' Inserts a new group or, when cmdPMgroupEdit_Click set the edit attribute, updates the
    ''' description and category of the existing group.
    ''' </summary>
    Protected Sub cmdPMgroupNewOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMgroupNewOK.Click
        Dim con As SqlConnection = Nothing
        Dim rdr As SqlDataReader = Nothing
        Try
            Dim cmd As New SqlCommand
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            ' Any value other than "server group", including a missing attribute, takes the insert
            ' path.
            If txtPMgroupName.Attributes("edit") <> "server group" Then
                cmd = New SqlCommand("Select * from ProcessGroupTable where ConfigGroup = @ConfigGroup;", con)
                cmd.Parameters.AddWithValue("@ConfigGroup", txtPMgroupName.Text)
                rdr = cmd.ExecuteReader

                ' An existing row with this name blocks the insert.
                If rdr.HasRows Then

                    ShowMessage("Group Name Already Exists", "ProcessMon Group Name", True)
                Else
                    ' The reader must be closed before the insert runs on the same connection, or
                    ' ExecuteNonQuery throws.
                    rdr.Close()

                    cmd = New SqlCommand("Insert into ProcessGroupTable (ConfigGroup, GroupDescription, GroupCategory, DateModified) " &
                        "values(@ConfigGroup, @GroupDescription, @GroupCategory, @DateModified)", con)
                    cmd.Parameters.AddWithValue("@ConfigGroup", txtPMgroupName.Text)
                    cmd.Parameters.AddWithValue("@GroupDescription", txtPMgroupDescription.Text)
                    cmd.Parameters.AddWithValue("@GroupCategory", cmbPMgroupCategory.Text)
                    ' Stored as a sortable text stamp, so a time of 14:05:09 ends the string with
                    ' "140509".
                    cmd.Parameters.AddWithValue("@DateModified", Format(DateTime.Now, "yyyyMMddHHmmss"))
                    Dim myint As Integer = cmd.ExecuteNonQuery
                    LoadProcesMonitorServers()
                    LoadPMgroupData(txtPMgroupName.Text)
                    listPMgroups.Text = txtPMgroupName.Text

                    txtPMgroupName.Text = ""
                    txtPMgroupDescription.Text = ""
                    cmbPMgroupCategory.Text = "Default"
                    ShowMessage("New Server Group Added", "ProcessMon Group Creation", False)

                End If
            Else
                cmd = New SqlCommand("Update ProcessGroupTable  set GroupDescription = @GroupDescription, GroupCategory = @GroupCategory where ConfigGroup = @ConfigGroup;", con)
                cmd.Parameters.AddWithValue("@GroupDescription", txtPMgroupDescription.Text)
                cmd.Parameters.AddWithValue("@GroupCategory", cmbPMgroupCategory.Text)
                cmd.Parameters.AddWithValue("@ConfigGroup", txtPMgroupName.Text)
                Dim myint As Integer = cmd.ExecuteNonQuery
                txtPMgroupName.Text = ""
                txtPMgroupDescription.Text = ""
                cmbPMgroupCategory.Text = "Default"
                ShowMessage("Server Group Updated", "ProcessMon Group Update", False)

            End If

        Catch ex As Exception
            ShowMessage(ex.Message, "ProcessMon Group", True)
        Finally
            If rdr IsNot Nothing Then
                rdr.Close()
            End If
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If

            ' Always reset after either path or an error, so the next OK click inserts unless Edit
            ' is pressed again.
            txtPMgroupName.Attributes("edit") = "None"

        End Try
    End Sub

    Protected Sub listPMgroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listPMgroups.SelectedIndexChanged
        ' Refreshes the group detail panel for the newly selected group.
        LoadPMgroupData(listPMgroups.SelectedItem.Text)
    End Sub

    ''' <summary>
    ''' Saves the servers ticked for the selected group as its ServerList, then rebuilds ProcessList
    ''' from all groups.
    ''' </summary>
    Protected Sub cmdPMgroupSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMgroupSave.Click
        Dim con As SqlConnection = Nothing

        Try
            Dim cmd As New SqlCommand
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            Dim strConcatReqstr As String
            strConcatReqstr = ""

            For Each thisItem As ListItem In listPMgroupsServers.Items
                If thisItem.Selected() Then
                    ' Each name gets a trailing pipe, so ticking SRV1 and SRV3 stores
                    ' "SRV1|SRV3|", and ticking none stores "", which UpdateServers skips.
                    strConcatReqstr = strConcatReqstr & thisItem.Text & "|"
                End If
            Next

            cmd = New SqlCommand("Update ProcessGroupTable set ServerList = @ServerList where ConfigGroup = @ConfigGroup;", con)
            cmd.Parameters.AddWithValue("@ServerList", strConcatReqstr)
            cmd.Parameters.AddWithValue("@ConfigGroup", listPMgroups.SelectedItem.Text)
            cmd.ExecuteNonQuery()
            ' Must run after the update above so the rebuild reads the new ServerList, and because
            ' it reports its own errors, the success message below still appears when it fails.
            UpdateServers()
            ShowMessage("Server Group Updated", "ProcessMon Group Update", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Update ProcessMon Group Error", True)
        Finally
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected group row and reloads the server display.
    ''' </summary>
    Protected Sub cmdPMgroupRemoveOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMgroupRemoveOK.Click
        Dim con As SqlConnection = Nothing
        Try
            Dim cmd As New SqlCommand
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            ' ProcessList is not rebuilt here, so rows for this group's servers remain until
            ' UpdateServers next runs.
            cmd = New SqlCommand("Delete from ProcessGroupTable where ConfigGroup = @ConfigGroup;", con)
            cmd.Parameters.AddWithValue("@ConfigGroup", listPMgroups.SelectedItem.Text)
            Dim myint As Integer = cmd.ExecuteNonQuery

            LoadProcesMonitorServers()

            ShowMessage("Group Removed", "Remove Group", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Remove Group", True)
        Finally
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected group after checking the new name against every group in the list.
    ''' </summary>
    Protected Sub cmdPMgroupRenameOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPMgroupRenameOK.Click
        ' need to ensure that group name is not already in used

        Dim con As SqlConnection = Nothing

        Try
            Dim cmd As New SqlCommand
            con = New SqlConnection(ConfigurationManager.ConnectionStrings("conCOMMAND").ConnectionString)
            con.Open()

            ' Case-insensitive, and it includes the selected group itself, so changing only the
            ' case of the name is refused.
            For Each thisItem As ListItem In listPMgroups.Items
                If txtPMgroupRenameName.Text.ToUpper = thisItem.Text.ToUpper Then
                    ShowMessage("Group Name Already Exists", "ProcessMon Group Name", True)
                    Exit Sub
                End If
            Next

            ' Only the ConfigGroup key changes, and the group's ServerList and other columns carry
            ' over under the new name.
            cmd = New SqlCommand("Update ProcessGroupTable set ConfigGroup = @NewConfigGroup where ConfigGroup = @ConfigGroup;", con)
            cmd.Parameters.AddWithValue("@NewConfigGroup", txtPMgroupRenameName.Text)
            cmd.Parameters.AddWithValue("@ConfigGroup", listPMgroups.SelectedItem.Text)

            cmd.ExecuteNonQuery()
            LoadProcesMonitorServers()
            ShowMessage("Rename Group Successful", "Group Rename", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "Group Rename", True)
        Finally
            If con IsNot Nothing Then
                con.Close()
                con.Dispose()
            End If

            txtPMgroupRenameName.Text = ""
        End Try
    End Sub

End Class
