' Lets the user pick a server address and maintain a list of servers saved in servers.dat in the
' application's startup folder. On load the file is read into an in-memory collection, and each
' entry is shown as a list item whose short text, "name" or "name:port", also serves as the key
' for finding that entry again. Add, edit and remove change the collection and the list together,
' but the file is rewritten only by SaveServers. The OK, Enter, localhost, double-click and
' save-and-close paths call SaveServers, which then asks the main form to refresh its remote
' server list. The chosen address is handed back in lSelectedServer when the dialog closes with
' OK.
Imports System.IO
Imports System.Text

Public Class frmConnect

    ''' <summary>
    ''' Holds the chosen address as "name" or "name:port". It is set only on the OK paths, so after
    ''' a Cancel it keeps its earlier value.
    ''' </summary>
    Friend lSelectedServer As String = ""
    ''' <summary>
    ''' A 1-based VB Collection of clsServer kept in step with listServers.Items. Entries are paired
    ''' with list items by display text, not by index.
    ''' </summary>
    Private lServers As New Collection

    ''' <summary>
    ''' The handlers are attached to the inner ListBox of the Krypton list, because that is where
    ''' these events are raised. Any error while building the list is ignored, and the cursor is
    ''' reset whatever happens.
    ''' </summary>
    Private Sub frmConnect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            AddHandler Me.listServers.ListBox.DoubleClick, AddressOf listServers_DoubleClick
            AddHandler Me.listServers.ListBox.SelectedIndexChanged, AddressOf listServers_SelectedIndexChanged
            LoadServers()
            For Each s As clsServer In lServers
                Dim oListItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                oListItem.ShortText = s.serverName
                ' The port suffix is added only when a port is set. For example, "db01" with port
                ' "8080" shows as "db01:8080". This text is the key that Remove and Edit match
                ' against.
                If s.serverPort <> "" Then
                    oListItem.ShortText &= ":" & s.serverPort
                End If
                oListItem.LongText = "(" & s.serverDescription & ")"
                oListItem.Image = picServer.Image
                listServers.Items.Add(oListItem)
            Next
        Catch ex As Exception
        Finally
            MainCursorDefault()
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the collection with the file's contents. Each non-blank line is split on
    ''' MASTER_SEP_7 into name, description and port, in that order, which is the order SaveServers
    ''' writes them.
    ''' </summary>
    Private Sub LoadServers()
        Try
            lServers = New Collection
            ' If there is no file, the list stays empty.
            If FileExists(Application.StartupPath & "\servers.dat") Then
                ' Encoding.Default is used here and in SaveServers, so text is read back with the
                ' same encoding it was written in.
                Using sr As StreamReader = New StreamReader(Application.StartupPath & "\servers.dat", System.Text.Encoding.Default)
                    Do While Not sr.EndOfStream
                        Dim line As String = sr.ReadLine()
                        If line <> "" Then
                            Dim oServer As New clsServer
                            oServer.serverName = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(0)
                            oServer.serverDescription = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(1)
                            oServer.serverPort = Split(line, MASTER_SEP_7, -1, CompareMethod.Text)(2)
                            lServers.Add(oServer)
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            ' On failure, the servers read before the error stay in lServers.
            MessageBox.Show(ex.Message, "LoadServers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the whole collection. The False argument overwrites the file instead of appending to
    ''' it.
    ''' </summary>
    Private Sub SaveServers()
        Try
            If lServers.Count = 0 Then
                ' An empty list deletes the file rather than leaving an empty one, and LoadServers
                ' treats a missing file as an empty list.
                If FileExists(Application.StartupPath & "\servers.dat") Then File.Delete(Application.StartupPath & "\servers.dat")
            Else
                Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\servers.dat", False, System.Text.Encoding.Default)
                    For Each s As clsServer In lServers
                        sw.WriteLine(s.serverName & MASTER_SEP_7 & s.serverDescription & MASTER_SEP_7 & s.serverPort)
                    Next
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SaveServers", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs in Finally, so the main form refreshes its list even if writing failed.
            frmMain.UpdateRemoteServerList()
        End Try
    End Sub

    ''' <summary>
    ''' The list is saved first, even when no server is entered. With an empty server box the dialog
    ''' beeps and stays open. Otherwise server "db01" and port "" give lSelectedServer "db01".
    ''' </summary>
    Private Sub ClickOK()
        SaveServers()
        If txtServer.Text = "" Then
            Beep()
        Else
            lSelectedServer = txtServer.Text
            If txtPort.Text <> "" Then lSelectedServer &= ":" & txtPort.Text
            ' Setting DialogResult on a modal form closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ClickOK()
    End Sub

    Private Sub txtServer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtServer.KeyPress
        ' Enter in the server box acts as OK. Setting Handled stops the key from being processed
        ' further.
        If e.KeyChar = vbCr Then
            e.Handled = True
            ClickOK()
        End If
    End Sub

    ''' <summary>
    ''' Adds a server from the edit dialog after a duplicate check. The name is compared
    ''' case-insensitively and the port exactly, so "DB01" with no port is rejected when "db01"
    ''' exists, but "db01" with port "81" is allowed.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Using f As New frmEditServer
            If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim bExist As Boolean = False
                For Each s As clsServer In lServers
                    If s.serverName.ToUpper = f.txtServer.Text.ToUpper And s.serverPort = f.txtPort.Text Then
                        MessageBox.Show("Server [" & f.txtServer.Text & "] is already in the list!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        bExist = True
                        Exit For
                    End If
                Next
                If Not bExist Then
                    Dim oServer As New clsServer
                    oServer.serverName = f.txtServer.Text
                    oServer.serverDescription = f.txtDescription.Text
                    oServer.serverPort = f.txtPort.Text
                    lServers.Add(oServer)
                    Dim oListItem As New ComponentFactory.Krypton.Toolkit.KryptonListItem
                    oListItem.ShortText = oServer.serverName
                    If oServer.serverPort <> "" Then
                        oListItem.ShortText &= ":" & oServer.serverPort
                    End If
                    oListItem.LongText = "(" & oServer.serverDescription & ")"
                    oListItem.Image = picServer.Image
                    listServers.Items.Add(oListItem)
                    ' Selecting the new item raises SelectedIndexChanged, which copies it into the
                    ' text boxes. The file is not written until a later SaveServers.
                    listServers.SelectedItem = oListItem
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Saves the list, then splits the display text at the colon to fill the boxes. For example,
    ''' "db01:8080" gives server "db01" and port "8080". The dialog closes with the display text as
    ''' the selection.
    ''' </summary>
    Private Sub listServers_DoubleClick(sender As Object, e As EventArgs)
        If listServers.SelectedItem Is Nothing Then Exit Sub
        SaveServers()
        If listServers.SelectedItem.ShortText.ToString.Contains(":") Then
            txtServer.Text = listServers.SelectedItem.ShortText.ToString.Split(":"c)(0)
            txtPort.Text = listServers.SelectedItem.ShortText.ToString.Split(":"c)(1)
        Else
            txtServer.Text = listServers.SelectedItem.ShortText
            txtPort.Text = ""
        End If
        lSelectedServer = listServers.SelectedItem.ShortText
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Copies the selected entry into the text boxes. Remove and Edit are enabled only while an
    ''' item is selected.
    ''' </summary>
    Private Sub listServers_SelectedIndexChanged(sender As Object, e As EventArgs)
        If listServers.SelectedItem Is Nothing Then
            cmdRemove.Enabled = False
            cmdEdit.Enabled = False
        Else
            If listServers.SelectedItem.ShortText.ToString.Contains(":") Then
                txtServer.Text = listServers.SelectedItem.ShortText.ToString.Split(":"c)(0)
                txtPort.Text = listServers.SelectedItem.ShortText.ToString.Split(":"c)(1)
            Else
                txtServer.Text = listServers.SelectedItem.ShortText
                txtPort.Text = ""
            End If
            cmdRemove.Enabled = True
            cmdEdit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the matching collection entry and then the list item.
    ''' </summary>
    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If listServers.SelectedItem Is Nothing Then Exit Sub
        If MessageBox.Show("Are you sure you want to remove the selected server?", "Remove Server", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            For i As Integer = 1 To lServers.Count
                ' The match is on name and port, so the entry shown is the one removed.
                If (lServers(i).serverName & If(lServers(i).serverPort = "", "", ":" & lServers(i).serverPort)) = listServers.SelectedItem.ShortText.ToString Then
                    lServers.Remove(i)
                    txtServer.Text = ""
                    txtPort.Text = ""
                    ' The For bound was fixed at the old Count, so continuing after a removal
                    ' would index past the end of the shrunken collection.
                    Exit For
                End If
            Next
            listServers.Items.Remove(listServers.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Finds the entry whose name and port match the selected text and opens the editor prefilled
    ''' with it. Cancelling leaves everything unchanged.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If listServers.SelectedItem Is Nothing Then Exit Sub
        Using f As New frmEditServer
            For i As Integer = 1 To lServers.Count
                If (lServers(i).serverName & If(lServers(i).serverPort = "", "", ":" & lServers(i).serverPort)) = listServers.SelectedItem.ShortText.ToString Then
                    f.txtServer.Text = lServers(i).serverName
                    f.txtDescription.Text = lServers(i).serverDescription
                    f.txtPort.Text = lServers(i).serverPort
                    f.Text = "Edit Server"
                    If f.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit For
                    lServers(i).serverName = f.txtServer.Text
                    lServers(i).serverDescription = f.txtDescription.Text
                    lServers(i).serverPort = f.txtPort.Text
                    txtServer.Text = lServers(i).serverName
                    txtPort.Text = lServers(i).serverPort
                    ' The display text is rebuilt from the new name and port so that later Remove
                    ' and Edit lookups still match this entry.
                    listServers.SelectedItem.ShortText = lServers(i).serverName
                    If lServers(i).serverPort <> "" Then
                        listServers.SelectedItem.ShortText &= ":" & lServers(i).serverPort
                    End If
                    listServers.SelectedItem.LongText = "(" & lServers(i).serverDescription & ")"
                    Exit For
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Saves the list and closes with Cancel, so lSelectedServer is not set on this path.
    ''' </summary>
    Private Sub cmdOkSave_Click(sender As Object, e As EventArgs) Handles cmdOkSave.Click
        SaveServers()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' OK can be pressed only when a server name is entered.
    ''' </summary>
    Private Sub txtServer_TextChanged(sender As Object, e As EventArgs) Handles txtServer.TextChanged
        If txtServer.Text = "" Then
            cmdOk.Enabled = False
        Else
            cmdOk.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Goes through ClickOK, so the list is saved and lSelectedServer becomes "localhost".
    ''' </summary>
    Private Sub cmdLocalhost_Click(sender As Object, e As EventArgs) Handles cmdLocalhost.Click
        txtServer.Text = "localhost"
        txtPort.Text = ""
        ClickOK()
    End Sub

    ''' <summary>
    ''' Holds the three fields of one servers.dat line.
    ''' </summary>
    Private Class clsServer
        Public serverName As String
        Public serverPort As String
        Public serverDescription As String
    End Class
End Class
