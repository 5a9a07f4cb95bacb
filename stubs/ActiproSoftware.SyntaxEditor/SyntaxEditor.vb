' Stand-in for the ActiproSoftware SyntaxEditor control (a UI editor): a multi-line TextBox that holds text only; it has no lexer, so loading a language definition fails and callers take their own fallback.
Namespace ActiproSoftware.SyntaxEditor

    Public Enum DocumentModificationType
        Custom = 11
    End Enum

    Public Structure TextRange
        Public Sub New(startOffset As Integer, endOffset As Integer)
            Me.StartOffset = startOffset
            Me.EndOffset = endOffset
        End Sub
        Public ReadOnly Property StartOffset As Integer
        Public ReadOnly Property EndOffset As Integer
    End Structure

    Public Class Token
        Public Property Key As String = ""
        Public Property TextRange As TextRange
    End Class

    Public Class TextStream
        Public ReadOnly Property IsAtDocumentEnd As Boolean = True
        Public ReadOnly Property Token As New Token
        Public Sub GoToNextToken()
        End Sub
    End Class

    Public Class Document
        Friend Owner As SyntaxEditor

        Public Sub LoadLanguageFromXml(path As String, encryptionKey As Integer)
            Throw New NotSupportedException("No language lexer is available in this build: " & path)
        End Sub

        Public Function GetTextStream(offset As Integer) As TextStream
            Return New TextStream
        End Function

        Public Sub DeleteText(type As DocumentModificationType, range As TextRange)
            Owner.Text = Owner.Text.Remove(range.StartOffset, range.EndOffset - range.StartOffset)
        End Sub
    End Class

    Public Class SyntaxEditor
        Inherits System.Windows.Forms.TextBox

        Private _document As Document

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            AcceptsTab = True
            WordWrap = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            Document = New Document
        End Sub

        Public Property Document As Document
            Get
                Return _document
            End Get
            Set(value As Document)
                _document = value
                _document.Owner = Me
            End Set
        End Property
    End Class

End Namespace
