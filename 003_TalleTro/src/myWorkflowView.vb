' List view for workflows that remembers which group header was last clicked. While autosizing is
' on, it stretches column 1 to fill the width the other columns leave. Clicks are hit-tested
' before the base handler runs, so click handlers already see the updated group state. Resizing
' the control, or changing any column's width, recomputes column 1 through _Resize, which guards
' against the re-entry that its own width change triggers.
Imports ComponentOwl.BetterListView

Friend NotInheritable Class myWorkflowView
    Inherits BetterListView

    Private _GroupClicked As Boolean = False
    Private _GroupIndex As Integer
    Private _GroupHeader As String
    Private _AutosizeWorkflowColumn As Boolean = True
    ''' <summary>
    ''' Set while _Resize runs, so the column-width events raised by its own assignment do not
    ''' recurse.
    ''' </summary>
    Private _isSizing As Boolean = False

    ''' <summary>
    ''' get the index of the selected group
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property SelectedGroupIndex() As Integer
        Get
            SelectedGroupIndex = _GroupIndex
        End Get
    End Property

    ''' <summary>
    ''' get the header of the selected group
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property SelectedGroupHeader() As String
        Get
            SelectedGroupHeader = _GroupHeader
        End Get
    End Property

    ''' <summary>
    ''' get if any group is selected
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property GroupSelected() As Boolean
        Get
            GroupSelected = _GroupClicked
        End Get
    End Property

    Friend Property AutosizeWorkflowColumn As Boolean
        Get
            Return _AutosizeWorkflowColumn
        End Get
        Set(ByVal value As Boolean)
            _AutosizeWorkflowColumn = value
            ' Turning autosizing back on resizes immediately instead of waiting for the next
            ' resize event.
            If value Then
                WorkflowColumnResize()
            End If
        End Set
    End Property



    Friend Sub UnselectGroup()
        _GroupClicked = False
        ' -1 and an empty header mean no group is selected; OnClick sets the same values for a
        ' click outside a group.
        _GroupIndex = -1
        _GroupHeader = ""
    End Sub

    Friend Sub WorkflowColumnResize()
        _Resize()
    End Sub

    Protected Overrides Sub OnResize(eventArgs As EventArgs)
        MyBase.OnResize(eventArgs)
        If _AutosizeWorkflowColumn Then
            _Resize()
        End If
    End Sub

    Protected Overrides Sub OnColumnWidthChanged(eventArgs As BetterListViewColumnWidthChangedEventArgs)
        MyBase.OnColumnWidthChanged(eventArgs)
        If _AutosizeWorkflowColumn Then
            _Resize()
        End If
    End Sub

    Protected Overrides Sub OnColumnWidthChanging(eventArgs As BetterListViewColumnWidthChangingEventArgs)
        MyBase.OnColumnWidthChanging(eventArgs)
        If _AutosizeWorkflowColumn Then
            _Resize()
        End If
    End Sub


    Protected Overrides Sub OnClick(e As EventArgs)
        Dim myinfo As BetterListViewHitTestInfo = Me.HitTest
        If (myinfo.Locations And ComponentOwl.BetterListView.BetterListViewHitTestLocations.Group) = ComponentOwl.BetterListView.BetterListViewHitTestLocations.Group Then
            _GroupClicked = True
            _GroupIndex = myinfo.Group.Index
            _GroupHeader = myinfo.Group.Header
        Else
            _GroupClicked = False
            _GroupIndex = -1
            _GroupHeader = ""
        End If

        MyBase.OnClick(e)
    End Sub


    Protected Overrides Sub OnDoubleClick(eventArgs As EventArgs)
        Dim myinfo As BetterListViewHitTestInfo = Me.HitTest
        ' A double-click only updates the flag; the index and header keep the values from the
        ' preceding single click.
        If (myinfo.Locations And ComponentOwl.BetterListView.BetterListViewHitTestLocations.Group) = ComponentOwl.BetterListView.BetterListViewHitTestLocations.Group Then
            _GroupClicked = True
        Else
            _GroupClicked = False
        End If
        MyBase.OnDoubleClick(eventArgs)
    End Sub

    Private Sub _Resize()
        Try
            If Not _isSizing Then
                _isSizing = True
                Dim extraspace As Integer = 0
                If Me.Columns(4).Visible Then
                    extraspace = Me.Columns(4).Width
                End If

                ' Column 1 gets the client width minus columns 0, 2 and 3, minus column 4 when it
                ' is visible, and minus the vertical scrollbar. For example, a client width of
                ' 800, column widths 40, 100 and 120, a hidden column 4 and a 17-pixel scrollbar
                ' give 800-40-100-120-0-17 = 523.
                Me.Columns(1).Width = CInt(Int(CDec(Me.ClientRectangle.Width - Me.Columns(0).Width - Me.Columns(2).Width)) - Me.Columns(3).Width - extraspace - Me.VScrollBarWidth)
                _isSizing = False
            End If
        Catch ex As Exception
            _isSizing = False
        End Try

    End Sub

End Class
