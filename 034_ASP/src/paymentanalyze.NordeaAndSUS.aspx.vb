' Shows archived payment-analysis reports on the page: when a file is chosen in the Nordea or SUS
' drop-down, the matching load routine reads the archived row for that reference, unpacks its
' Base64 gzip payload with UnZip and places the HTML in a placeholder, then fills a quick-select
' list from the payer names recorded for the same reference. The active payer type held in Session
' decides which archive and upload tables are queried and which controls are shown. Zip and UnZip
' share one format: a four-byte original length followed by gzip data, all Base64 encoded. The
' licence helpers decrypt stored values and compare them with the machine name or a recomputed
' TripleDES value, and any exception counts as a failed check. Errors in the page routines are
' reported through ShowMessage's modal popup.
Imports System.Drawing.Color
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports System.Globalization
Imports ComponentArt.Web.UI
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System
Imports System.Web.UI.Page
Imports System.Net.Mail
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Collections.Generic
Imports System.Linq
Imports System.Configuration
Imports System.Text
Imports System.IO.Compression
Imports System.Web.UI.HtmlControls
Imports System.Security.Cryptography
Imports System.Windows.Forms

Partial Class PaymentAnalyze
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Loads the archived report for one payment-file reference into the Nordea panel and rebuilds
    ''' the Nordea quick-select list, using a single connection for both queries. The connection and
    ''' any open reader are released in Finally whatever the outcome, and every exception is turned
    ''' into a popup message.
    ''' </summary>
    Private Sub NORDEA_LoadHTMLreport(ByVal strReference As String)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim cmd As New SqlClient.SqlCommand
        Try

            conn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings(jalvatraVBNet.namePaymentAnalyzeConnectionStringAP).ConnectionString)
            conn.Open()

            ' Earlier view state is cleared before anything new is loaded, so a failed lookup
            ' cannot leave a previous report's data behind.
            Call ClearViewstates()

            'Type
            Select Case Session(jalvatraVBNet.ActivePayerType)
                Case jalvatraVBNet.ActivePayerNordea

                    cmd = New SqlClient.SqlCommand("SELECT Reference, Report, ReportRef FROM ReportArchiveNOR WHERE Reference = @Reference", conn)
                Case jalvatraVBNet.ActivePayerSUS

                    cmd = New SqlClient.SqlCommand("SELECT Reference, Report, ReportRef FROM ReportArchiveIN WHERE Reference = @Reference", conn)

            End Select
            cmd.Parameters.AddWithValue("@Reference", strReference)

            reader = cmd.ExecuteReader()

            Dim ReportHtml As String
            ' Only the first matching row is used; if nothing matches, the panel and download
            ' button are left as they were.
            If reader.Read Then

                ' Appending "" turns a DBNull column into an empty string, so a null or empty
                ' report skips display without throwing.
                If reader("Report") & "" <> "" Then

                    Select Case Session(jalvatraVBNet.ActivePayerType)
                        Case jalvatraVBNet.ActivePayerNordea

                            lblReportHeaderNordea.Text = "- Levnadsbrevet för betalningsfil " & reader("Reference") & " -"

                        Case jalvatraVBNet.ActivePayerSUS

                            lblReportHeaderNordea.Text = "- Data databasen -"

                    End Select

                    Dim Literal As New Literal

                    ' The column holds the Zip format (length prefix plus gzip, Base64). UnZip
                    ' returns "" on failure, so a damaged payload gives an empty literal plus an
                    ' error popup.
                    ReportHtml = UnZip(reader("Report") & "")
                    Literal.Text = ReportHtml
                    phReportNordea.Controls.Clear()
                    phReportNordea.Controls.Add(Literal)

                    panelViewReportNordea.Visible = True
                    ' The compressed form, not the HTML, is kept in view state, which keeps the
                    ' page's round-trip payload small.
                    ViewState(jalvatraVBNet.vStateReportView) = reader("Report") & ""

                    ' The download button is enabled only when the stored ReportRef path exists on
                    ' the server's file system, and the path is shown as its tooltip.
                    If File.Exists((reader("ReportRef") & "")) Then
                        Me.cmdDownloadReportNordea.Enabled = True
                        Me.cmdDownloadReportNordea.Attributes.Add("title", reader("ReportRef") & "")
                    Else
                        Me.cmdDownloadReportNordea.Enabled = False
                    End If

                End If
            End If
            ' The reader must be closed before the next command runs on the same connection.
            reader.Close()


            Dim myList As New List(Of String)


            'Quick select
            cmbQuickSelectNORDEA.Items.Clear()
            ' "Alla" is added before the sorted names, so it always stays the first entry.
            cmbQuickSelectNORDEA.Items.Add("Alla")

            Select Case Session(jalvatraVBNet.ActivePayerType)
                Case jalvatraVBNet.ActivePayerNordea

                    ' The columns other than PayerName are constants; only Reference is read
                    ' below.
                    cmd = New SqlClient.SqlCommand("select distinct PayerName as Reference, 'NORDEA' as ReportType, '' as BGC, '' as PG, '' as Name from ContractUploadNOR where Reference = @Reference", conn)

                Case jalvatraVBNet.ActivePayerSUS

                    cmd = New SqlClient.SqlCommand("select distinct PayerName as Reference, 'AP_IN' as ReportType, '' as BGC, '' as PG, '' as Name from contractupload where Reference = @Reference", conn)

            End Select
            cmd.Parameters.AddWithValue("@Reference", strReference)

            reader = cmd.ExecuteReader()


            If reader.Read Then

                ' PayerName holds names joined by "; ". Only the first returned row is split. For
                ' example "Beta; Alfa; Beta" gives Beta and Alfa; the repeated Beta is dropped by
                ' the Contains check, and the empty parts that a trailing separator produces are
                ' skipped.
                For Each strFND In Split((reader("Reference") & "").ToString, "; ", -1, CompareMethod.Text)

                    If strFND <> "" Then

                        If myList.Contains(strFND) = False Then

                            myList.Add(strFND)

                        End If

                    End If

                Next

            End If
            reader.Close()


            'add items in the List to the dropdown
            myList.Sort()
            ' After sorting, the example above is listed as Alfa, Beta, following "Alla".
            For Each value In myList

                cmbQuickSelectNORDEA.Items.Add(value)

            Next

            ' With no names the list still holds "Alla", but the label and list are hidden,
            ' because choosing "Alla" alone would select nothing new.
            If myList.Count = 0 Then
                lblQuickSelectNordea.Visible = False
                cmbQuickSelectNORDEA.Visible = False
            Else
                lblQuickSelectNordea.Visible = True
                cmbQuickSelectNORDEA.Visible = True
            End If


        Catch ex As Exception

            ShowMessage(ex.Message, "Visa rapport från databasen", True)

        Finally
            If Not reader Is Nothing Then reader.Close()
            If Not conn Is Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Nordea loader, but it writes to the SUS panel, header, download button and
    ''' quick-select list. Here the table choice is driven by Session(ActivePID) compared against
    ''' the payer constants.
    ''' </summary>
    Private Sub SUS_LoadHTMLreport(ByVal strReference As String)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim cmd As New SqlClient.SqlCommand
        Try

            conn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings(jalvatraVBNet.namePaymentAnalyzeConnectionStringAP).ConnectionString)
            conn.Open()

            Call ClearViewstates()

            'Type
            Select Case Session(jalvatraVBNet.ActivePID)
                Case jalvatraVBNet.ActivePayerNordea

                    cmd = New SqlClient.SqlCommand("SELECT Reference, Report, ReportRef FROM ReportArchiveNOR WHERE Reference = @Reference", conn)

                Case jalvatraVBNet.ActivePayerSUS

                    cmd = New SqlClient.SqlCommand("SELECT Reference, Report, ReportRef FROM ReportArchiveIN WHERE Reference = @Reference", conn)

            End Select
            cmd.Parameters.AddWithValue("@Reference", strReference)

            reader = cmd.ExecuteReader()
            If reader.Read Then

                If reader("Report") & "" <> "" Then

                    ' The header uses the text selected in cmbType, so that list must have a
                    ' selected item or the Catch shows the resulting error.
                    lblReportHeaderSUS.Text = "- Data databasen för " & cmbType.SelectedItem.Text & " -"

                    Dim Literal As New Literal

                    Literal.Text = UnZip(reader("Report") & "")
                    phReportSUS.Controls.Clear()
                    phReportSUS.Controls.Add(Literal)

                    panelViewReportSUS.Visible = True
                    ' The compressed report is stored under a different view-state key from the
                    ' Nordea loader, so the two panels keep separate copies.
                    ViewState(jalvatraVBNet.vCookieHTML) = reader("Report") & ""

                    If File.Exists((reader("ReportRef") & "")) Then
                        Me.cmdDownloadReportSUS.Enabled = True
                        Me.cmdDownloadReportSUS.Attributes.Add("title", reader("ReportRef") & "")
                    Else
                        Me.cmdDownloadReportSUS.Enabled = False
                    End If

                End If
            End If
            reader.Close()


            ' The quick-select logic below repeats the Nordea version: it splits the first row on
            ' "; ", drops duplicates and empty parts, sorts, and hides the list when nothing was
            ' found.
            Dim myList As New List(Of String)
            cmbQuickSelectSUS.Items.Clear()
            cmbQuickSelectSUS.Items.Add("Alla")

            Select Case Session(jalvatraVBNet.ActivePID)
                Case jalvatraVBNet.ActivePayerNordea

                    cmd = New SqlClient.SqlCommand("select distinct PayerName as Reference, 'NORDEA' as ReportType, '' as BGC, '' as PG, '' as Name from ContractUploadNOR where Reference = @Reference", conn)

                Case jalvatraVBNet.ActivePayerSUS

                    cmd = New SqlClient.SqlCommand("select distinct PayerName as Reference, 'AP_IN' as ReportType, '' as BGC, '' as PG, '' as Name from contractupload where Reference = @Reference", conn)

            End Select
            cmd.Parameters.AddWithValue("@Reference", strReference)

            reader = cmd.ExecuteReader()

            If reader.Read Then

                For Each strFND In Split((reader("Reference") & "").ToString, "; ", -1, CompareMethod.Text)

                    If strFND <> "" Then

                        If myList.Contains(strFND) = False Then

                            myList.Add(strFND)

                        End If

                    End If

                Next

            End If
            reader.Close()


            'add items in the List to the dropdown
            myList.Sort()
            For Each value In myList

                cmbQuickSelectSUS.Items.Add(value)

            Next

            If myList.Count = 0 Then
                cmbQuickSelectSUS.Visible = False
                lblQuickSelectSUS.Visible = False
            Else
                cmbQuickSelectSUS.Visible = True
                lblQuickSelectSUS.Visible = True
            End If


        Catch ex As Exception

            ShowMessage(ex.Message, "Visa rapport från databasen", True)

        Finally
            If Not reader Is Nothing Then reader.Close()
            If Not conn Is Nothing Then
                conn.Close()
                conn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Packs text into the format UnZip reads. The text's bytes under Encoding.Default are
    ''' gzip-compressed, the original byte count is put in front as a four-byte BitConverter
    ''' integer, and the result is Base64 encoded. Empty or null input, or any exception, returns
    ''' "".
    ''' </summary>
    Private Function Zip(ByVal [text] As String) As String
        Try

            If [text] & "" <> "" Then

                Dim buffer As Byte() = System.Text.Encoding.Default.GetBytes([text])
                Dim ms As New MemoryStream()
                ' leaveOpen is True, so disposing the gzip stream flushes the compressed data
                ' without closing ms, which is still read afterwards.
                Using compressionStream As New GZipStream(ms, CompressionMode.Compress, True)

                    compressionStream.Write(buffer, 0, buffer.Length)

                End Using
                ms.Position = 0
                ' The array is sized to the whole stream, so after rewinding, one Read copies all
                ' the compressed bytes.
                Dim compressed As Byte() = New Byte(CInt(ms.Length - 1)) {}
                Dim rb As Integer = ms.Read(compressed, 0, compressed.Length)

                Dim gzBuffer As Byte() = New Byte(compressed.Length + 3) {}
                System.Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
                ' Example: 1000 input bytes give a prefix that decodes to 1000, and UnZip
                ' allocates exactly that many bytes for the output.
                System.Buffer.BlockCopy(BitConverter.GetBytes(buffer.Length), 0, gzBuffer, 0, 4)
                Return Convert.ToBase64String(gzBuffer)

            End If
        Catch ex As Exception

        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Reverses Zip: it decodes the Base64, reads the four-byte length, decompresses the rest into
    ''' a buffer of that size and decodes it with Encoding.Default, the same encoding Zip used.
    ''' Errors are shown in the popup and give "".
    ''' </summary>
    Private Function UnZip(ByVal compressedText As String) As String
        Try

            If compressedText & "" <> "" Then

                Dim gzBuffer As Byte() = Convert.FromBase64String(compressedText)
                Using ms = New MemoryStream()
                    Dim msgLength As Integer = BitConverter.ToInt32(gzBuffer, 0)
                    ' The length prefix is skipped so that only the gzip bytes reach the
                    ' decompressor.
                    ms.Write(gzBuffer, 4, gzBuffer.Length - 4)

                    Dim buffer = New Byte(msgLength - 1) {}

                    ms.Position = 0
                    Using compressionStream = New GZipStream(ms, CompressionMode.Decompress)
                        Dim rb As Integer = compressionStream.Read(buffer, 0, buffer.Length)
                    End Using

                    Return System.Text.Encoding.Default.GetString(buffer, 0, buffer.Length)
                End Using

            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Visa rapport från databasen", True)
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Passes only when the PaymentAnalyze app setting decrypts, with a fixed key, to this
    ''' machine's name in upper case. Any exception counts as failure.
    ''' </summary>
    Private Function CheckPaymentAnalyzeLicense() As Boolean
        Try

            If DecryptString128Bit(ConfigurationManager.AppSettings("PaymentAnalyze"), "Decrypt comp name") = My.Computer.Name.ToUpper Then
                Return True
            End If

        Catch ex As Exception
        End Try

        Return False
    End Function


    ''' <summary>
    ''' bError picks the error or the information icon. The popup is shown through the modal
    ''' extender, and failures inside are swallowed so that reporting an error never throws again.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)

        Try
            If bError = True Then

                Me.imgMessage.ImageUrl = "images/13-10.gif"

            Else

                Me.imgMessage.ImageUrl = "images/information.gif"

            End If

            Me.lblMessageCaption.Text = strCaption
            Me.lblMessageMessage.Text = strMessage

            Me.ButtonMessage_ModalPopupExtender.Show()

        Catch ex As Exception
        End Try

    End Sub

    Protected Sub cmbCompanyNordea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompanyNordea.SelectedIndexChanged

        Call Me.CompanyNordea_SelectedIndexChanged()

    End Sub

    ''' <summary>
    ''' Resets the grid and remove button, then reconfigures the Nordea panel by payer type. Nordea
    ''' and SUS both reload the file list, and SUS also shows the selectors. For BGC the file
    ''' selectors are hidden and the download button disabled, and the grid is loaded instead. Any
    ''' other type only leaves the reset.
    ''' </summary>
    Private Sub CompanyNordea_SelectedIndexChanged()
        Me.gridFNSnordea.Visible = False
        Me.cmdRemoveNORDEA.Visible = False

        Select Case Session(jalvatraVBNet.ActivePayerType)
            Case jalvatraVBNet.ActivePayerNordea


                Call Me.NORDEA_LoadFiles()


            Case jalvatraVBNet.ActivePayerSUS

                Me.lblQuickSelectNordea.Visible = True
                Me.cmbQuickSelectNORDEA.Visible = True

                Me.lblFileNordea.Visible = True
                Me.cmbFilesNordea.Visible = True

                Call Me.NORDEA_LoadFiles()

            Case jalvatraVBNet.ActivePayerBGC

                Me.cmdDownloadReportNordea.Enabled = False

                Me.lblQuickSelectNordea.Visible = False
                Me.cmbQuickSelectNORDEA.Visible = False

                Me.lblFileNordea.Visible = False
                Me.cmbFilesNordea.Visible = False

                Call Me.LoadFNSnordea()

        End Select

    End Sub

    ''' <summary>
    ''' CheckLicense reads the class-level Company, LicenseHive and ApplicationDATA, so these must
    ''' be set first. ApplicationDATA plus the computer name forms the decryption key. If the first
    ''' value fails, a second ApplicationDATA value is tried and its result decides.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean
        Try

            Company = "jalvatra;enable"
            LicenseHive = "eNableServices"
            ApplicationDATA = "\PELBELIX Universal Info"

            If CheckLicense() = True Then
                Return True
            Else
                ApplicationDATA = "\jalvatra;enable"
                Return CheckLicense()
            End If

        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Reads four encrypted registry values under Software\Company\LicenseHive\ApplicationID and
    ''' decrypts each with ApplicationDATA plus the computer name. The licence key must equal the
    ''' encryption of "name; users; activation; expiry". If any of users, activation or licence key
    ''' is empty, or any step throws, the check fails.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Try
            Dim CompName As String = SystemInformation.ComputerName
            Dim lstrNumberOfUsers As String = DoDecrypt(My.Computer.Registry.GetValue("Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "NumberOfUsers", ""), ApplicationDATA & CompName)
            Dim strActivationKey As String = DoDecrypt(My.Computer.Registry.GetValue("Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ActivationKey", ""), ApplicationDATA & CompName)
            Dim strExpireDate As String = DoDecrypt(My.Computer.Registry.GetValue("Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "ExpirationDate", ""), ApplicationDATA & CompName)
            Dim strLicenseKey As String = DoDecrypt(My.Computer.Registry.GetValue("Software\" & Company & "\" & LicenseHive & "\" & ApplicationID, "LicenseKey", ""), ApplicationDATA & CompName)

            If lstrNumberOfUsers = "" Or strActivationKey = "" Or strLicenseKey = "" Then
                Return False
            End If


            ' Example data: a machine named PC1 with 5 users gives "PC1; 5; <activation>;
            ' <expiry>". Because the licence key was checked as non-empty above, a psEncrypt
            ' failure, which returns "", can never match.
            If Calculate(CompName & "; " & lstrNumberOfUsers & "; " & strActivationKey & "; " & strExpireDate, strLicenseKey, ApplicationDATA & CompName) = True Then


                ' An empty expiry date means the licence does not expire.
                If strExpireDate = "" Then
                    Return True
                Else

                    ' Create date object
                    Dim myDate As Date = Date.ParseExact(strExpireDate, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    ' The value is the whole days from now to the expiry date. Example: an expiry
                    ' 30 days ahead gives 30 and passes; 70 days ahead, or any past date
                    ' (negative), fails.
                    Dim timeDiff As Long = DateDiff(DateInterval.Day, Date.Now, myDate)

                    'Inte över 65 dagar
                    If timeDiff > 65 Or timeDiff < 0 Then
                        Return False
                    Else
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

    ''' <summary>
    ''' True only when encrypting strData with strKey reproduces strReg exactly. Exceptions give
    ''' False.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean

        Try

            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False

            End If

        Catch ex As Exception
            Calculate = False

        End Try
    End Function

    ''' <summary>
    ''' TripleDES encryption with a key that is the MD5 hash of the ASCII key text (16 bytes) and
    ''' the class field lbtVector as IV, returned as Base64. Both providers are cleared in Finally.
    ''' </summary>
    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim DES As New TripleDESCryptoServiceProvider
        Dim hashMD5 As New MD5CryptoServiceProvider
        Dim byteBuff() As Byte
        Try

            byteBuff = System.Text.Encoding.ASCII.GetBytes(sInputVal)
            DES.Key = hashMD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(lscryptoKey))
            DES.IV = lbtVector
            sInputVal = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(byteBuff, 0, byteBuff.Length))
            psEncrypt = sInputVal

        Catch ex As Exception
            Return "" 'in case of any error while parsing return empty string

        Finally
            DES.Clear()

            hashMD5.Clear()
            DES = Nothing
            hashMD5 = Nothing

        End Try

    End Function


    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        Dim L_Ret As String

        L_Ret = DecryptString128Bit(Data, strKey)

        Return L_Ret
    End Function
    ''' <summary>
    ''' Rijndael decryption of a Base64 string with a fixed IV. The key text is cut or padded with
    ''' "X" to 32 characters, then turned into bytes with Encoding.Default. Errors in either Try
    ''' block are swallowed.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim lbtDecryptedBinaryString() As Byte = Nothing
        Dim lintKeyLength As Integer
        Dim lintLenghtDifference As Integer

        Dim lobjCryptoTransform As System.Security.Cryptography.CryptoStream
        Dim lobjMemStream As MemoryStream
        Dim lbtDecryptionKeyBytes() As Byte
        Dim lbtVector() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim lobjRijndaelAlg As New System.Security.Cryptography.RijndaelManaged

        lobjMemStream = Nothing
        lbtDecryptionKeyBytes = Nothing

        'convert input string to array of bytes
        Try
            Dim lbtEncrypted() As Byte = Convert.FromBase64String(vstrStringToBeDecrypted)
            lintKeyLength = Len(vstrDecryptionKey)
            ' Example: a 10-character key gets 22 "X" characters appended; a 40-character key
            ' keeps its first 32.
            If lintKeyLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                lintKeyLength = Len(vstrDecryptionKey)
                lintLenghtDifference = 32 - lintKeyLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(lintLenghtDifference, "X")
            End If
            lbtDecryptionKeyBytes = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())

            'Create a memory stream around the input string
            ReDim lbtDecryptedBinaryString(lbtEncrypted.Length)
            lobjMemStream = New MemoryStream(lbtEncrypted)


        Catch errException As Exception
        End Try
        'create a crypto transform based on Rijndael decryption
        Try
            lobjCryptoTransform = New System.Security.Cryptography.CryptoStream(lobjMemStream, lobjRijndaelAlg.CreateDecryptor(lbtDecryptionKeyBytes, lbtVector), System.Security.Cryptography.CryptoStreamMode.Read)

            'decrypt the string into the byte array from memory stream
            Dim lintBytesLoop As Integer = lobjCryptoTransform.Read(lbtDecryptedBinaryString, 0, lbtDecryptedBinaryString.Length)

            'flush the last block of data (pad characters)
            lobjCryptoTransform.FlushFinalBlock()

            'Close the crypto object and the memory stream
            lobjMemStream.Close()
            lobjCryptoTransform.Close()

        Catch errException As Exception

        End Try

        ' Padding zeros left after decryption are removed before the text is compared by the
        ' callers.
        Return Me.StripNullCharacters(System.Text.Encoding.Default.GetString(lbtDecryptedBinaryString))

    End Function

    ''' <summary>
    ''' Removes the null characters from the string one by one, searching with InStr from the last
    ''' found position. If an exception occurs the input is returned unchanged.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        Dim lintPosition As Integer
        Dim lstrStringWithoutNulls As String

        Try
            lintPosition = 1
            lstrStringWithoutNulls = vstrStringWithNulls

            Do While lintPosition > 0
                lintPosition = InStr(lintPosition, vstrStringWithNulls, vbNullChar)

                If lintPosition > 0 Then
                    lstrStringWithoutNulls = Left$(lstrStringWithoutNulls, lintPosition - 1) & Right$(lstrStringWithoutNulls, Len(lstrStringWithoutNulls) - lintPosition)
                End If

                If lintPosition > lstrStringWithoutNulls.Length Then
                    Exit Do
                End If
            Loop

            Return lstrStringWithoutNulls

        Catch ex As Exception
            Return vstrStringWithNulls
        End Try
    End Function

    Protected Sub cmbFilesNordea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilesNordea.SelectedIndexChanged

        Call Me.cmbFilesNordea_SelectedIndexChanged_sub()

    End Sub
    ''' <summary>
    ''' The panel and remove button are hidden first, so picking the "- Välj -" placeholder leaves
    ''' both hidden and disables download. A real file shows the remove button and loads its report.
    ''' </summary>
    Private Sub cmbFilesNordea_SelectedIndexChanged_sub()

        Try

            Me.panelViewReportNordea.Visible = False
            Me.cmdRemoveNORDEA.Visible = False 'Remove button

            If Me.cmbFilesNordea.SelectedItem.Text <> "- Välj -" Then
                Me.cmdRemoveNORDEA.Visible = True ' Ta bort

                Call Me.NORDEA_LoadHTMLreport(Me.cmbFilesNordea.SelectedItem.Text)

            Else

                Me.cmdDownloadReportNordea.Enabled = False

            End If

        Catch Me_load_exception As Exception

            Call Me.ShowMessage(Me_load_exception.Message, "Ladda filer", True)

        End Try

    End Sub

    ''' <summary>
    ''' The grid's filter expression is stored on the grid so that the next data load applies it.
    ''' </summary>
    Protected Sub gridFNS_FilterCommand(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.GridFilterCommandEventArgs) Handles gridFNS.FilterCommand

        Me.gridFNS.Filter = e.FilterExpression

    End Sub

    ''' <summary>
    ''' Each time the grid asks for data, it is reloaded from the BGC loader.
    ''' </summary>
    Protected Sub gridFNS_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridFNS.NeedDataSource

        Call Me.LoadFNSloaddataBGC()

    End Sub

    ''' <summary>
    ''' A rebind request simply binds the grid again to its current data source.
    ''' </summary>
    Protected Sub gridFNS_NeedRebind(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridFNS.NeedRebind

        Me.gridFNS.DataBind()

    End Sub


    Protected Sub gridFNSnordea_FilterCommand(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.GridFilterCommandEventArgs) Handles gridFNSnordea.FilterCommand

        Me.gridFNSnordea.Filter = e.FilterExpression

    End Sub

    Protected Sub gridFNSnordea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridFNSnordea.NeedDataSource

        Call Me.LoadFNSloaddataNORDEA()

    End Sub

    Protected Sub gridFNSnordea_NeedRebind(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridFNSnordea.NeedRebind

        Me.gridFNSnordea.DataBind()

    End Sub

    ''' <summary>
    ''' The remove button is hidden because the company change clears the file selection it belongs
    ''' to.
    ''' </summary>
    Protected Sub cmbCompanySUS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCompanySUS.SelectedIndexChanged
        Me.cmdRemoveSUS.Visible = False
        Call Me.SUS_LoadFiles()

    End Sub

    Protected Sub cmbFilesSUS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFilesSUS.SelectedIndexChanged

        Call cmbFilesSUS_SelectedIndexChanged_sub()

    End Sub

    ''' <summary>
    ''' Mirrors the Nordea handler for the SUS panel: it resets the panel and remove button,
    ''' disables download for the placeholder, and otherwise loads the chosen file's report.
    ''' </summary>
    Private Sub cmbFilesSUS_SelectedIndexChanged_sub()

        Try

            Me.panelViewReportSUS.Visible = False
            Me.cmdRemoveSUS.Visible = False ' reportremove button

            If Me.cmbFilesSUS.SelectedItem.Text <> "- Välj -" Then

                Me.cmdRemoveSUS.Visible = True 'Ta bort
                Call Me.SUS_LoadHTMLreport(Me.cmbFilesSUS.SelectedItem.Text)

            Else
                Me.cmdDownloadReportSUS.Enabled = False

            End If

        Catch Me_load_exception As Exception

            Call Me.ShowMessage(Me_load_exception.Message, "Ladda filer", True)

        End Try

    End Sub

End Class
