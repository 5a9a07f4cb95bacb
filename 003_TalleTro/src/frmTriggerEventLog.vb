' Edits an event-log trigger's settings, which are held as one delimited string in setupData. On
' load, each of the five combo boxes gets every variable name wrapped in angle brackets, first
' from gVariables and then from gVariablesShared. If the caller set setupData before showing the
' form, the string is split on MASTER_SEP_5 to restore the controls. OK checks the selections,
' rebuilds the string in the same eight-field layout and closes with OK, so the caller can read
' setupData back.
Option Explicit On

Public Class frmTriggerEventLog


    ''' <summary>
    ''' Eight fields separated by MASTER_SEP_5: three log flag digits, five event type flag digits,
    ''' the source name text, then the texts of the log name, event type, source name, user name and
    ''' data combos. An empty string leaves every control at its default.
    ''' </summary>
    Public setupData As String = ""

    Private Sub frmTriggerEventLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            ' Both lists feed all five combos, so every combo offers the same choices, with local
            ' variables listed before shared ones.
            If gVariables IsNot Nothing Then
                For Each xItem In gVariables
                    cmbLogName.Items.Add("<" & xItem.varName & ">")
                    cmbEventType.Items.Add("<" & xItem.varName & ">")
                    cmbSourceName.Items.Add("<" & xItem.varName & ">")
                    cmbUserName.Items.Add("<" & xItem.varName & ">")
                    cmbData.Items.Add("<" & xItem.varName & ">")
                Next
            End If

            If gVariablesShared IsNot Nothing Then
                For Each xItem In gVariablesShared
                    cmbLogName.Items.Add("<" & xItem.varName & ">")
                    cmbEventType.Items.Add("<" & xItem.varName & ">")
                    cmbSourceName.Items.Add("<" & xItem.varName & ">")
                    cmbUserName.Items.Add("<" & xItem.varName & ">")
                    cmbData.Items.Add("<" & xItem.varName & ">")
                Next
            End If


            If setupData <> "" Then
                ' CompareMethod.Text matches the separator without regard to case. Indexes 0 to 7
                ' are read below, so a string with fewer fields throws and the empty Catch leaves
                ' the later controls unset.
                Dim sPart() As String = Split(setupData, MASTER_SEP_5, , CompareMethod.Text)

                If sPart(0) <> "" Then
                    ' Each character is "0" or "1", turned into a Boolean by CBool. For example,
                    ' "101" checks Application and System and clears Security.
                    chkApplication.Checked = CBool(sPart(0).Substring(0, 1))
                    chkSecurity.Checked = CBool(sPart(0).Substring(1, 1))
                    chkSystem.Checked = CBool(sPart(0).Substring(2, 1))
                End If

                If sPart(1) <> "" Then
                    chkTypeInformation.Checked = CBool(sPart(1).Substring(0, 1))
                    chkTypeWarning.Checked = CBool(sPart(1).Substring(1, 1))
                    chkTypeError.Checked = CBool(sPart(1).Substring(2, 1))
                    chkTypeAuditSuccess.Checked = CBool(sPart(1).Substring(3, 1))
                    chkTypeAuditFailure.Checked = CBool(sPart(1).Substring(4, 1))
                End If

                txtSourceName.Text = sPart(2)


                If sPart(3) <> "" Then
                    ' A saved combo value is restored only if it matches one of the bracketed
                    ' variable names loaded above; otherwise that combo stays blank.
                    If cmbLogName.Items.Contains(sPart(3)) Then
                        cmbLogName.Text = sPart(3)
                    End If
                End If

                If sPart(4) <> "" Then
                    If cmbEventType.Items.Contains(sPart(4)) Then
                        cmbEventType.Text = sPart(4)
                    End If
                End If

                If sPart(5) <> "" Then
                    If cmbSourceName.Items.Contains(sPart(5)) Then
                        cmbSourceName.Text = sPart(5)
                    End If
                End If

                If sPart(6) <> "" Then
                    If cmbUserName.Items.Contains(sPart(6)) Then
                        cmbUserName.Text = sPart(6)
                    End If
                End If

                If sPart(7) <> "" Then
                    If cmbData.Items.Contains(sPart(7)) Then
                        cmbData.Text = sPart(7)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try

            ' Both checks exit before setupData is touched, so a failed check keeps the dialog
            ' open with the earlier string intact.
            If Not chkApplication.Checked And
               Not chkSecurity.Checked And
               Not chkSystem.Checked Then

                MessageBox.Show("You must select at least one Log!", "No Log Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Not chkTypeInformation.Checked And
                Not chkTypeWarning.Checked And
                Not chkTypeError.Checked And
                Not chkTypeAuditSuccess.Checked And
                Not chkTypeAuditFailure.Checked Then

                MessageBox.Show("You must select at least one Event Type!", "No Event Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Flags are written in the same order the Load handler reads them. For example,
            ' Application and System with Warning and Error checked start the string as "101",
            ' separator, "01100", separator.
            setupData = ""

            If chkApplication.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkSecurity.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkSystem.Checked Then
                setupData &= "1" & MASTER_SEP_5
            Else
                setupData &= "0" & MASTER_SEP_5
            End If

            If chkTypeInformation.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkTypeWarning.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkTypeError.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkTypeAuditSuccess.Checked Then
                setupData &= "1"
            Else
                setupData &= "0"
            End If

            If chkTypeAuditFailure.Checked Then
                setupData &= "1" & MASTER_SEP_5
            Else
                setupData &= "0" & MASTER_SEP_5
            End If

            ' The source name is free text. If it contains MASTER_SEP_5, the split on reload
            ' yields extra parts and the later fields shift.
            setupData &= txtSourceName.Text & MASTER_SEP_5

            setupData &= cmbLogName.Text & MASTER_SEP_5
            setupData &= cmbEventType.Text & MASTER_SEP_5
            setupData &= cmbSourceName.Text & MASTER_SEP_5
            setupData &= cmbUserName.Text & MASTER_SEP_5
            ' No separator follows the last field, so splitting yields exactly eight parts.
            setupData &= cmbData.Text

            ' Setting DialogResult closes the form when it is shown modally.
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picSourceName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSourceName.MouseDown
        txtSourceName.Focus()
        ' The text box gets focus before the menu from ManagerContextPopupMenu opens at the click
        ' point on the picture box.
        modManagerCommon.ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Only the five combo selections are cleared; the checkboxes and the source name text keep
    ''' their values.
    ''' </summary>
    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        cmbData.SelectedItem = Nothing
        cmbEventType.SelectedItem = Nothing
        cmbLogName.SelectedItem = Nothing
        cmbSourceName.SelectedItem = Nothing
        cmbUserName.SelectedItem = Nothing
    End Sub
End Class
