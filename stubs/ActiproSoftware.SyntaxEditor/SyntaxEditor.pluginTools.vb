' Stand-in for the ActiproSoftware SyntaxEditor control: the view settings the setup forms' designers set (kept, not drawn: a TextBox has no margins or split views).
Namespace ActiproSoftware.SyntaxEditor

    Public Enum SyntaxEditorSplitType
        None = 0
    End Enum

    Partial Public Class SyntaxEditor
        Public Property CurrentLineHighlightingVisible As Boolean
        Public Property IndicatorMarginVisible As Boolean
        Public Property LineNumberMarginVisible As Boolean
        Public Property LineNumberMarginWidth As Integer
        Public Property SelectionMarginWidth As Integer
        Public Property SplitType As SyntaxEditorSplitType
    End Class

End Namespace
