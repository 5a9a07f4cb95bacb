' Stand-in for the Krypton Toolkit's KryptonDataGridView, its initialisation: a grid set up between BeginInit and EndInit binds its data source at EndInit, when the source's tables exist; no cell is entered and no row added by the user before the grid is on screen.
Imports System.ComponentModel

Partial Public Class KryptonDataGridView
    Implements ISupportInitialize

    Private initializing As Boolean
    Private pendingSource As Object
    Private pendingMember As String = ""

    Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
        initializing = True
    End Sub

    ''' <summary>Binds now, or when a source that is still initialising (a DataSet) has finished.</summary>
    Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
        If Not initializing Then Return
        Dim source = TryCast(pendingSource, ISupportInitializeNotification)
        If source IsNot Nothing AndAlso Not source.IsInitialized Then
            AddHandler source.Initialized, AddressOf SourceInitialized
        Else
            SourceInitialized(Nothing, EventArgs.Empty)
        End If
    End Sub

    Private Sub SourceInitialized(sender As Object, e As EventArgs)
        If sender IsNot Nothing Then RemoveHandler CType(sender, ISupportInitializeNotification).Initialized, AddressOf SourceInitialized
        initializing = False
        MyBase.DataSource = Nothing
        MyBase.DataMember = pendingMember
        MyBase.DataSource = pendingSource
    End Sub

    ''' <summary>Mono enters the first cell as soon as it binds, even off screen; Windows does not.</summary>
    Protected Overrides Sub OnCellEnter(e As System.Windows.Forms.DataGridViewCellEventArgs)
        If IsHandleCreated Then MyBase.OnCellEnter(e)
    End Sub

    ''' <summary>Mono takes the bound list's new row for a row the user added (and adds one) whenever the list changes; off screen no user adds rows.</summary>
    Protected Overrides Sub OnUserAddedRow(e As System.Windows.Forms.DataGridViewRowEventArgs)
        If IsHandleCreated Then MyBase.OnUserAddedRow(e)
    End Sub

    Public Shadows Property DataSource As Object
        Get
            Return If(initializing, pendingSource, MyBase.DataSource)
        End Get
        Set(value As Object)
            pendingSource = value
            If Not initializing Then MyBase.DataSource = value
        End Set
    End Property

    Public Shadows Property DataMember As String
        Get
            Return If(initializing, pendingMember, MyBase.DataMember)
        End Get
        Set(value As String)
            pendingMember = value
            If Not initializing Then MyBase.DataMember = value
        End Set
    End Property
End Class
