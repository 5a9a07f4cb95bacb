' Stand-in for the ActiproSoftware SyntaxEditor control, members the manager uses: the text-changed event, the view's selected text, and look settings that are only kept.
Namespace ActiproSoftware.SyntaxEditor

    Public Class DocumentModificationEventArgs
        Inherits EventArgs
    End Class

    Public Enum LanguageLoadBehavior
        [Default] = 0
    End Enum

    Public Enum ScrollBarType
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum WordWrapType
        None = 0
        Character = 1
        Token = 2
        Word = 3
    End Enum

    Public Class VisualStudio2005SyntaxEditorRenderer
        Public Property ResetAllPropertiesOnSystemColorChange As Boolean
    End Class

    Partial Public Class Document
        Public Sub LoadLanguageFromXml(path As String, behavior As LanguageLoadBehavior)
            LoadLanguageFromXml(path, 0)
        End Sub
    End Class

    ''' <summary>A view of the editor: its selection.</summary>
    Public Class EditorView
        Private ReadOnly owner As SyntaxEditor

        Friend Sub New(owner As SyntaxEditor)
            Me.owner = owner
        End Sub

        Public Property SelectedText As String
            Get
                Return owner.SelectedText
            End Get
            Set(value As String)
                owner.SelectedText = value
            End Set
        End Property
    End Class

    Partial Public Class SyntaxEditor
        ''' <summary>Raised after the text has changed.</summary>
        Public Event DocumentTextChanged As EventHandler(Of DocumentModificationEventArgs)

        Public Property IndentationGuidesVisible As Boolean
        Public Property Renderer As VisualStudio2005SyntaxEditorRenderer
        Public Property ScrollBarType As ScrollBarType

        ''' <summary>The editor is one view.</summary>
        Public ReadOnly Property Views As EditorView()
            Get
                Return {New EditorView(Me)}
            End Get
        End Property

        ''' <summary>Any wrapping type wraps lines.</summary>
        Public Shadows Property WordWrap As WordWrapType
            Get
                Return If(MyBase.WordWrap, WordWrapType.Word, WordWrapType.None)
            End Get
            Set(value As WordWrapType)
                MyBase.WordWrap = value <> WordWrapType.None
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent DocumentTextChanged(Me, New DocumentModificationEventArgs())
        End Sub
    End Class

End Namespace
