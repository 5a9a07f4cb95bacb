' Fills four checked lists of SSH algorithm names (key exchange, encryption, MAC, public key) from
' string lists, and checks a default subset in three of them. InitCheckboxLists must run first,
' since the SetDefault methods address items by their position in the lists it builds. Each method
' reports any exception in a message box instead of throwing.
Imports ComponentFactory.Krypton.Toolkit
Imports Dart.Net
Imports Dart.Ftp
Imports System.Security.Cryptography.X509Certificates
Imports nsoftware.SecureBlackbox

Partial Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

#Region "Methods"

    Private Sub InitCheckboxLists()
        Try
            Me.chkKEX.Items.Clear()
            For Each KEX As String In KEXlist
                Dim item As New KryptonListItem
                ' Keeps only the text before the first colon, so "name:rest" shows as "name"; an
                ' entry with no colon shows whole.
                item.ShortText = KEX.Split(":"c)(0)
                Me.chkKEX.Items.Add(item)
            Next

            Me.chkEnc.Items.Clear()
            For Each Enc As String In ENClist
                Dim item As New KryptonListItem
                item.ShortText = Enc.Split(":"c)(0)
                Me.chkEnc.Items.Add(item)
            Next

            Me.chkMAC.Items.Clear()
            For Each MAC As String In MAClist
                Dim item As New KryptonListItem
                item.ShortText = MAC.Split(":"c)(0)
                Me.chkMAC.Items.Add(item)
            Next

            Me.chkPK.Items.Clear()
            For Each PK As String In PKlist
                Dim item As New KryptonListItem
                item.ShortText = PK.Split(":"c)(0)
                Me.chkPK.Items.Add(item)
            Next
        Catch ex As Exception
            ' A failure part-way leaves the lists filled only up to the failing entry.
            MessageBox.Show(ex.Message, "InitCheckboxLists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SetDefaultKEX()
        Try
            ' Unchecks every item first, so only the defaults end up checked.
            For I As Integer = 0 To Me.chkKEX.Items.Count - 1
                Me.chkKEX.SetItemChecked(I, False)
            Next
            ' Defaults are 1-based positions, so a value of 1 checks item 0. A value out of range
            ' throws, leaving earlier defaults checked and later ones unapplied.
            For Each CIP As Integer In defaultKEX
                Me.chkKEX.SetItemChecked(CIP - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultKEX", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SetDefaultENC()
        Try
            For I As Integer = 0 To Me.chkEnc.Items.Count - 1
                Me.chkEnc.SetItemChecked(I, False)
            Next
            For Each CIP As Integer In defaultENC
                Me.chkEnc.SetItemChecked(CIP - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultENC", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SetDefaultMAC()
        Try
            For I As Integer = 0 To Me.chkMAC.Items.Count - 1
                Me.chkMAC.SetItemChecked(I, False)
            Next
            For Each CIP As Integer In defaultMAC
                Me.chkMAC.SetItemChecked(CIP - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultMAC", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

End Class
