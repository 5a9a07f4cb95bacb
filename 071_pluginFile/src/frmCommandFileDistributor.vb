' Edits one command's settings, a source file plus up to ten target directories, held in the
' shared string array gData: a mode word at index 0, one packed record per directory tab at 1 to
' 10, and single options at 11 to 19. On load it first fills the eleven variable boxes from the
' local and shared variable collections, then unpacks gData into the controls. On OK it validates
' the inputs, replaces gData with a fresh array built from the controls, and closes with OK.
' Directory records are fields joined by ">|<". Cancel leaves gData untouched.
Partial Friend Class frmCommandFileDistributor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the variable lists (the cycle variable and the ten save variables) with the local
    ''' variables, then the shared ones, each as "<name>".
    ''' </summary>
    Private Sub LoadVariables()
        ' Any exception in the loops ends the fill silently, so boxes already filled keep their
        ' items and the remaining ones stay cleared.
        Try
            ' Every box gets the same list, the cycle variable box first and then save boxes 1 to
            ' 10.
            For Each cmb As KryptonComboBox In {cmbVarName, cmbSave1, cmbSave2, cmbSave3, cmbSave4, cmbSave5, cmbSave6, cmbSave7, cmbSave8, cmbSave9, cmbSave10}
                ' Clearing first makes repeated calls from RefreshVariables rebuild each list
                ' instead of adding duplicates.
                cmb.Items.Clear()
                ' The array order fixes the list order: local names come before shared ones, and a
                ' name present in both collections appears twice.
                For Each oVariables As Collection In {gVariables, gVariablesShared}
                    ' A missing collection is skipped, so with no shared variables only the local
                    ' ones are listed.
                    If oVariables Is Nothing Then Continue For
                    For Each calcVariable As clsVariable In oVariables
                        ' The angle brackets are part of each item, so names stored in gData carry
                        ' them too; variable x is listed and saved as "<x>".
                        cmb.Items.Add("<" & calcVariable.varName & ">")
                    Next
                Next
            Next
        Catch ex As Exception
            'skip
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds all eleven lists while keeping the current choices where those variables still
    ''' exist. Errors are swallowed, as in LoadVariables.
    ''' </summary>
    Private Sub RefreshVariables()
        Try
            ' The texts are read before LoadVariables clears and refills the items, because that
            ' reload can change what each box shows.
            Dim sVar As String = cmbVarName.Text
            Dim sVarX As String = cmbSave1.Text
            Dim sVarY As String = cmbSave2.Text
            Dim sVarZ As String = cmbSave3.Text
            Dim sVarA As String = cmbSave4.Text
            Dim sVarB As String = cmbSave5.Text
            Dim sVarC As String = cmbSave6.Text
            Dim sVarD As String = cmbSave7.Text
            Dim sVarE As String = cmbSave8.Text
            Dim sVarF As String = cmbSave9.Text
            Dim sVarG As String = cmbSave10.Text

            Call LoadVariables()
            ' A saved choice is put back only if it is nonempty and still in the new list, so a
            ' variable removed since the last fill is not restored.
            If sVar <> "" And cmbVarName.Items.Contains(sVar) Then cmbVarName.Text = sVar
            If sVarX <> "" And cmbSave1.Items.Contains(sVarX) Then cmbSave1.Text = sVarX
            If sVarY <> "" And cmbSave2.Items.Contains(sVarY) Then cmbSave2.Text = sVarY
            If sVarZ <> "" And cmbSave3.Items.Contains(sVarZ) Then cmbSave3.Text = sVarZ
            If sVarA <> "" And cmbSave4.Items.Contains(sVarA) Then cmbSave4.Text = sVarA
            If sVarB <> "" And cmbSave5.Items.Contains(sVarB) Then cmbSave5.Text = sVarB
            If sVarC <> "" And cmbSave6.Items.Contains(sVarC) Then cmbSave6.Text = sVarC
            If sVarD <> "" And cmbSave7.Items.Contains(sVarD) Then cmbSave7.Text = sVarD
            If sVarE <> "" And cmbSave8.Items.Contains(sVarE) Then cmbSave8.Text = sVarE
            If sVarF <> "" And cmbSave9.Items.Contains(sVarF) Then cmbSave9.Text = sVarF
            If sVarG <> "" And cmbSave10.Items.Contains(sVarG) Then cmbSave10.Text = sVarG
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns the packed gData strings back into control states. LoadVariables runs first so the
    ''' Contains checks below can match stored variable names.
    ''' </summary>
    Private Sub frmCommandFileDistributor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call LoadVariables()

        Dim sSplit() As String

        ' Index 0 holds the mode word. Anything unrecognised, including an empty string, selects
        ' the same option as NUMFILES.
        Select Case gData(0)
            Case "NUMFILES"
                optNumFiles.Checked = True
            Case "FILESIZE"
                optFilesize.Checked = True
            Case "CYCLE"
                optCycle.Checked = True
            Case Else
                optNumFiles.Checked = True
        End Select

        'data 1
        If gData(1) <> "" Then
            ' Record layout: enable flag, directory, include flag, then optionally a save flag and
            ' a save variable. Example: "1>|<C:\out>|<0>|<1>|<<x>" splits into "1", "C:\out", "0",
            ' "1", "<x>". The name's own "<" comes after the separator, so the split leaves the
            ' name intact.
            sSplit = Split(gData(1), ">|<")
            ' Integer.Parse followed by CBool turns "0" into False and any other integer into
            ' True.
            chkEnable1.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir1.Text = sSplit(1)
            chkInclude1.Checked = CBool(Integer.Parse(sSplit(2)))

            ' A record with only three fields leaves the save checkbox and save box as they are.
            ' With more than three fields, indices 3 and 4 are both read, so such a record needs
            ' five fields.
            If sSplit.Length > 3 Then
                ' This flag is converted straight from the string, without Integer.Parse; "1"
                ' still gives True and "0" gives False.
                chkEnableSave1.Checked = CBool(sSplit(3))
                ' The save variable is selected only if LoadVariables listed it. Otherwise the box
                ' keeps whatever it showed after loading.
                If cmbSave1.Items.Contains(sSplit(4)) Then cmbSave1.Text = sSplit(4)
            End If
        End If

        'data 2
        If gData(2) <> "" Then
            ' Same layout and rules as record 1, applied to the second tab's controls.
            sSplit = Split(gData(2), ">|<")
            chkEnable2.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir2.Text = sSplit(1)
            chkInclude2.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave2.Checked = CBool(sSplit(3))
                If cmbSave2.Items.Contains(sSplit(4)) Then cmbSave2.Text = sSplit(4)
            End If
        End If

        'data 3
        If gData(3) <> "" Then
            sSplit = Split(gData(3), ">|<")
            chkEnable3.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir3.Text = sSplit(1)
            chkInclude3.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave3.Checked = CBool(sSplit(3))
                If cmbSave3.Items.Contains(sSplit(4)) Then cmbSave3.Text = sSplit(4)
            End If
        End If

        'data 4
        If gData(4) <> "" Then
            sSplit = Split(gData(4), ">|<")
            chkEnable4.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir4.Text = sSplit(1)
            chkInclude4.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave4.Checked = CBool(sSplit(3))
                If cmbSave4.Items.Contains(sSplit(4)) Then cmbSave4.Text = sSplit(4)
            End If
        End If

        'data 5
        If gData(5) <> "" Then
            sSplit = Split(gData(5), ">|<")
            chkEnable5.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir5.Text = sSplit(1)
            chkInclude5.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave5.Checked = CBool(sSplit(3))
                If cmbSave5.Items.Contains(sSplit(4)) Then cmbSave5.Text = sSplit(4)
            End If
        End If

        'data 6
        If gData(6) <> "" Then
            sSplit = Split(gData(6), ">|<")
            chkEnable6.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir6.Text = sSplit(1)
            chkInclude6.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave6.Checked = CBool(sSplit(3))
                If cmbSave6.Items.Contains(sSplit(4)) Then cmbSave6.Text = sSplit(4)
            End If
        End If

        'data 7
        If gData(7) <> "" Then
            sSplit = Split(gData(7), ">|<")
            chkEnable7.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir7.Text = sSplit(1)
            chkInclude7.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave7.Checked = CBool(sSplit(3))
                If cmbSave7.Items.Contains(sSplit(4)) Then cmbSave7.Text = sSplit(4)
            End If
        End If

        'data 8
        If gData(8) <> "" Then
            sSplit = Split(gData(8), ">|<")
            chkEnable8.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir8.Text = sSplit(1)
            chkInclude8.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave8.Checked = CBool(sSplit(3))
                If cmbSave8.Items.Contains(sSplit(4)) Then cmbSave8.Text = sSplit(4)
            End If
        End If

        'data 9
        If gData(9) <> "" Then
            sSplit = Split(gData(9), ">|<")
            chkEnable9.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir9.Text = sSplit(1)
            chkInclude9.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave9.Checked = CBool(sSplit(3))
                If cmbSave9.Items.Contains(sSplit(4)) Then cmbSave9.Text = sSplit(4)
            End If
        End If

        'data 10
        If gData(10) <> "" Then
            sSplit = Split(gData(10), ">|<")
            chkEnable10.Checked = CBool(Integer.Parse(sSplit(0)))
            txtDir10.Text = sSplit(1)
            chkInclude10.Checked = CBool(Integer.Parse(sSplit(2)))

            If sSplit.Length > 3 Then
                chkEnableSave10.Checked = CBool(sSplit(3))
                If cmbSave10.Items.Contains(sSplit(4)) Then cmbSave10.Text = sSplit(4)
            End If
        End If

        ' Indices 11, 13, 15, 16 and 17 are "0"/"1" flags, parsed like the record flags. An empty
        ' entry leaves its checkbox unchanged.
        If gData(11) <> "" Then chkSaveVar.Checked = CBool(Integer.Parse(gData(11)))
        ' The cycle variable name is restored only if it is still in the list.
        If gData(12) <> "" Then If cmbVarName.Items.Contains(gData(12)) Then cmbVarName.Text = gData(12)
        If gData(13) <> "" Then chkMove.Checked = CBool(Integer.Parse(gData(13)))

        ' The source file path is copied as it is, even when empty.
        txtSourcefile.Text = gData(14)

        If gData(15) <> "" Then chkOverwrite.Checked = CBool(Integer.Parse(gData(15)))

        If gData(16) <> "" Then chkSmartDetection.Checked = CBool(Integer.Parse(gData(16)))

        If gData(17) <> "" Then chkExclude.Checked = CBool(Integer.Parse(gData(17)))

        ' Exclude time and ping timeout are kept as raw text here; only cmdOk_Click checks that
        ' they are numeric.
        If gData(18) <> "" Then txtExcludeTime.Text = gData(18)

        If gData(19) <> "" Then txtPingTimeout.Text = gData(19)

    End Sub

    ''' <summary>
    ''' Validates first, then rewrites gData and closes with OK. A failed check marks that control
    ''' through ErrorProvider1 and exits, leaving gData unchanged and the dialog open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        ' The timeout must be numeric only while smart detection is on. IsNumeric also accepts
        ' decimals such as "2.5".
        If chkSmartDetection.Checked = True Then
            If Not IsNumeric(txtPingTimeout.Text) Then
                ErrorProvider1.SetError(txtPingTimeout, "Timeout not properly configured!")
                Exit Sub
            Else
                ' Clearing the error on success removes a marker left by an earlier failed click.
                ErrorProvider1.SetError(txtPingTimeout, "")
            End If
        Else
            ErrorProvider1.SetError(txtPingTimeout, "")
        End If

        ' Exclude time gets the same check, applied only when exclusion is on.
        If chkExclude.Checked = True Then
            If Not IsNumeric(txtExcludeTime.Text) Then
                ErrorProvider1.SetError(txtExcludeTime, "Exclude-time not properly configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtExcludeTime, "")
            End If
        Else
            ErrorProvider1.SetError(txtExcludeTime, "")
        End If

        ' Each enabled tab needs a nonempty directory. Checks run from tab 1 to tab 10 and stop at
        ' the first blank one, so only that tab is marked.
        If chkEnable1.Checked = True Then
            If txtDir1.Text = "" Then
                ErrorProvider1.SetError(txtDir1, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir1, "")
            End If
        Else
            ' A disabled tab may keep a blank directory; any old marker on it is cleared.
            ErrorProvider1.SetError(txtDir1, "")
        End If

        If chkEnable2.Checked = True Then
            If txtDir2.Text = "" Then
                ErrorProvider1.SetError(txtDir2, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir2, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir2, "")
        End If

        If chkEnable3.Checked = True Then
            If txtDir3.Text = "" Then
                ErrorProvider1.SetError(txtDir3, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir3, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir3, "")
        End If

        If chkEnable4.Checked = True Then
            If txtDir4.Text = "" Then
                ErrorProvider1.SetError(txtDir4, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir4, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir4, "")
        End If

        If chkEnable5.Checked = True Then
            If txtDir5.Text = "" Then
                ErrorProvider1.SetError(txtDir5, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir5, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir5, "")
        End If

        If chkEnable6.Checked = True Then
            If txtDir6.Text = "" Then
                ErrorProvider1.SetError(txtDir6, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir6, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir6, "")
        End If

        If chkEnable7.Checked = True Then
            If txtDir7.Text = "" Then
                ErrorProvider1.SetError(txtDir7, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir7, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir7, "")
        End If

        If chkEnable8.Checked = True Then
            If txtDir8.Text = "" Then
                ErrorProvider1.SetError(txtDir8, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir8, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir8, "")
        End If

        If chkEnable9.Checked = True Then
            If txtDir9.Text = "" Then
                ErrorProvider1.SetError(txtDir9, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir9, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir9, "")
        End If

        If chkEnable10.Checked = True Then
            If txtDir10.Text = "" Then
                ErrorProvider1.SetError(txtDir10, "Directory not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtDir10, "")
            End If
        Else
            ErrorProvider1.SetError(txtDir10, "")
        End If

        ' ReDim without Preserve replaces gData with a new 20-element array (indices 0 to 19), so
        ' every entry is rebuilt from the controls below. This line is reached only after all
        ' checks pass.
        ReDim gData(19)

        ' When neither NUMFILES nor CYCLE is checked, the mode saved is FILESIZE.
        If optNumFiles.Checked = True Then
            gData(0) = "NUMFILES"
        ElseIf optCycle.Checked = True Then
            gData(0) = "CYCLE"
        Else
            gData(0) = "FILESIZE"
        End If

        ' Every record is written with all five fields, even for a disabled tab, so its directory
        ' and settings come back on the next load. Example: enabled, "D:\a", include off, save on,
        ' save box "<n>" gives "1>|<D:\a>|<0>|<1>|<<n>".
        If chkEnable1.Checked = True Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        gData(1) &= ">|<" & txtDir1.Text & ">|<"
        If chkInclude1.Checked = True Then
            gData(1) &= "1"
        Else
            gData(1) &= "0"
        End If
        If chkEnableSave1.Checked = True Then
            gData(1) &= ">|<1>|<"
        Else
            gData(1) &= ">|<0>|<"
        End If
        ' The save box text is appended whether or not saving is enabled. An empty box leaves an
        ' empty fifth field, which still satisfies the five-field rule of the load handler.
        gData(1) &= cmbSave1.Text

        ' Built exactly like record 1, from the second tab's controls.
        If chkEnable2.Checked = True Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        gData(2) &= ">|<" & txtDir2.Text & ">|<"
        If chkInclude2.Checked = True Then
            gData(2) &= "1"
        Else
            gData(2) &= "0"
        End If
        If chkEnableSave2.Checked = True Then
            gData(2) &= ">|<1>|<"
        Else
            gData(2) &= ">|<0>|<"
        End If
        gData(2) &= cmbSave2.Text

        ' Same pattern for tab 3, as for every remaining tab through 10.
        If chkEnable3.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        gData(3) &= ">|<" & txtDir3.Text & ">|<"
        If chkInclude3.Checked = True Then
            gData(3) &= "1"
        Else
            gData(3) &= "0"
        End If
        If chkEnableSave3.Checked = True Then
            gData(3) &= ">|<1>|<"
        Else
            gData(3) &= ">|<0>|<"
        End If
        gData(3) &= cmbSave3.Text

        If chkEnable4.Checked = True Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        gData(4) &= ">|<" & txtDir4.Text & ">|<"
        If chkInclude4.Checked = True Then
            gData(4) &= "1"
        Else
            gData(4) &= "0"
        End If
        If chkEnableSave4.Checked = True Then
            gData(4) &= ">|<1>|<"
        Else
            gData(4) &= ">|<0>|<"
        End If
        gData(4) &= cmbSave4.Text

        If chkEnable5.Checked = True Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        gData(5) &= ">|<" & txtDir5.Text & ">|<"
        If chkInclude5.Checked = True Then
            gData(5) &= "1"
        Else
            gData(5) &= "0"
        End If
        If chkEnableSave5.Checked = True Then
            gData(5) &= ">|<1>|<"
        Else
            gData(5) &= ">|<0>|<"
        End If
        gData(5) &= cmbSave5.Text

        If chkEnable6.Checked = True Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        gData(6) &= ">|<" & txtDir6.Text & ">|<"
        If chkInclude6.Checked = True Then
            gData(6) &= "1"
        Else
            gData(6) &= "0"
        End If
        If chkEnableSave6.Checked = True Then
            gData(6) &= ">|<1>|<"
        Else
            gData(6) &= ">|<0>|<"
        End If
        gData(6) &= cmbSave6.Text

        If chkEnable7.Checked = True Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        gData(7) &= ">|<" & txtDir7.Text & ">|<"
        If chkInclude7.Checked = True Then
            gData(7) &= "1"
        Else
            gData(7) &= "0"
        End If
        If chkEnableSave7.Checked = True Then
            gData(7) &= ">|<1>|<"
        Else
            gData(7) &= ">|<0>|<"
        End If
        gData(7) &= cmbSave7.Text

        If chkEnable8.Checked = True Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        gData(8) &= ">|<" & txtDir8.Text & ">|<"
        If chkInclude8.Checked = True Then
            gData(8) &= "1"
        Else
            gData(8) &= "0"
        End If
        If chkEnableSave8.Checked = True Then
            gData(8) &= ">|<1>|<"
        Else
            gData(8) &= ">|<0>|<"
        End If
        gData(8) &= cmbSave8.Text

        If chkEnable9.Checked = True Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        gData(9) &= ">|<" & txtDir9.Text & ">|<"
        If chkInclude9.Checked = True Then
            gData(9) &= "1"
        Else
            gData(9) &= "0"
        End If
        If chkEnableSave9.Checked = True Then
            gData(9) &= ">|<1>|<"
        Else
            gData(9) &= ">|<0>|<"
        End If
        gData(9) &= cmbSave9.Text

        If chkEnable10.Checked = True Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If
        gData(10) &= ">|<" & txtDir10.Text & ">|<"
        If chkInclude10.Checked = True Then
            gData(10) &= "1"
        Else
            gData(10) &= "0"
        End If
        If chkEnableSave10.Checked = True Then
            gData(10) &= ">|<1>|<"
        Else
            gData(10) &= ">|<0>|<"
        End If
        gData(10) &= cmbSave10.Text

        ' Flags are written as "1"/"0" so the load handler's Integer.Parse can read them back.
        If chkSaveVar.Checked = True Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If
        ' Saved as typed, even if the name is not in the list. On the next load such a name is not
        ' restored.
        gData(12) = cmbVarName.Text
        If chkMove.Checked = True Then
            gData(13) = "1"
        Else
            gData(13) = "0"
        End If
        ' The source path is stored without any check; an empty path is accepted.
        gData(14) = txtSourcefile.Text
        If chkOverwrite.Checked = True Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If
        If chkSmartDetection.Checked = True Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        If chkExclude.Checked = True Then
            gData(17) = "1"
        Else
            gData(17) = "0"
        End If
        ' Both texts are stored even when their options are off, so they reappear on the next
        ' load.
        gData(18) = txtExcludeTime.Text
        gData(19) = txtPingTimeout.Text

        ' Setting DialogResult closes a form shown with ShowDialog and tells the caller that gData
        ' now holds the new settings.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' gData is not touched, so it keeps the values the form opened with.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The exclude-time field and its picture are usable only while exclusion is checked.
    ''' </summary>
    Private Sub chkExclude_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExclude.CheckedChanged
        picExclude.Enabled = chkExclude.Checked
        txtExcludeTime.Enabled = chkExclude.Checked
    End Sub

    ''' <summary>
    ''' Ties tab 1's directory controls to its enable box, and the tab caption gets an asterisk
    ''' while the tab is enabled ("01*" on, "01" off). When the load handler changes chkEnable1,
    ''' this handler runs as well.
    ''' </summary>
    Private Sub chkEnable1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnable1.CheckedChanged
        picDir1.Enabled = chkEnable1.Checked
        txtDir1.Enabled = chkEnable1.Checked
        cmdBrowse1.Enabled = chkEnable1.Checked
        chkInclude1.Enabled = chkEnable1.Checked
        If chkEnable1.Checked = True Then
            page1.Text = "01*"
        Else
            page1.Text = "01"
        End If
    End Sub

    ''' <summary>
    ''' Same as tab 1, for tab 2's controls and caption ("02*" or "02").
    ''' </summary>
    Private Sub chkEnable2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnable2.CheckedChanged
        picDir2.Enabled = chkEnable2.Checked
        txtDir2.Enabled = chkEnable2.Checked
        cmdBrowse2.Enabled = chkEnable2.Checked
        chkInclude2.Enabled = chkEnable2.Checked
        If chkEnable2.Checked = True Then
            page2.Text = "02*"
        Else
            page2.Text = "02"
        End If
    End Sub

    ''' <summary>
    ''' Same as tab 1, for tab 3's controls and caption ("03*" or "03").
    ''' </summary>
    Private Sub chkEnable3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnable3.CheckedChanged
        picDir3.Enabled = chkEnable3.Checked
        txtDir3.Enabled = chkEnable3.Checked
        cmdBrowse3.Enabled = chkEnable3.Checked
        chkInclude3.Enabled = chkEnable3.Checked
        If chkEnable3.Checked = True Then
            page3.Text = "03*"
        Else
            page3.Text = "03"
        End If
    End Sub

End Class
