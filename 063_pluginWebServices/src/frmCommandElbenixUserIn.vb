#Region "Import Directives"
Imports ComponentFactory.Krypton.Toolkit
#End Region

Friend Class frmCommandElbenixUserIn
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' gData must hold at least seven entries (0 to 6) before the form loads, or the reads below
    ''' throw.
    ''' </summary>
    Private Sub frmCommandElbenixUserIn_Load(ByVal sender As Object,
                                           ByVal e As EventArgs) _
        Handles Me.Load

        ' AUTO POPULATED TABLE NAME FROM CURRENT LIST OF RECORDSETS 
        If gPresetListString <> "" Then
            ' The preset list is colon-separated, e.g. "Users:Groups::Roles" adds Users, Groups
            ' and Roles; empty pieces are skipped and repeats are not removed.
            Dim sResultsArray() As String = gPresetListString.Split(":"c)
            For Each sValue As String In sResultsArray
                If sValue <> "" Then cmbHandle.Items.Add(sValue)
            Next sValue
        End If

        'Initialise form fields
        txtBaseURL.Text = gData(0)

        'Handle and dataset name can be passed on from main tool
        If gData(1) <> "" Then cmbHandle.Text = System.Text.RegularExpressions.Regex.Replace(gData(1), "@RecordSet@(.+)@RecordSet@", "$1")

        'Credentials
        If gData(2) = "LOGIN" Then
            ' Setting Checked here raises CheckedChanged, which enables panelLogin; the designer
            ' leaves the panel disabled.
            Me.optNetwork.Checked = True
        Else
            Me.optDefault.Checked = True
        End If

        txtUsername.Text = gData(3)
        txtPassword.Text = gData(4)
        txtDomain.Text = gData(5)
        txtOutputDataset.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) _
                                Handles cmdCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object,
                            ByVal e As System.EventArgs) _
                            Handles cmdOk.Click

        ' ReDim clears the old values, so every slot from 0 to 6 must be set again below.
        ReDim gData(6)

        'Save dataset entries
        gData(0) = txtBaseURL.Text

        ' The name is stored wrapped in markers that Load strips with a regex, e.g. "Users" is
        ' saved as "@RecordSet@Users@RecordSet@".
        gData(1) = "@RecordSet@" & cmbHandle.Text & "@RecordSet@"

        'Credentials
        If Me.optDefault.Checked Then
            gData(2) = "DEFAULT"
        Else
            gData(2) = "LOGIN"
        End If
        gData(3) = txtUsername.Text
        ' The saved password is the typed text followed by "_$PW$_".
        gData(4) = txtPassword.Text & "_$PW$_"

        gData(5) = txtDomain.Text

        gData(6) = txtOutputDataset.Text

        ' cmdOk has no DialogResult in the designer, so setting it here is what closes the dialog.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub optDefault_CheckedChanged(ByVal sender As Object,
                                          ByVal e As EventArgs) _
                                          Handles optDefault.CheckedChanged

        ' This runs on uncheck as well as check and ignores the new state.
        Me.panelLogin.Enabled = False

    End Sub

    Private Sub optNetwork_CheckedChanged(ByVal sender As Object,
                                          ByVal e As EventArgs) _
                                          Handles optNetwork.CheckedChanged

        Me.panelLogin.Enabled = True

    End Sub

    Private Sub picBaseURL_MouseDown(ByVal sender As Object,
                                     ByVal e As MouseEventArgs) _
                                     Handles picBaseURL.MouseDown

        'Set focus to related control
        txtBaseURL.Focus()

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picDomain_MouseDown(ByVal sender As Object,
                                    ByVal e As MouseEventArgs) _
                                    Handles picDomain.MouseDown

        'Set focus to related table control (required for paste operation)
        txtDomain.Focus()

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picHandle_MouseDown(ByVal sender As Object,
                                    ByVal e As MouseEventArgs) _
                                    Handles picHandle.MouseDown


        'Set focus to related table control (required for paste operation)
        With cmbHandle
            ' Focus can change the combo's selection, so it is saved first and restored after, so
            ' a paste from the menu replaces what the user selected.
            Dim intStart As Integer = .SelectionStart
            Dim intLen As Integer = .SelectionLength
            .Focus()

            ' Restore selection
            .SelectionStart = intStart
            .SelectionLength = intLen
        End With

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picPassword_MouseDown(ByVal sender As Object,
                                      ByVal e As MouseEventArgs) _
                                      Handles picPassword.MouseDown

        'Set focus to related table control (required for paste operation)
        txtPassword.Focus()

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picUsername_MouseDown(ByVal sender As Object,
                                      ByVal e As MouseEventArgs) _
                                      Handles picUsername.MouseDown

        'Set focus to related table control (required for paste operation)
        txtUsername.Focus()

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

    Private Sub picOutputDataset_MouseDown(ByVal sender As Object,
                                           ByVal e As MouseEventArgs) _
                                           Handles picOutputDataset.MouseDown

        'Set focus to related table control (required for paste operation)
        txtOutputDataset.Focus()

        ' Popup the context menu
        ContextPopupMenu(Me).Show(DirectCast(sender, Control), e.Location)

    End Sub

End Class
