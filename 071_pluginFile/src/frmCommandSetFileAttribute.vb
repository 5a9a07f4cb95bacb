''' <summary>
''' Edits one file-attribute and timestamp command held in the gData string array, which must have
''' at least thirteen elements when the form loads: index 0 is the path, 1 to 5 are the Normal,
''' ReadOnly, Hidden, System and Archive flags as "1" or "0", 6 is the attribute mode, 7 and 8
''' enable each section, 9 is the time mode, 10 the timestamp text, and 11 and 12 pick creation and
''' modified times. Load copies gData into the controls, and the CheckedChanged handlers keep
''' dependent controls in step. OK rebuilds gData from the controls and returns DialogResult.OK,
''' while Cancel returns without touching gData.
''' </summary>
Friend Class frmCommandSetFileAttribute

    Private Sub frmCommandSetFileAttribute_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Startup Informations
        txtSourcefile.Text = gData(0)

        If gData(1) <> "" Then chkNormal.Checked = Integer.Parse(gData(1))
        If gData(2) <> "" Then chkReadonly.Checked = Integer.Parse(gData(2))
        If gData(3) <> "" Then chkHidden.Checked = Integer.Parse(gData(3))
        If gData(4) <> "" Then chkSystem.Checked = Integer.Parse(gData(4))
        If gData(5) <> "" Then chkArchive.Checked = Integer.Parse(gData(5))

        ' An empty or unknown attribute mode falls back to absolute.
        Select Case gData(6)

            Case "ABSOLUTE"

                optAttributeAbsolute.Checked = True

            Case "ADD"

                optAttributeAdd.Checked = True

            Case "REMOVE"

                optAttributeSubtract.Checked = True

            Case Else

                optAttributeAbsolute.Checked = True

        End Select

        If gData(7) <> "" Then chkEnableAttributes.Checked = Integer.Parse(gData(7))

        If gData(8) <> "" Then chkEnableTimestamp.Checked = Integer.Parse(gData(8))

        ' There is no Case Else here, so an empty or unknown time mode leaves the options as the
        ' form starts them.
        Select Case gData(9)

            Case "ABSOLUTE"

                optTimeAbsolute.Checked = True

            Case "RELATIVE"

                optTimeRelative.Checked = True

            Case "TOUCH"

                optTimeTouch.Checked = True

        End Select

        ' This must stay after the time-mode Select, because checking optTimeAbsolute or
        ' optTimeRelative blanks txtTimestamp in their handlers.
        txtTimestamp.Text = gData(10)

        If gData(11) <> "" Then chkSetCreation.Checked = Integer.Parse(gData(11))

        If gData(12) <> "" Then chkSetModified.Checked = Integer.Parse(gData(12))

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' An empty path keeps the dialog open and flags the box, and a later valid OK clears the
        ' flag.
        If txtSourcefile.Text = "" Then

            ErrorProvider1.SetError(txtSourcefile, "Sourcefile not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtSourcefile, "")

        End If

        ' ReDim without Preserve builds a new thirteen-element array, so every slot is rewritten
        ' below and nothing from the loaded values survives.
        ReDim gData(12)
        gData(0) = txtSourcefile.Text

        If chkNormal.Checked Then

            gData(1) = "1"

        Else

            gData(1) = "0"

        End If

        If chkReadonly.Checked Then

            gData(2) = "1"

        Else

            gData(2) = "0"

        End If

        If chkHidden.Checked Then

            gData(3) = "1"

        Else

            gData(3) = "0"

        End If

        If chkSystem.Checked Then

            gData(4) = "1"

        Else

            gData(4) = "0"

        End If

        If chkArchive.Checked Then

            gData(5) = "1"

        Else

            gData(5) = "0"

        End If

        ' Only three options exist, so anything not absolute or add is stored as "REMOVE", the
        ' value Load maps back to optAttributeSubtract.
        If optAttributeAbsolute.Checked Then

            gData(6) = "ABSOLUTE"

        ElseIf optAttributeAdd.Checked Then

            gData(6) = "ADD"

        Else

            gData(6) = "REMOVE"

        End If

        If chkEnableAttributes.Checked = True Then

            gData(7) = "1"

        Else

            gData(7) = "0"

        End If

        If chkEnableTimestamp.Checked = True Then

            gData(8) = "1"

        Else

            gData(8) = "0"

        End If

        ' Anything not absolute or relative is stored as "TOUCH".
        If optTimeAbsolute.Checked Then

            gData(9) = "ABSOLUTE"

        ElseIf optTimeRelative.Checked Then

            gData(9) = "RELATIVE"

        Else

            gData(9) = "TOUCH"

        End If

        ' The text is stored as typed. In touch mode the box is only hidden, so it can still carry
        ' text entered under another mode.
        gData(10) = txtTimestamp.Text

        If chkSetCreation.Checked = True Then

            gData(11) = "1"

        Else

            gData(11) = "0"

        End If

        If chkSetModified.Checked = True Then

            gData(12) = "1"

        Else

            gData(12) = "0"

        End If

        DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub chkEnableAttributes_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableAttributes.CheckedChanged

        navAttributes.Enabled = chkEnableAttributes.Checked

    End Sub

    Private Sub chkEnableTimestamp_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableTimestamp.CheckedChanged

        navTimestamp.Enabled = chkEnableTimestamp.Checked

    End Sub

    ''' <summary>
    ''' Checking or unchecking Normal clears the other four attributes. Checking it also locks them,
    ''' so Normal is never saved together with another attribute chosen while Normal is checked.
    ''' </summary>
    Private Sub chkNormal_CheckedChanged(sender As Object, e As EventArgs) Handles chkNormal.CheckedChanged

        chkHidden.Enabled = Not chkNormal.Checked
        chkSystem.Enabled = Not chkNormal.Checked
        chkReadonly.Enabled = Not chkNormal.Checked
        chkArchive.Enabled = Not chkNormal.Checked

        chkHidden.Checked = False
        chkSystem.Checked = False
        chkReadonly.Checked = False
        chkArchive.Checked = False

    End Sub

    ''' <summary>
    ''' Normal can be picked only in absolute mode, and the add and remove handlers below disable it
    ''' without unchecking it.
    ''' </summary>
    Private Sub optAttributeAbsolute_CheckedChanged(sender As Object, e As EventArgs) Handles optAttributeAbsolute.CheckedChanged

        chkNormal.Enabled = True

    End Sub

    Private Sub optAttributeAdd_CheckedChanged(sender As Object, e As EventArgs) Handles optAttributeAdd.CheckedChanged

        chkNormal.Enabled = False

    End Sub

    Private Sub optAttributeSubtract_CheckedChanged(sender As Object, e As EventArgs) Handles optAttributeSubtract.CheckedChanged

        chkNormal.Enabled = False

    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1

            ' The plain And evaluates both sides, which is harmless here because IndexOfAny on an
            ' empty string returns -1. A path with no invalid characters seeds the dialog's folder
            ' and file name.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then

                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)

            Else

                .FileName = ""

            End If

            If .ShowDialog = DialogResult.OK Then txtSourcefile.Text = .FileName

        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub optTimeAbsolute_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeAbsolute.CheckedChanged

        ' Each time-mode switch relabels the input, sets the expected format in the tooltip and
        ' info line, and empties the box so text from another mode is not reused.
        lblTimestampOption.Text = "Timestamp :"
        ToolTip1.SetToolTip(txtTimestamp, "dd-mmm-yyyy hh:mm")
        lblInfo.Text = "Timestamp format: dd-mmm-yyyy hh:mm"
        txtTimestamp.Text = ""

        lblTimestampOption.Visible = True
        picTimestamp.Visible = True
        txtTimestamp.Visible = True

    End Sub

    Private Sub optTimeRelative_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeRelative.CheckedChanged

        lblTimestampOption.Text = "Offset (+/-) :"
        ToolTip1.SetToolTip(txtTimestamp, "Offset in hour(s)")
        lblInfo.Text = "Offset in hour(s)"
        txtTimestamp.Text = ""

        lblTimestampOption.Visible = True
        picTimestamp.Visible = True
        txtTimestamp.Visible = True

    End Sub

    Private Sub optTimeTouch_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeTouch.CheckedChanged

        ' Touch needs no value, so the input is hidden, but its text is kept.
        lblInfo.Text = ""
        ToolTip1.SetToolTip(txtTimestamp, "")

        lblTimestampOption.Visible = False
        picTimestamp.Visible = False
        txtTimestamp.Visible = False

    End Sub

    Private Sub picTimestamp_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimestamp.MouseDown

        txtTimestamp.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
