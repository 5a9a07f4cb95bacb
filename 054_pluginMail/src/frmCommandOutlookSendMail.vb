' Provides the dialog for editing an Outlook send-mail command, whose settings live by position in
' the shared gData string array. On load, each slot fills its control, and separator tokens in the
' message become line breaks. OK checks the recipient, then rebuilds gData with twelve slots,
' turning line breaks back into MASTER_SEP_9 before closing with OK. Choosing a version reloads
' that version's profile names from the current user's registry into the profile combo. The small
' pictures beside the fields focus their field and open a shared context menu.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandOutlookSendMail

    ''' <summary>
    ''' Slot 11 must exist or indexing throws. Flags are read with CBool(Integer.Parse), so "1"
    ''' checks a box and "0" clears it, while a non-numeric value throws. Importance starts as
    ''' Normal and is replaced only when slot 7 holds text.
    ''' </summary>
    Private Sub frmCommandOutlookSendMail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' An empty version slot falls back to the first version choice, so the test on the next
        ' line always passes after this.
        If gData(11) = "" Then gData(11) = "Outlook 2010 or earlier"
        If gData(11) <> "" Then cmbVersion.Text = gData(11)

        '   gData(7) = Importance
        cmbImportance.Text = "Normal"

        '   gData(0) = Recipient Name
        txtRecipientName.Text = gData(0)

        '   gData(1) = Subject
        txtSubject.Text = gData(1)

        '   gData(2) = Message body
        If gData(2) <> "" Then txtMessage.Text = gData(2).Replace(MASTER_SEP_9, vbNewLine).Replace(MASTER_SEP_6, vbNewLine)

        '   gData(3) = Attachments
        txtAttachments.Text = gData(3)

        '   gData(4) = Outlook Profile
        If gData(4) <> "" Then cmbOutlookProfile.Text = gData(4)

        '   gData(5) = CC Address
        txtCCaddress.Text = gData(5)

        '   gData(6) = BCC Address
        txtBCCaddress.Text = gData(6)

        '   gData(7) = Importance
        If gData(7) <> "" Then cmbImportance.Text = gData(7)

        '   gData(8) = Read Receipt
        If gData(8) <> "" Then chkReadReceipt.Checked = CBool(Integer.Parse(gData(8)))

        '   gData(9) = Wait for Outlook to quit
        If gData(9) <> "" Then chkWait4Outlook.Checked = CBool(Integer.Parse(gData(9)))

        '   gData(10) = Timeout (in seconds)
        If gData(10) <> "" Then txtTimeout.Text = gData(10)

    End Sub

    ''' <summary>
    ''' Nothing is saved and the dialog stays open while the recipient is empty. Otherwise any
    ''' earlier error mark is cleared first.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        If txtRecipientName.Text = "" Then
            ErrorProvider1.SetError(txtRecipientName, "Recipient address not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRecipientName, "")
        End If
        ' ReDim without Preserve drops the old contents and leaves indices 0 to 11, each of which
        ' is assigned below in the order Load reads them.
        ReDim gData(11)
        gData(0) = txtRecipientName.Text
        gData(1) = txtSubject.Text
        ' This reverses the load step, so each line break becomes MASTER_SEP_9. A body that was
        ' loaded with MASTER_SEP_6 therefore comes back using MASTER_SEP_9.
        gData(2) = txtMessage.Text.Replace(vbNewLine, MASTER_SEP_9)
        gData(3) = txtAttachments.Text
        gData(4) = cmbOutlookProfile.Text
        gData(5) = txtCCaddress.Text
        gData(6) = txtBCCaddress.Text
        gData(7) = cmbImportance.Text
        ' Flags are kept as "1" or "0" so that Load's Integer.Parse can read them back.
        If chkReadReceipt.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        If chkWait4Outlook.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        gData(10) = txtTimeout.Text
        gData(11) = cmbVersion.Text
        ' Setting DialogResult on a modal form closes it and reports OK to the caller, which then
        ' reads gData.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns the subkey names under the profile key of the chosen version, one entry per profile.
    ''' An unmatched version or a missing key gives an empty collection.
    ''' </summary>
    Private Function LoadOutlookProfiles(ByVal strVersion As String) As Collection
        ' retrieve Outlook profiles
        Dim colProfiles As New Collection
        Dim strProfileName As String

        Try

            Select Case strVersion
                Case "Outlook 2010 or earlier"
                    ' "Outlook 2010 or earlier" reads the Windows Messaging Subsystem profile list
                    ' rather than an Office key.
                    Using profiles As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles")
                        If profiles IsNot Nothing Then
                            Dim subKeyNames As Array = profiles.GetSubKeyNames()
                            For Each strProfileName In subKeyNames
                                colProfiles.Add(strProfileName)
                            Next
                        End If
                    End Using

                Case "Outlook 2013", "Outlook 2016"
                    Dim outlookVersion = "15.0"
                    ' The version number picks the Office registry branch: "Outlook 2013" uses
                    ' 15.0 and "Outlook 2016" uses 16.0.
                    If strVersion = "Outlook 2016" Then outlookVersion = "16.0"
                    Using profiles As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Office\" & outlookVersion & "\Outlook\Profiles")
                        If profiles IsNot Nothing Then
                            Dim subKeyNames As Array = profiles.GetSubKeyNames()
                            For Each strProfileName In subKeyNames
                                colProfiles.Add(strProfileName)
                            Next
                        End If
                    End Using
            End Select

        Catch ex As Exception
            ' After a registry error a message is shown, and the profiles collected so far are
            ' still returned.
            MessageBox.Show(">>> ERROR in LoadOutlookProfiles: " & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try

        Return colProfiles
    End Function

    Private Sub chkWait4Outlook_CheckedChanged(sender As System.Object, e As EventArgs) Handles chkWait4Outlook.CheckedChanged
        ' The timeout controls are usable only while waiting for Outlook to quit is checked.
        picTimeout.Enabled = chkWait4Outlook.Checked
        txtTimeout.Enabled = chkWait4Outlook.Checked
        lblSec.Enabled = chkWait4Outlook.Checked
    End Sub

    Private Sub cmdBrowseAttachments_Click(sender As System.Object, e As EventArgs) Handles cmdBrowseAttachments.Click
        With OpenFileDialog1
            ' Only a non-empty path with no invalid characters is split, because GetDirectoryName
            ' throws on invalid path characters. Otherwise the dialog opens with no file name.
            If txtAttachments.Text <> "" And txtAttachments.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(txtAttachments.Text)
                .FileName = System.IO.Path.GetFileName(txtAttachments.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtAttachments.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picAttachments_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picAttachments.MouseDown
        txtAttachments.Focus()
        ' The shared context menu opens at the click point, relative to the picture that was
        ' clicked.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBCCaddress_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picBCCaddress.MouseDown
        txtBCCaddress.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picCCaddress_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picCCaddress.MouseDown
        txtCCaddress.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picImportance_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picImportance.MouseDown
        With cmbImportance
            ' The text selection is saved and put back after Focus, so the menu works on the
            ' user's earlier selection in the combo.
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picMessage_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picMessage.MouseDown
        txtMessage.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picProfile_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picProfile.MouseDown
        ' As for importance, the profile combo's selection survives the focus change.
        With cmbOutlookProfile
            Dim intSelectionStart As Integer = .SelectionStart
            Dim intSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = intSelectionStart
            .SelectionLength = intSelectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRecipientName_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picRecipientName.MouseDown
        txtRecipientName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSubject_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picSubject.MouseDown
        txtSubject.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As System.Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmbVersion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVersion.SelectedIndexChanged
        ' Old names are cleared first so that profiles from another version do not pile up in the
        ' list.
        cmbOutlookProfile.Items.Clear()
        For Each strProfile As String In LoadOutlookProfiles(cmbVersion.Text)
            cmbOutlookProfile.Items.Add(strProfile)
        Next
    End Sub

End Class
