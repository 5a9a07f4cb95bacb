''' <summary>
''' Setup of FTPdelete. The slots follow modFTPdelete (Data(n) at run time is gData(n - 1) here): 0 host,
''' 1 port, 2 username, 3 password, 4 remote directory, 5 include subdirectories, 6 search pattern
''' (regular expression), 8 passive, 9 secure passive, 10 proxy type, 11 to 14 proxy host, port, username
''' and password. Slot 7 is not read by the run.
''' </summary>
Friend Class frmCommandFTPdelete
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmCommandFTPdelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPort.Text = "21"
        cmbProxyType.Text = "None"
        txtHostname.Text = gData(0)
        If gData(1) <> "" Then txtPort.Text = gData(1)
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        txtRootPath.Text = gData(4)
        If gData(5) <> "" Then chkIncludeSubdir.Checked = CBool(gData(5))
        txtSearchPattern.Text = gData(6)
        If gData(8) <> "" Then chkPassive.Checked = CBool(gData(8))
        If gData(9) <> "" Then chkSecurePassive.Checked = CBool(gData(9))
        If gData(10) <> "" Then cmbProxyType.Text = gData(10)
        txtProxyHost.Text = gData(11)
        txtProxyPort.Text = gData(12)
        txtProxyUsername.Text = gData(13)
        txtProxyPassword.Text = gData(14)
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        For Each field As KryptonTextBox In {txtHostname, txtPort, txtSearchPattern}
            If field.Text = "" Then
                ErrorProvider1.SetError(field, "Not configured!")
                Exit Sub
            End If
            ErrorProvider1.SetError(field, "")
        Next

        ReDim gData(14)
        gData(0) = txtHostname.Text
        gData(1) = txtPort.Text
        gData(2) = txtUsername.Text
        gData(3) = txtPassword.Text & "_$PW$_"
        gData(4) = txtRootPath.Text
        gData(5) = If(chkIncludeSubdir.Checked, "1", "0")
        gData(6) = txtSearchPattern.Text
        gData(7) = ""
        gData(8) = If(chkPassive.Checked, "1", "0")
        gData(9) = If(chkSecurePassive.Checked, "1", "0")
        gData(10) = cmbProxyType.Text
        gData(11) = txtProxyHost.Text
        gData(12) = txtProxyPort.Text
        gData(13) = txtProxyUsername.Text
        gData(14) = txtProxyPassword.Text & "_$PW$_"

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkPassive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPassive.CheckedChanged
        chkSecurePassive.Enabled = chkPassive.Checked
    End Sub

    ''' <summary>Each pin icon opens the variable menu for the text box beside it.</summary>
    Private Sub picField_MouseDown(sender As Object, e As MouseEventArgs) Handles picHostname.MouseDown, picPort.MouseDown, picUsername.MouseDown, picPassword.MouseDown, picRootPath.MouseDown, picSearchPattern.MouseDown, picProxyHost.MouseDown, picProxyPort.MouseDown, picProxyUsername.MouseDown, picProxyPassword.MouseDown
        CType(KryptonPanel.Controls("txt" & CType(sender, Control).Name.Substring(3)), Control).Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

End Class
