Option Strict Off
Option Explicit On
Friend Class frmCommandCloseOpenFile
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

    Private Sub frmCommandCloseNetworkLockedFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gData must hold at least one element before the form loads.
        txtRE.Text = gData(0)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Leaving DialogResult unset keeps the dialog open after an empty entry.
        If txtRE.Text = "" Then
            ErrorProvider1.SetError(txtRE, "File filter not configured!")
            Exit Sub
        End If
        ErrorProvider1.SetError(txtRE, "")

        ' ReDim without Preserve discards earlier entries; only index 0 is filled.
        ReDim gData(1)
        gData(0) = txtRE.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub picRE_MouseDown(sender As Object, e As MouseEventArgs) Handles picRE.MouseDown
        txtRE.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
