' Dialog for editing a text block: OK copies the editor text into strData, Cancel sets isCanceled,
' and both close the form, so the caller reads those fields afterwards; closing it any other way
' leaves both fields unchanged.
#Region "Imports"

Imports ActiproSoftware.SyntaxEditor

#End Region

Public Class frmZoom

#Region "Fields"
    Friend isCanceled As Boolean
    Friend strData As String
#End Region

#Region "Form Events"
    Private Sub frmZoom_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The SQL highlighting definition is loaded only when the file sits beside the executable.
        If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then
            txtData.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)
        End If
    End Sub

#End Region

#Region "Click Events"
    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        isCanceled = True
        Me.Close()
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        strData = txtData.Text
        Me.Close()
    End Sub

    Private Sub picDataA1_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA1.MouseDown
        txtData.Focus()
        ManagerContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub cmdTestRE_Click(sender As Object, e As EventArgs) Handles cmdTestRE.Click
        Using x As New frmTestRE
            ' Line breaks become spaces so the expression reaches the test form as one line.
            x.txtRE.Text = txtData.Text.Replace(Chr(13) & Chr(10), " ")
            x.ShowDialog(Me)
        End Using

    End Sub
#End Region

End Class
