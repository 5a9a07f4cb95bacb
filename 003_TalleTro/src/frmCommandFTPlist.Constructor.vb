' Builds the form's controls when constructed and keeps four fixed integer arrays, defaultKEX,
' defaultENC, defaultMAC and defaultPK, as per-instance fields.
Partial Public Class frmCommandFTPlist
    Inherits System.Windows.Forms.Form

#Region "Private variables"

    Private defaultKEX() As Integer = {1, 2, 3, 4, 5, 6}
    Private defaultENC() As Integer = {1, 2, 6, 7, 8, 12, 15, 16, 17, 18, 19, 20}
    Private defaultMAC() As Integer = {1, 2, 3, 4, 8, 9, 14, 15}
    Private defaultPK() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}

#End Region

    ''' <summary>
    ''' InitializeComponent must run here, or the form opens with no controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
