' Fills four checked list boxes from the KEXlist, ENClist, MAClist and PKlist string collections,
' and resets each box to a default selection. InitCheckboxLists must run before any SetDefault
' method, because the defaults are positions into the items it adds. The list order and the
' default numbers therefore have to stay in step. Each method catches its own exceptions and shows
' them in a warning box titled with its name, so they never reach the caller.
Imports QueryADataset
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Microsoft.Win32

Partial Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    Private Sub InitCheckboxLists()
        ' Add items to the cipher methods
        Try
            ' Clearing first lets this run again without adding duplicate items.
            chkKEX.Items.Clear()
            For Each algo As String In KEXlist
                Dim cmi As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                ' Only the text before the first colon is shown, so "abc:xyz" displays as "abc";
                ' an entry with no colon is shown whole.
                cmi.ShortText = algo.Split(":"c)(0)
                chkKEX.Items.Add(cmi)
            Next
            chkEnc.Items.Clear()
            For Each algo As String In ENClist
                Dim cmi As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                cmi.ShortText = algo.Split(":"c)(0)
                chkEnc.Items.Add(cmi)
            Next
            chkMAC.Items.Clear()
            For Each algo As String In MAClist
                Dim cmi As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                cmi.ShortText = algo.Split(":"c)(0)
                chkMAC.Items.Add(cmi)
            Next
            chkPK.Items.Clear()
            For Each algo As String In PKlist
                Dim cmi As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                cmi.ShortText = algo.Split(":"c)(0)
                chkPK.Items.Add(cmi)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "InitCheckboxLists", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub SetDefaultKEX()
        Try
            Dim i As Integer
            ' Unchecking every item first means only the default positions end up checked.
            For i = 0 To chkKEX.Items.Count - 1
                chkKEX.SetItemChecked(i, False)
            Next
            ' defaultKEX holds 1-based positions, hence rule - 1, so a value of 1 checks the first
            ' item. A value of 0, or one above the item count, throws; the defaults already
            ' applied stay checked and the rest stay unchecked.
            For Each rule As Integer In defaultKEX
                chkKEX.SetItemChecked(rule - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultKEX", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub SetDefaultENC()
        Try
            Dim i As Integer
            For i = 0 To chkEnc.Items.Count - 1
                chkEnc.SetItemChecked(i, False)
            Next
            ' Uses the same 1-based mapping as defaultKEX.
            For Each rule As Integer In defaultENC
                chkEnc.SetItemChecked(rule - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultENC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub SetDefaultMAC()
        Try
            Dim i As Integer
            For i = 0 To chkMAC.Items.Count - 1
                chkMAC.SetItemChecked(i, False)
            Next
            ' Uses the same 1-based mapping as defaultKEX.
            For Each rule As Integer In defaultMAC
                chkMAC.SetItemChecked(rule - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultMAC", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub SetDefaultPK()
        Try
            Dim i As Integer
            For i = 0 To chkPK.Items.Count - 1
                chkPK.SetItemChecked(i, False)
            Next
            ' Uses the same 1-based mapping as defaultKEX.
            For Each rule As Integer In defaultPK
                chkPK.SetItemChecked(rule - 1, True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetDefaultPK", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
