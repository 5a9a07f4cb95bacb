' Stand-in for the Adobe InDesign (Server) scripting application that CreateObject("InDesign.Application") starts: documents open, close and package; no layout engine runs, so PDF/EPS export is refused.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace InDesign

    Public Class ScriptPreferences
        Public Property UserInteractionLevel As Integer
    End Class

    Public Class PDFExportPresets
        ''' <summary>A preset is looked up by name; this stand-in knows no preset files, so each name stands for itself.</summary>
        Default Public ReadOnly Property Item(ByVal name As Object) As Object
            Get
                Return name
            End Get
        End Property
    End Class

    Public Class Document
        Private ReadOnly lApp As Application

        Friend Sub New(ByVal app As Application, ByVal fullName As String)
            lApp = app
            Me.FullName = fullName
        End Sub

        Public ReadOnly Property FullName As String

        Public Sub Close(Optional ByVal Saving As Object = Nothing, Optional ByVal SavingIn As Object = Nothing)
            lApp.lDocuments.Remove(Me)
        End Sub

        Public Sub Export(ByVal Format As Object, ByVal [To] As String, Optional ByVal ShowingOptions As Object = Nothing, Optional ByVal Using_ As Object = Nothing)
            Throw New COMException("InDesign is not available on this machine: cannot export " & Path.GetFileName(FullName))
        End Sub

        ''' <summary>Copies the document into the package folder; fonts, links and profiles are not resolved here.</summary>
        Public Function Package(ByVal [To] As String, ByVal CopyingFonts As Boolean, ByVal CopyingLinkedGraphics As Boolean, ByVal CopyingProfiles As Boolean,
                                ByVal UpdatingGraphics As Boolean, ByVal IncludingHiddenLayers As Boolean, ByVal IgnorePreflightErrors As Boolean,
                                ByVal CreatingReport As Boolean) As Boolean
            File.Copy(FullName, Path.Combine([To], Path.GetFileName(FullName)), True)
            Return True
        End Function
    End Class

    <ComVisible(True), ProgId("InDesign.Application")>
    Public Class Application
        Public ReadOnly Property ScriptPreferences As New ScriptPreferences
        Public ReadOnly Property PDFExportPresets As New PDFExportPresets
        Friend ReadOnly lDocuments As New List(Of Document)

        ''' <summary>The open documents, as a snapshot that may be closed one by one while it is walked.</summary>
        Public ReadOnly Property Documents As Document()
            Get
                Return lDocuments.ToArray()
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                If lDocuments.Count = 0 Then Throw New COMException("No documents are open.")
                Return lDocuments(lDocuments.Count - 1)
            End Get
        End Property

        Public Function Open(ByVal [From] As String, Optional ByVal ShowingWindow As Object = Nothing) As Document
            If Not File.Exists([From]) Then Throw New COMException("Cannot open " & [From])
            Dim doc As New Document(Me, [From])
            lDocuments.Add(doc)
            Return doc
        End Function

        Public Sub Quit(Optional ByVal Saving As Object = Nothing)
            lDocuments.Clear()
        End Sub
    End Class

    <ComVisible(True), ProgId("InDesignServer.Application")>
    Public Class ServerApplication
        Inherits Application
    End Class

End Namespace
