' Column header for the workflow list that carries a WorkflowViewColumnType tag alongside the text
' and width passed to the base header. It always uses the button style.
Imports ComponentOwl.BetterListView


Friend NotInheritable Class WorkflowViewColumnHeader
    Inherits BetterListViewColumnHeader

    Private m_columnType As WorkflowViewColumnType = WorkflowViewColumnType.Standard

    Public Property ColumnType() As WorkflowViewColumnType
        Get
            Return m_columnType
        End Get
        Set(value As WorkflowViewColumnType)
            m_columnType = value
        End Set
    End Property

    Public Sub New(ByVal columnType As WorkflowViewColumnType, ByVal text As String, ByVal width As Integer)
        MyBase.New(text, width)
        m_columnType = columnType
        MyBase.Style = BetterListViewColumnHeaderStyle.Button
    End Sub
End Class

Friend Enum WorkflowViewColumnType
    Standard
    Queue
End Enum
