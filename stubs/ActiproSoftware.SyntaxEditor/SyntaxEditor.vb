' Stand-in for the ActiproSoftware SyntaxEditor control (a UI editor): holds text only; it has no lexer, so loading a language definition fails and callers take their own fallback.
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
        Implements IDisposable

        Public Sub New()
            Document = New Document With {.Owner = Me}
        End Sub

        Public ReadOnly Property Document As Document
        Public Property Text As String = ""
        Public Property Visible As Boolean = True

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
