' Stand-in for MSMQ (System.Messaging), which has no engine here: a local private queue is a folder of message files under the temp folder, shared by every process of this machine.
Imports System.IO

Namespace System.Messaging

    Public Class MessageQueueException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Enum PeekAction
        Current
    End Enum

    ''' <summary>A read position in a queue; a new cursor stands at the first message.</summary>
    Public Class Cursor
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Writes an object into a message body as XML (XmlSerializer).</summary>
    Public Class XmlMessageFormatter
        Friend Sub Write(message As Message, obj As Object)
            Dim body As New MemoryStream
            Dim serializer As New Xml.Serialization.XmlSerializer(obj.GetType())
            serializer.Serialize(body, obj)
            body.Position = 0
            message.BodyStream = body
        End Sub
    End Class

    Public Class Message
        Implements IDisposable
        Public Property BodyStream As Stream
        Public Property Formatter As XmlMessageFormatter
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' A queue ".\Private$\name" is the folder &lt;temp&gt;/msmq/private$/name (names are case-insensitive); each
    ''' message is one file, named so that the oldest sorts first and written under another name before it
    ''' is renamed into place, so a reader never sees half a message.
    ''' </summary>
    Public Class MessageQueue

        Private ReadOnly _folder As String
        Private ReadOnly _formatter As New XmlMessageFormatter

        Public Sub New(path As String)
            _folder = Folder(path)
        End Sub

        Private Shared Function Folder(path As String) As String
            Dim parts As String() = path.Split("\"c)
            If parts.Length <> 3 OrElse parts(0) <> "." OrElse Not parts(1).Equals("Private$", StringComparison.OrdinalIgnoreCase) OrElse parts(2) = "" Then
                Throw New MessageQueueException("Only local private queues (.\Private$\name) are served here: " & path)
            End If
            Return IO.Path.Combine(IO.Path.GetTempPath(), "msmq", "private$", parts(2).ToLowerInvariant())
        End Function

        Public Shared Function Exists(path As String) As Boolean
            Return Directory.Exists(Folder(path))
        End Function

        Public Shared Function Create(path As String) As MessageQueue
            If Exists(path) Then Throw New MessageQueueException("A queue with the same path name already exists: " & path)
            Directory.CreateDirectory(Folder(path))
            Return New MessageQueue(path)
        End Function

        Public Shared Sub Delete(path As String)
            If Not Exists(path) Then Throw New MessageQueueException("The queue does not exist: " & path)
            Directory.Delete(Folder(path), True)
        End Sub

        ''' <summary>The label is not kept: no reader here asks for it.</summary>
        Public Sub Send(obj As Object, label As String)
            If Not Directory.Exists(_folder) Then Throw New MessageQueueException("The queue does not exist.")
            Dim m As New Message
            _formatter.Write(m, obj)
            Dim name As String = Date.UtcNow.Ticks.ToString("D20") & "-" & Guid.NewGuid().ToString("N")
            Dim temp As String = IO.Path.Combine(_folder, name & ".tmp")
            Using f As New FileStream(temp, FileMode.CreateNew)
                m.BodyStream.CopyTo(f)
            End Using
            File.Move(temp, IO.Path.Combine(_folder, name & ".msg"))
        End Sub

        ''' <summary>Nothing is held open between calls, so there is nothing to free.</summary>
        Public Sub Close()
        End Sub

        Public Function CreateCursor() As Cursor
            Return New Cursor
        End Function

        Private Function Messages() As String()
            If Not Directory.Exists(_folder) Then Throw New MessageQueueException("The queue does not exist.")
            Dim files As String() = Directory.GetFiles(_folder, "*.msg")
            Array.Sort(files, StringComparer.Ordinal)
            Return files
        End Function

        Private Shared Function Load(file As String) As Message
            Return New Message With {.BodyStream = New MemoryStream(IO.File.ReadAllBytes(file))}
        End Function

        ''' <summary>The first message, left in the queue; MessageQueueException when none comes within the timeout.</summary>
        Public Function Peek(timeout As TimeSpan, cursor As Cursor, action As PeekAction) As Message
            Dim until As Date = Date.UtcNow.Add(timeout)
            Do
                For Each f As String In Messages()
                    Try
                        Return Load(f)
                    Catch ex As IOException
                        ' taken by another reader meanwhile
                    End Try
                Next
                If Date.UtcNow >= until Then Throw New MessageQueueException("Timeout for the requested operation has expired.")
                Threading.Thread.Sleep(CInt(Math.Min(50, Math.Max(1, (until - Date.UtcNow).TotalMilliseconds))))
            Loop
        End Function

        ''' <summary>Takes the first message out of the queue, waiting for one if it is empty.</summary>
        Public Function Receive() As Message
            Do
                For Each f As String In Messages()
                    Dim taken As String = f & ".taken"
                    Try
                        File.Move(f, taken)
                    Catch ex As IOException
                        Continue For
                    End Try
                    Dim m As Message = Load(taken)
                    File.Delete(taken)
                    Return m
                Next
                Threading.Thread.Sleep(50)
            Loop
        End Function

    End Class

End Namespace
