' Keeps the form's controls in step with its checkboxes, and opens folder pickers and a shared
' context menu. The enable boxes for slots four to ten switch that slot's icon, path box, browse
' button and include box on or off, and tag the slot's tab caption with an asterisk while it is
' active. Each of the ten browse buttons reuses the single FolderBrowserDialog1, seeds it from its
' own path box and writes the choice back only on OK. Each MouseDown icon handler focuses its
' paired text box and then shows the menu from modPopupMenus.ContextPopupMenu(Me).
#Region "Imports"
Imports pluginCentral
Imports System.IO
Imports System.Net.Mail
Imports System.DirectoryServices.AccountManagement
Imports SimpleImpersonation
Imports System.Security.Principal
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports DocumentFormat.OpenXml
Imports System.Data.Odbc
#End Region

Partial Class frmCommandFileDistributor

    Inherits System.Windows.Forms.Form

#Region "Global"
#Region "User Interface"

#End Region
#End Region

#Region "Control"
    ''' <summary>
    ''' The four slot-four controls always take the checkbox's state. The tab caption shows whether
    ''' the slot is active: checking the box turns "04" into "04*", and unchecking it restores "04".
    ''' WinForms raises CheckedChanged whenever Checked changes, including when code sets it, so
    ''' restoring a saved state also syncs these controls.
    ''' </summary>
    Private Sub chkEnable4_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable4.CheckedChanged
        picDir4.Enabled = chkEnable4.Checked
        txtDir4.Enabled = chkEnable4.Checked
        cmdBrowse4.Enabled = chkEnable4.Checked
        chkInclude4.Enabled = chkEnable4.Checked
        If chkEnable4.Checked Then
            page4.Text = "04*"
        Else
            page4.Text = "04"
        End If
    End Sub

    ''' <summary>
    ''' Same rule for slot five: the caption reads "05*" while it is enabled and "05" otherwise.
    ''' </summary>
    Private Sub chkEnable5_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable5.CheckedChanged
        picDir5.Enabled = chkEnable5.Checked
        txtDir5.Enabled = chkEnable5.Checked
        cmdBrowse5.Enabled = chkEnable5.Checked
        chkInclude5.Enabled = chkEnable5.Checked
        If chkEnable5.Checked Then
            page5.Text = "05*"
        Else
            page5.Text = "05"
        End If
    End Sub

    Private Sub chkEnable6_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable6.CheckedChanged
        picDir6.Enabled = chkEnable6.Checked
        txtDir6.Enabled = chkEnable6.Checked
        cmdBrowse6.Enabled = chkEnable6.Checked
        chkInclude6.Enabled = chkEnable6.Checked
        If chkEnable6.Checked Then
            page6.Text = "06*"
        Else
            page6.Text = "06"
        End If
    End Sub

    ''' <summary>
    ''' Slot seven follows the same pattern; its caption changes between "07" and "07*".
    ''' </summary>
    Private Sub chkEnable7_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable7.CheckedChanged
        picDir7.Enabled = chkEnable7.Checked
        txtDir7.Enabled = chkEnable7.Checked
        cmdBrowse7.Enabled = chkEnable7.Checked
        chkInclude7.Enabled = chkEnable7.Checked
        If chkEnable7.Checked Then
            page7.Text = "07*"
        Else
            page7.Text = "07"
        End If
    End Sub

    Private Sub chkEnable8_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable8.CheckedChanged
        picDir8.Enabled = chkEnable8.Checked
        txtDir8.Enabled = chkEnable8.Checked
        cmdBrowse8.Enabled = chkEnable8.Checked
        chkInclude8.Enabled = chkEnable8.Checked
        If chkEnable8.Checked Then
            page8.Text = "08*"
        Else
            page8.Text = "08"
        End If
    End Sub

    Private Sub chkEnable9_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable9.CheckedChanged
        picDir9.Enabled = chkEnable9.Checked
        txtDir9.Enabled = chkEnable9.Checked
        cmdBrowse9.Enabled = chkEnable9.Checked
        chkInclude9.Enabled = chkEnable9.Checked
        If chkEnable9.Checked Then
            page9.Text = "09*"
        Else
            page9.Text = "09"
        End If
    End Sub

    ''' <summary>
    ''' Slot ten uses a two-digit caption with no leading zero, so it changes between "10" and
    ''' "10*".
    ''' </summary>
    Private Sub chkEnable10_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnable10.CheckedChanged
        picDir10.Enabled = chkEnable10.Checked
        txtDir10.Enabled = chkEnable10.Checked
        cmdBrowse10.Enabled = chkEnable10.Checked
        chkInclude10.Enabled = chkEnable10.Checked
        If chkEnable10.Checked Then
            page10.Text = "10*"
        Else
            page10.Text = "10"
        End If
    End Sub

    ''' <summary>
    ''' The menu opens for any mouse button, because e.Button is never tested. Focus moves to
    ''' txtExcludeTime first, so that box is the form's active control while the menu is open.
    ''' </summary>
    Private Sub picExclude_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picExclude.MouseDown
        txtExcludeTime.Focus()
        ' Passing sender and e.Location places the menu at the clicked point, in the picture box's
        ' own coordinates.
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Each directory icon pairs with the text box of the same number. Focusing it first means
    ''' whatever the menu does applies while that box is the focused control.
    ''' </summary>
    Private Sub picDir1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir1.MouseDown
        txtDir1.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir2.MouseDown
        txtDir2.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir3.MouseDown
        txtDir3.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir4.MouseDown
        txtDir4.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir5.MouseDown
        txtDir5.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir6.MouseDown
        txtDir6.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir7_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir7.MouseDown
        txtDir7.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir8_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir8.MouseDown
        txtDir8.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picDir9_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir9.MouseDown
        txtDir9.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Slot ten repeats the icon-to-box pairing: picDir10 focuses txtDir10 before the menu appears.
    ''' </summary>
    Private Sub picDir10_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDir10.MouseDown
        txtDir10.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' All ten browse buttons share FolderBrowserDialog1, so each handler must set SelectedPath
    ''' itself before showing the dialog.
    ''' </summary>
    Private Sub cmdBrowse1_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse1.Click
        With FolderBrowserDialog1
            ' A path holding an invalid path character such as "<" is never passed in; like an empty
            ' box, it opens the dialog with no preset path.
            If txtDir1.Text <> "" And txtDir1.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                ' The stored folder itself is preselected: "D:\Out\Daily" opens the browser at "D:\Out\Daily".
                .SelectedPath = txtDir1.Text
            Else
                ' Clearing the path matters because the dialog is shared: otherwise the folder
                ' picked for another slot would still be preselected here.
                .SelectedPath = ""
            End If

            ' On Cancel the path box keeps its old text, even if that text was invalid and was not
            ' used to seed the dialog.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir1.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse2_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse2.Click
        With FolderBrowserDialog1
            ' VB's And does not short-circuit, so IndexOfAny runs even on an empty box. That
            ' causes no harm, because an empty string returns -1 there and the first test already
            ' fails.
            If txtDir2.Text <> "" And txtDir2.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir2.Text
            Else
                .SelectedPath = ""
            End If

            ' Only an OK result overwrites txtDir2. Its stored text is replaced by the full path
            ' the dialog returns.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir2.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse3_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse3.Click
        With FolderBrowserDialog1
            If txtDir3.Text <> "" And txtDir3.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir3.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir3.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse4_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse4.Click
        With FolderBrowserDialog1
            If txtDir4.Text <> "" And txtDir4.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir4.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir4.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse5_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse5.Click
        With FolderBrowserDialog1
            If txtDir5.Text <> "" And txtDir5.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir5.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir5.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse6_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse6.Click
        With FolderBrowserDialog1
            If txtDir6.Text <> "" And txtDir6.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir6.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir6.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse7_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse7.Click
        With FolderBrowserDialog1
            If txtDir7.Text <> "" And txtDir7.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir7.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir7.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse8_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse8.Click
        With FolderBrowserDialog1
            If txtDir8.Text <> "" And txtDir8.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir8.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir8.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub cmdBrowse9_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse9.Click
        With FolderBrowserDialog1
            If txtDir9.Text <> "" And txtDir9.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir9.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir9.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same seeding rule for slot ten: a box containing "&lt;" opens the dialog unseeded, and
    ''' "E:\Drop" opens it at that folder.
    ''' </summary>
    Private Sub cmdBrowse10_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse10.Click
        With FolderBrowserDialog1
            If txtDir10.Text <> "" And txtDir10.Text.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0 Then
                .SelectedPath = txtDir10.Text
            Else
                .SelectedPath = ""
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtDir10.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' navSaveVar stays usable only while saving variables is switched on. Its value is kept while
    ''' disabled, so re-checking the box brings back the earlier setting.
    ''' </summary>
    Private Sub chkSaveVar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSaveVar.CheckedChanged
        navSaveVar.Enabled = chkSaveVar.Checked
    End Sub

    ''' <summary>
    ''' navMove is disabled whenever the move option is unchecked. The setting stays stored in the
    ''' control either way.
    ''' </summary>
    Private Sub chkMove_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMove.CheckedChanged
        navMove.Enabled = chkMove.Checked
    End Sub

    ''' <summary>
    ''' The move icon pairs with txtSourcefile, so that box has focus when the shared menu opens.
    ''' </summary>
    Private Sub picMove_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picMove.MouseDown
        txtSourcefile.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The ping timeout controls are usable only while smart detection is on. Unchecking greys them
    ''' out but leaves txtPingTimeout's text unchanged.
    ''' </summary>
    Private Sub chkSmartDetection_CheckedChanged(sender As Object, e As EventArgs) Handles chkSmartDetection.CheckedChanged
        picTimeout.Enabled = chkSmartDetection.Checked
        txtPingTimeout.Enabled = chkSmartDetection.Checked
    End Sub

    ''' <summary>
    ''' Clicking the timeout icon focuses txtPingTimeout and then opens the shared menu at the click
    ''' point.
    ''' </summary>
    Private Sub picTimeout_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown
        txtPingTimeout.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Each save checkbox enables one control of the matching number. Slot one's control is named
    ''' sav1; slots two to ten use save2 through save10.
    ''' </summary>
    Private Sub chkEnableSave1_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave1.CheckedChanged
        sav1.Enabled = chkEnableSave1.Checked
    End Sub

    Private Sub chkEnableSave2_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave2.CheckedChanged
        save2.Enabled = chkEnableSave2.Checked
    End Sub

    Private Sub chkEnableSave3_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave3.CheckedChanged
        save3.Enabled = chkEnableSave3.Checked
    End Sub

    Private Sub chkEnableSave4_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave4.CheckedChanged
        save4.Enabled = chkEnableSave4.Checked
    End Sub

    Private Sub chkEnableSave5_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave5.CheckedChanged
        save5.Enabled = chkEnableSave5.Checked
    End Sub

    Private Sub chkEnableSave6_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave6.CheckedChanged
        save6.Enabled = chkEnableSave6.Checked
    End Sub


    Private Sub chkEnableSave7_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave7.CheckedChanged
        save7.Enabled = chkEnableSave7.Checked
    End Sub

    Private Sub chkEnableSave8_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave8.CheckedChanged
        save8.Enabled = chkEnableSave8.Checked
    End Sub

    Private Sub chkEnableSave9_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave9.CheckedChanged
        save9.Enabled = chkEnableSave9.Checked
    End Sub

    ''' <summary>
    ''' Slot ten's save control, save10, follows its checkbox the same way as the other nine.
    ''' </summary>
    Private Sub chkEnableSave10_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSave10.CheckedChanged
        save10.Enabled = chkEnableSave10.Checked
    End Sub

#End Region

    ''' <summary>
    ''' Reruns RefreshVariables on request, so the variable list can be refreshed without reopening
    ''' the form.
    ''' </summary>
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub
End Class
