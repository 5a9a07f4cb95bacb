' Dialog for editing the settings of a write-to-file command, kept as six strings in gData: output
' path, data text, append flag, create-on-empty flag, auto-create-directories flag and encoding
' name. Load fills the controls from gData, and OK writes them back in the same slot order, so the
' two methods must stay in step. The picture boxes focus their field and then open the menu
' returned by ContextPopupMenu.
Imports System.Windows.Forms

Friend Class frmCommandWrite2File

    '/*************************************************************************************************************
    '/*
    ' * Changelog:
    '/*
    '/* 21.11.2014: +AUTODETECT encode
    '/* 26.10.2016: Text zu Data umbenannt
    '/* 
    '/*************************************************************************************************************

    Private Sub frmCommandWrite2File_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbEncoding.Items.Clear()
        cmbEncoding.Items.Add("Default")
        cmbEncoding.Items.Add("AUTODETECT")
        cmbEncoding.Items.Add("ANSI")
        cmbEncoding.Items.Add("ASCII")
        cmbEncoding.Items.Add("BigEndianUnicode")
        cmbEncoding.Items.Add("BigEndianUnicode NoBOM")
        cmbEncoding.Items.Add("Unicode")
        cmbEncoding.Items.Add("Unicode NoBOM")
        cmbEncoding.Items.Add("UTF32")
        cmbEncoding.Items.Add("UTF32 NoBOM")
        cmbEncoding.Items.Add("BigEndianUTF32")
        cmbEncoding.Items.Add("BigEndianUTF32 NoBOM")
        cmbEncoding.Items.Add("UTF7")
        cmbEncoding.Items.Add("UTF7 NoBOM")
        cmbEncoding.Items.Add("UTF8")
        cmbEncoding.Items.Add("UTF8 NoBOM")
        cmbEncoding.Items.Add("Codepage 437")
        cmbEncoding.Items.Add("Codepage 850")
        cmbEncoding.Items.Add("Codepage 852")
        cmbEncoding.Items.Add("Codepage 865")
        cmbEncoding.Items.Add("Codepage 1250")
        cmbEncoding.Items.Add("Codepage 1252")
        ' "Default" is only a fallback; a stored encoding name in gData(5) replaces it further
        ' down.
        cmbEncoding.Text = "Default"

        txtOutputfile.Text = gData(0)
        ' Line breaks are stored as the marker "}={" so multi-line data fits in one string;
        ' cmdOk_Click encodes it the same way. For example, "a}={b" becomes two lines, "a" and
        ' "b".
        If gData(1) <> "" Then txtData.Text = gData(1).Replace("}={", vbNewLine)
        ' The flags are stored as "1" or "0", and VB's implicit String-to-Boolean conversion turns
        ' "1" into True. Empty slots leave the designer defaults unchanged.
        If gData(2) <> "" Then chkAppend.Checked = gData(2)
        If gData(3) <> "" Then chkCreateOnEmpty.Checked = gData(3)
        If gData(4) <> "" Then chkAutoCreateDirectories.Checked = gData(4)
        If gData(5) <> "" Then cmbEncoding.Text = gData(5)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' An empty path stops OK: the error icon appears and the dialog stays open with gData
        ' unchanged. A valid entry clears the icon.
        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")

            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        ' ReDim without Preserve drops any earlier contents and leaves exactly six slots, 0 to 5,
        ' before every slot is filled again.
        ReDim gData(5)
        gData(0) = txtOutputfile.Text
        gData(1) = txtData.Text.Replace(vbNewLine, "}={")
        If chkAppend.Checked = True Then gData(2) = "1" Else gData(2) = "0"
        If chkCreateOnEmpty.Checked = True Then gData(3) = "1" Else gData(3) = "0"
        If chkAutoCreateDirectories.Checked = True Then gData(4) = "1" Else gData(4) = "0"
        gData(5) = cmbEncoding.Text
        ' Setting DialogResult on a modal form closes it and reports OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseOutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutputfile.Click
        Try
            With SaveFileDialog1
                .Filter = "Text files|*.txt|All files|*.*"
                ' Only a non-empty path with no "<" and no invalid path characters is split into
                ' directory and file name. Any other value opens the dialog with a blank name,
                ' since GetDirectoryName can throw on invalid characters.
                If txtOutputfile.Text <> "" And txtOutputfile.Text.Contains("<") = False And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                    .InitialDirectory = IO.Path.GetDirectoryName(txtOutputfile.Text)
                    .FileName = IO.Path.GetFileName(txtOutputfile.Text)
                Else
                    .FileName = ""
                End If
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtOutputfile.Text = .FileName
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SaveAsDialog", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        Dim ContextSub1 As ContextMenuStrip = ContextPopupMenu(Me)
        ContextSub1.Show(sender, e.Location)
    End Sub

    Private Sub picData_MouseDown(sender As Object, e As MouseEventArgs) Handles picData.MouseDown
        txtData.Focus()
        Dim ContextSub1 As ContextMenuStrip = ContextPopupMenu(Me)
        ContextSub1.Show(sender, e.Location)
    End Sub

    Private Sub picEncoding_MouseDown(sender As Object, e As MouseEventArgs) Handles picEncoding.MouseDown
        With cmbEncoding
            ' The selection is saved before Focus and restored after it, so that focusing the
            ' combo box does not change the selected text before the menu opens.
            Dim tmpSelStart As Integer = .SelectionStart
            Dim tmpSelLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = tmpSelStart
            .SelectionLength = tmpSelLength
        End With
        Dim ContextSub1 As ContextMenuStrip = ContextPopupMenu(Me)
        ContextSub1.Show(sender, e.Location)
    End Sub

End Class
