' Stand-in for nsoftware IPWorks Json: walks a parsed document by XPath-like paths, the parsing handed to Newtonsoft.Json.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace nsoftware.IPWorks

    Public Class JsonErrorEventArgs
        Inherits EventArgs
        Public Property Description As String
    End Class

    ''' <summary>The children of the current element.</summary>
    Public Class JsonXChildren
        Private ReadOnly _items As List(Of JToken)
        Friend Sub New(items As List(Of JToken))
            _items = items
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The document's root element is named "json". A path is "/" (the document), then steps: "name" (first
    ''' child of that name), "name[n]" (its n-th), "[n]" (n-th child, from 1). Object members are named;
    ''' array items and the values in them have an empty name.
    ''' </summary>
    Public Class Json
        Implements IDisposable
        Public Event OnError(sender As Object, e As JsonErrorEventArgs)
        Public Property InputFile As String = ""
        Private _root As JToken
        Private _current As JToken
        Private _path As String = "/"

        Public Sub Parse()
            Using reader As New JsonTextReader(New StreamReader(InputFile))
                _root = JToken.Load(reader)
            End Using
            _current = Nothing
            _path = "/"
        End Sub

        Public Sub Reset()
            _root = Nothing
            _current = Nothing
            _path = "/"
            InputFile = ""
        End Sub

        Public Property XPath As String
            Get
                Return _path
            End Get
            Set(value As String)
                If _root Is Nothing Then Throw New InvalidOperationException("No document parsed.")
                Dim node As JToken = Nothing ' Nothing: the document itself
                For Each stepText As String In value.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim name As String = stepText, index As Integer = 1
                    Dim b As Integer = stepText.IndexOf("["c)
                    If b >= 0 Then
                        name = stepText.Substring(0, b)
                        index = Integer.Parse(stepText.Substring(b + 1).TrimEnd("]"c))
                    End If
                    Dim candidates As List(Of JToken)
                    If node Is Nothing Then
                        candidates = New List(Of JToken)
                        If name = "" OrElse name = "json" Then candidates.Add(_root)
                    Else
                        candidates = Children(node)
                        If name <> "" Then candidates = candidates.Where(Function(c) ElementName(c) = name).ToList()
                    End If
                    If index < 1 OrElse index > candidates.Count Then Throw New ArgumentException("Invalid XPath: " & value)
                    node = candidates(index - 1)
                Next
                _current = node
                _path = value
            End Set
        End Property

        ''' <summary>The current element's name ("json" for the root and for the document itself).</summary>
        Public ReadOnly Property XElement As String
            Get
                If _current Is Nothing OrElse _current Is _root Then Return "json"
                Return ElementName(_current)
            End Get
        End Property

        ''' <summary>The current element's value as JSON text (strings keep their quotes).</summary>
        Public ReadOnly Property XText As String
            Get
                Dim node As JToken = If(_current, _root)
                Return If(node Is Nothing, "", node.ToString(Formatting.None))
            End Get
        End Property

        Public ReadOnly Property XChildren As JsonXChildren
            Get
                If _current Is Nothing Then Return New JsonXChildren(If(_root Is Nothing, New List(Of JToken), New List(Of JToken) From {_root}))
                Return New JsonXChildren(Children(_current))
            End Get
        End Property

        Private Shared Function Children(node As JToken) As List(Of JToken)
            If TypeOf node Is JObject Then Return CType(node, JObject).Properties().Select(Function(p) p.Value).ToList()
            If TypeOf node Is JArray Then Return CType(node, JArray).ToList()
            Return New List(Of JToken)
        End Function

        Private Shared Function ElementName(node As JToken) As String
            Dim p As JProperty = TryCast(node.Parent, JProperty)
            Return If(p Is Nothing, "", p.Name)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Reset()
        End Sub
    End Class

End Namespace
