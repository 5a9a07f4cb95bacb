' Uploads a PDF publication to the ISSUU document API as a signed multipart/form-data POST, then
' reads the XML-like reply to log success or the error message. RunISSUUupload builds the form
' fields and an MD5 signature over the same fields. It stores the timeout in the module field
' gTimeout and hands the file to HttpUploadHelper. HttpUploadHelper wraps every field and file in
' a MimePart subclass, sizes the whole body in advance, streams it out, and disposes each data
' stream. gTimeout must be set before HttpUploadHelper.Upload runs, because the request reads it.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module modISSUUupload
    ''' <summary>
    ''' Request timeout in milliseconds, shared with HttpUploadHelper.Upload; it stays 0 until
    ''' RunISSUUupload sets it.
    ''' </summary>
    Dim gTimeout As Integer = 0

    '*** Subroutine to upload a publication to ISSUU (issuu.com)
    Friend Sub RunISSUUupload(ByVal Data() As String, ByVal orgData() As String)

        'Data(0)    OPTIONALID
        'Data(1)    REQUIRED    Filename of publication that needs to be uploaded (pdf file)
        'Data(2)    REQUIRED    API Server
        'Data(3)    REQUIRED    API Key
        'Data(4)    REQUIRED    Secret
        'Data(5)    OPTIONAL    Document title
        'Data(6)    OPTIONAL    Document description
        'Data(7)    OPTIONAL    Document allowing comments (1) or not (0)
        'Data(8)    OPTIONAL    Document allowing rating (1) or not (0)
        'Data(9)    OPTIONAL    Document downloadable (1) or not (0)
        'Data(10)   OPTIONAL    Access:
        '                           'public': everyone can access your document ang find it in your Issuu stacks
        '                           'restricted': only your can see the uploaded document or people with the URL address (secret key). It will not appear in your Issuu stacks
        '                           'private': Private documents are disabled for users who are not subscribed to an Issuu Enterprise account.
        'Data(11)   OPTIONAL    Timeout in sec of how long it takes to upload before plugin stops

        Try

            '---get publication size
            LogMessage("-- Uploading publication [" & Data(1) & "] (" & Int((New FileInfo(Data(1))).Length / 1024).ToString & " kb) to ISSUU ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' An empty timeout falls back to 900 seconds; a non-numeric value makes Integer.Parse
            ' throw, which ends the run through the outer Catch.
            If Data(11) = "" Then Data(11) = "900"
            ' Seconds become milliseconds for HttpWebRequest.Timeout, e.g. "900" gives 900000;
            ' values above about 2147483 seconds overflow Integer and throw.
            gTimeout = Integer.Parse(Data(11)) * 1000
            LogMessage(" • timeout is " & Data(11) & " sec.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '---calculate signature
            Dim myString As String = Data(4) & _
                                     "access" & Data(10) & _
                                     "action" & "issuu.document.upload"
            ' The signature string is the secret followed by each key name and its value with no
            ' separator, keys in alphabetical order. The form below must carry exactly the same
            ' keys and values, or the signature will not match the sent fields.
            myString &= "apiKey" & Data(3)
            If Data(7) = "1" Then myString &= "commentsAllowed" & "true" Else myString &= "commentsAllowed" & "false"
            myString &= "description" & Data(6)
            If Data(8) = "1" Then myString &= "downloadable" & "true" Else myString &= "downloadable" & "false"
            If Data(9) = "1" Then myString &= "ratingsAllowed" & "true" Else myString &= "ratingsAllowed" & "false"
            myString &= "title" & Data(5)
            Using myMD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                ' The hash comes back as 32 lowercase hex characters, which are sent as the
                ' "signature" field.
                myString = GetMd5Hash(myMD5, myString)
            End Using

            '---upload data
            Dim myUploadForm = New NameValueCollection()
            ' add value to collection
            myUploadForm.Add("action", "issuu.document.upload")
            ' These values must be the very strings that were hashed above, including the literal
            ' "true"/"false" choices.
            myUploadForm.Add("access", Data(10))
            myUploadForm.Add("apiKey", Data(3))
            If Data(7) = "1" Then myUploadForm.Add("commentsAllowed", "true") Else myUploadForm.Add("commentsAllowed", "false")
            myUploadForm.Add("description", Data(6))
            If Data(8) = "1" Then myUploadForm.Add("downloadable", "true") Else myUploadForm.Add("downloadable", "false")
            If Data(9) = "1" Then myUploadForm.Add("ratingsAllowed", "true") Else myUploadForm.Add("ratingsAllowed", "false")
            myUploadForm.Add("title", Data(5))
            ' The signature itself is not part of the hashed string, so it is added last.
            myUploadForm.Add("signature", myString)

            '---upload data
            LogMessage(" • uploading ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' A single UploadFile built from the path opens the file now. It gets the default
            ' field name "file1" and type application/octet-stream; the reply body comes back as a
            ' string.
            Dim myResponse As String = HttpUploadHelper.Upload(Data(2),
                                                               New UploadFile() {New UploadFile(Data(1))},
                                                               myUploadForm)

            ' Success is recognised only by the text stat="ok" anywhere in the reply; any other
            ' reply is logged as an error.
            If Regex.IsMatch(myResponse, ".*stat=""ok"".*") Then
                LogMessage(" • publication was uploaded successfully", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                ' If the reply has no message="..." attribute, Regex.Replace leaves it unchanged,
                ' so the whole reply is logged here.
                LogMessage(">>> ERROR: " & Regex.Replace(myResponse, ".* message=""([^""]*)"".*", "$1"), LogMessageEnum.eError, True)
                If Regex.IsMatch(myResponse, ".*field="".*"".*") Then LogMessage(">>> ERROR: " & "field=" & Regex.Replace(myResponse, ".* field=""([^""]*)"".*", "$1"), LogMessageEnum.eError, True)
                LogMessage(">>> ERROR complete message: " & myResponse, LogMessageEnum.eError, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            ' Failures such as a missing file, a bad timeout or a network error all end up here
            ' and are logged, not rethrown.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the input with the given MD5 instance and returns them as
    ''' lowercase hex. The caller owns and disposes the MD5 object.
    ''' </summary>
    Private Function GetMd5Hash(ByVal md5Hash As System.Security.Cryptography.MD5, ByVal input As String) As String
        ' Convert the input string to a byte array and compute the hash. 
        Dim data As Byte() = md5Hash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(input))

        ' Create a new Stringbuilder to collect the bytes 
        ' and create a string.
        Dim sBuilder As New System.Text.StringBuilder()

        ' Loop through each byte of the hashed data  
        ' and format each one as a hexadecimal string. 
        Dim i As Integer
        For i = 0 To data.Length - 1
            ' "x2" pads each byte to two lowercase digits, e.g. byte 10 becomes "0a", so 16 hash
            ' bytes always give 32 characters.
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string. 
        Return sBuilder.ToString()
    End Function

#Region "HttpUpload"

    ''' <summary>
    ''' Describes one file for the multipart body: its stream, form field name, file name and
    ''' content type. HttpUploadHelper.Upload disposes the stream after sending it or on failure.
    ''' </summary>
    Public Class UploadFile
        Public Sub New(ByVal data As Stream, ByVal fieldName As String, ByVal fileName As String, ByVal contentType As String)
            _Data = data
            _FieldName = fieldName
            _FileName = fileName
            _ContentType = contentType
        End Sub

        Public Sub New(ByVal fileName As String, ByVal fieldName As String, ByVal contentType As String)
            ' The file is opened for reading right away, and only the bare file name, without
            ' folders, is sent in the Content-Disposition header.
            Me.New(File.OpenRead(fileName), fieldName, Path.GetFileName(fileName), contentType)
        End Sub

        Public Sub New(ByVal fileName As String)
            ' A Nothing field name is replaced later by Upload with "file1", "file2" and so on.
            Me.New(fileName, Nothing, "application/octet-stream")
        End Sub

        Public Property Data() As Stream
            Get
                Return _Data
            End Get
            Set(ByVal value As Stream)
                _Data = value
            End Set
        End Property
        Private _Data As Stream

        Public Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(ByVal value As String)
                _FieldName = value
            End Set
        End Property
        Private _FieldName As String

        Public Property FileName() As String
            Get
                Return _FileName
            End Get
            Set(ByVal value As String)
                _FileName = value
            End Set
        End Property
        Private _FileName As String

        Public Property ContentType() As String
            Get
                Return _ContentType
            End Get
            Set(ByVal value As String)
                _ContentType = value
            End Set
        End Property
        Private _ContentType As String
    End Class

    ''' <summary>
    ''' One part of a multipart body: its headers, its data stream and the encoded header bytes.
    ''' GenerateHeaderFooterData must run before Header is read.
    ''' </summary>
    Public MustInherit Class MimePart
        Public ReadOnly Property Headers() As NameValueCollection
            Get
                Return _Headers
            End Get
        End Property
        Private _Headers As NameValueCollection

        Protected Sub New()
            _Headers = New NameValueCollection()
        End Sub

        Public MustOverride ReadOnly Property Data() As Stream

        Public ReadOnly Property Header() As Byte()
            Get
                Return _Header
            End Get
        End Property
        Private _Header As Byte()

        '''<summary>The form header and footer consist of similar text and formatting. This method generates the form header/footer</summary>
        Public Function GenerateHeaderFooterData(ByVal boundary As String) As Long
            ' The header block is "--boundary", a line per header as "Key: value", then a blank
            ' line. AppendLine uses Environment.NewLine.
            Dim formDataBuilder As New StringBuilder()

            formDataBuilder.Append("--")
            formDataBuilder.Append(boundary)
            formDataBuilder.AppendLine()

            For Each key As String In _Headers.AllKeys
                formDataBuilder.Append(key)
                formDataBuilder.Append(": ")
                formDataBuilder.AppendLine(_Headers(key))
            Next

            formDataBuilder.AppendLine()

            ' The encoded header is kept so the writer can send exactly the bytes that were
            ' counted.
            _Header = Encoding.UTF8.GetBytes(formDataBuilder.ToString())

            ' The byte count covers the header, the whole data stream and the CRLF written after
            ' the data, e.g. 60 + 1000 + 2 = 1062. Data must be set and support Length.
            Return _Header.Length + Data.Length + vbCrLf.Length
        End Function
    End Class

    ''' <summary>
    ''' A part whose data is a string; Data stays Nothing until StringData is assigned.
    ''' </summary>
    Public Class StringMimePart
        Inherits MimePart
        Private _Data As Stream
        Public WriteOnly Property StringData() As String
            Set(ByVal value As String)
                ' The text is stored as UTF-8 bytes, so Length counts bytes, not characters.
                _Data = New MemoryStream(Encoding.UTF8.GetBytes(value))
            End Set
        End Property
        Public Overrides ReadOnly Property Data() As Stream
            Get
                Return _Data
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A part that sends a caller-supplied stream, such as an opened file.
    ''' </summary>
    Public Class StreamMimePart
        Inherits MimePart
        Private _Data As Stream
        Public Sub SetStream(ByVal stream As Stream)
            _Data = stream
        End Sub
        Public Overrides ReadOnly Property Data() As Stream
            Get
                Return _Data
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Sends a multipart/form-data POST; the private constructor means it is used only through its
    ''' Shared methods.
    ''' </summary>
    Private Class HttpUploadHelper
        Private Sub New()
        End Sub
        '''<summary>Upload HTTP multipart/form-data</summary>
        Public Shared Function Upload(ByVal url As String,
                                      ByVal files As UploadFile(),
                                      ByVal form As NameValueCollection) As String
            Dim req As HttpWebRequest
            Try
                req = CType(WebRequest.Create(url), HttpWebRequest)
            Catch
                ' If the request cannot be created, the already opened file streams are disposed
                ' before the exception is rethrown.
                For Each f As UploadFile In files
                    If f.Data IsNot Nothing Then f.Data.Dispose()
                Next
                Throw
            End Try
            ' The response body is read to its end as text and returned.
            Using resStream As Stream = Upload(req, files, form).GetResponseStream()
                Using sr As StreamReader = New StreamReader(resStream)
                    Return sr.ReadToEnd()
                End Using
            End Using
        End Function

        '''<summary>Upload HTTP multipart/form-data</summary>
        Public Shared Function Upload(ByVal req As HttpWebRequest,
                                      ByVal files As UploadFile(),
                                      ByVal form As NameValueCollection) As HttpWebResponse
            ' Parts are written in list order, so all form fields come before the files.
            Dim memoryStreams As List(Of MimePart) = New List(Of MimePart)()

            ' Reads the module's timeout, so RunISSUUupload must set gTimeout before calling this
            ' method.
            req.Timeout = modISSUUupload.gTimeout

            Try

                For Each key As String In form.AllKeys
                    Dim stringPart As StringMimePart = New StringMimePart()
                    stringPart.Headers("Content-Disposition") = "form-data; name=""" + key + """"
                    stringPart.StringData = form(key)
                    memoryStreams.Add(stringPart)
                Next

                Dim fileNumber As Integer = 0
                ' Files without a field name get "file1", "file2", …; the Max expression always
                ' yields the incremented counter.
                For Each file In files
                    Dim streamPart As StreamMimePart = New StreamMimePart()

                    ' set default field name if not provided
                    If String.IsNullOrEmpty(file.FieldName) Then file.FieldName = "file" + Math.Max(System.Threading.Interlocked.Increment(fileNumber), fileNumber - 1).ToString()

                    streamPart.Headers("Content-Disposition") = "form-data; name=""" + file.FieldName + """; filename=""" + file.FileName + """"
                    streamPart.Headers("Content-Type") = file.ContentType
                    streamPart.SetStream(file.Data)
                    memoryStreams.Add(streamPart)
                Next

                ' The boundary is made from the current tick count in hex, so it differs between
                ' calls made at different ticks.
                Dim boundary As String = "----------" + DateTime.Now.Ticks.ToString("x")

                req.ContentType = "multipart/form-data; boundary=" + boundary
                req.Method = "POST"

                Dim totalStreamLength As Long = 0

                ' create final form delimiter
                Dim endOfForm As Byte() = Encoding.UTF8.GetBytes("--" + boundary + "--" + vbCrLf)

                For Each stream As MimePart In memoryStreams
                    ' Each call builds and stores that part's header and returns its full size, so
                    ' this loop must run before any header is written.
                    totalStreamLength += stream.GenerateHeaderFooterData(boundary)
                Next

                ' ContentLength must equal the bytes written below exactly: every part plus the
                ' closing "--boundary--" line.
                req.ContentLength = totalStreamLength + endOfForm.Length

                Dim buffer As Byte() = New Byte(8191) {}
                Dim endOfPart As Byte() = Encoding.UTF8.GetBytes(vbCrLf)
                Dim i As Integer

                Using requestStream As Stream = req.GetRequestStream()
                    For Each stream As MimePart In memoryStreams
                        requestStream.Write(stream.Header, 0, stream.Header.Length)

                        ' Data is copied in 8 KB chunks; InlineAssignHelper stores the count read
                        ' in i and returns it for the loop test.
                        While (InlineAssignHelper(i, stream.Data.Read(buffer, 0, buffer.Length))) > 0
                            requestStream.Write(buffer, 0, i)
                        End While

                        ' Each data stream, including an opened file, is disposed as soon as it
                        ' has been sent.
                        stream.Data.Dispose()

                        requestStream.Write(endOfPart, 0, endOfPart.Length)
                    Next

                    ' The closing delimiter ends the body; the response is requested only after
                    ' the request stream is closed.
                    requestStream.Write(endOfForm, 0, endOfForm.Length)
                End Using

                Return CType(req.GetResponse(), HttpWebResponse)

            Catch
                ' On any failure, every remaining part stream is disposed and the exception is
                ' rethrown to the caller.
                For Each stream As MimePart In memoryStreams
                    If stream.Data IsNot Nothing Then stream.Data.Dispose()
                Next

                Throw
            End Try
        End Function

        ''' <summary>
        ''' Assigns value to target and also returns it, so a read can both store and test a value
        ''' in one expression.
        ''' </summary>
        Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
            target = value
            Return value
        End Function
    End Class

#End Region

End Module
