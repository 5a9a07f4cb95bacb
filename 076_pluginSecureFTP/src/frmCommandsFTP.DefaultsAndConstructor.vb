' Windows form part holding four default integer lists, kept per instance, and a constructor that
' builds the form through InitializeComponent.
Partial Friend Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

    Private defaultKEX() As Integer = {1, 2, 3, 4, 5, 6}

    Private defaultENC() As Integer = {1, 2, 6, 7, 8, 12, 15, 16, 17, 18, 19, 20}

    Private defaultMAC() As Integer = {1, 2, 3, 4, 8, 9, 14, 15}

    Private defaultPK() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WithEvents lets methods declared with Handles Timer1 receive this timer's events.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
End Class
