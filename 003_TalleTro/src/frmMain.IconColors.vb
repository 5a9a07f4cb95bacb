' Lets the user edit the selected workflow's creator, date, description and change history in a
' dialog, and pick colour themes for trigger and plugin icons. The dialog is filled from
' gSelectedWorkflow, which gets default values first. On OK, the edited fields and grid rows are
' written back, the history is compressed again, and the document is marked changed. Each colour
' menu handler sets one theme name on gConfiguration and then calls SetIconTheme. SetIconTheme
' saves the theme settings, updates the check marks and reloads the views when gStartup is set. If
' the document was unchanged beforehand, it is reset so the theme change does not count as an
' edit.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu workflow changes"

    ''' <summary>
    ''' The default creator and date are written into the workflow before the dialog opens, so they
    ''' stay even if the dialog is cancelled.
    ''' </summary>
    Private Sub cmWorkflowsDescription_Click(sender As System.Object, e As System.EventArgs) Handles cmWorkflowsDescription.Click

        Dim sIn As String = "", mS() As String, sLine As String

        Using ifrm As New frmWorkflowDescription()

            ifrm.Text = gSelectedWorkflow.Name

            ' An empty creator takes the active account's username only when connected remotely
            ' with an account set; otherwise the check below falls back to "Admin", so the dialog
            ' never shows an empty creator.
            If gSelectedWorkflow.WorkflowCreatedBy = "" Then
                If gRemoteConnected Then
                    If Not gActiveAccount Is Nothing Then
                        gSelectedWorkflow.WorkflowCreatedBy = gActiveAccount.Username
                    End If

                End If

            End If

            If gSelectedWorkflow.WorkflowCreatedBy = "" Then
                gSelectedWorkflow.WorkflowCreatedBy = "Admin"
            End If


            ifrm.txtCreatedBy.Text = gSelectedWorkflow.WorkflowCreatedBy

            ' The date is kept as text: the current local short date, a space, then the short
            ' time.
            If gSelectedWorkflow.WorkflowDate = "" Then
                gSelectedWorkflow.WorkflowDate = DateTime.Now.ToShortDateString + " " + DateTime.Now.ToShortTimeString
            End If

            ifrm.txtDate.Text = gSelectedWorkflow.WorkflowDate

            ' Line breaks are stored as the literal token [CRLF] and turned back into it on save,
            ' so "a[CRLF]b" shows as two lines.
            ifrm.txtDescription.Text = gSelectedWorkflow.WorkflowDescription.Replace("[CRLF]", vbCrLf)

            ' add changes
            Try

                ' The history is stored compressed. After unzipping, records are split on
                ' MASTER_SEP_B and fields on MASTER_SEP_A, and the first three fields fill the
                ' grid's columns. For example, "x", A, "y", A, "z", B gives one row x, y, z. A
                ' record with fewer than three fields raises an exception, which ends loading and
                ' keeps the rows already added.
                sIn = UnZip(gSelectedWorkflow.WorkflowChanges, False)

                mS = Split(sIn, MASTER_SEP_B, -1, CompareMethod.Text)

                For Each sLine In mS
                    If sLine <> "" Then
                        ifrm.gridChangelog.Rows.Add(Split(sLine, MASTER_SEP_A, -1, CompareMethod.Text)(0), Split(sLine, MASTER_SEP_A, -1, CompareMethod.Text)(1), Split(sLine, MASTER_SEP_A, -1, CompareMethod.Text)(2))

                    End If
                Next

            Catch ex As Exception

            End Try

            ' Scrolls the grid so that its last row is the first one displayed.
            ifrm.gridChangelog.FirstDisplayedScrollingRowIndex = ifrm.gridChangelog.RowCount - 1

            ' show form

            If ifrm.ShowDialog() = DialogResult.OK Then

                ' The dialog's values replace the workflow's own, so a creator cleared here stays
                ' empty.
                gSelectedWorkflow.WorkflowCreatedBy = ifrm.txtCreatedBy.Text
                gSelectedWorkflow.WorkflowDate = ifrm.txtDate.Text
                gSelectedWorkflow.WorkflowDescription = ifrm.txtDescription.Text.Replace(vbCrLf, "[CRLF]")

                ' update work changes
                sIn = ""

                ' Rebuilds the history from the grid. A row with an empty first cell is skipped,
                ' while empty second and third cells are stored as empty text.
                For Each dvr As DataGridViewRow In ifrm.gridChangelog.Rows

                    If Not dvr Is Nothing Then
                        If Not dvr.Cells(0).Value Is Nothing Then
                            sIn += dvr.Cells(0).Value.ToString & MASTER_SEP_A & Convert.ToString(dvr.Cells(1).Value) & MASTER_SEP_A & Convert.ToString(dvr.Cells(2).Value) & MASTER_SEP_B
                        End If
                    End If
                Next

                ' The rebuilt text uses the same separators and the same False flag that the
                ' loading step reads, so a save followed by a reopen shows the same rows.
                gSelectedWorkflow.WorkflowChanges = Zip(sIn, False)

                ' Needs exactly one selected item in myView; its third subitem shows the green
                ' edit icon only while a creator is set.
                If gSelectedWorkflow.WorkflowCreatedBy <> "" Then
                    myView.SelectedItems.Item(0).SubItems(2).Image = frmLib.picEditGreen.Image
                Else
                    myView.SelectedItems.Item(0).SubItems(2).Image = Nothing
                End If

                ' Flags the document so the edited description and history count as unsaved
                ' changes.
                gDocument.Changed()

            End If

        End Using

    End Sub
#End Region

#Region "Options select color"

    ''' <summary>
    ''' Applies the theme names already set on gConfiguration; the handlers below set the name first
    ''' and then call this.
    ''' </summary>
    Private Sub SetIconTheme()

        MainCursorBusy()

        Try

            ' The change flags are captured before any reload, so a document that was clean
            ' beforehand can be reset afterwards and a pure display change is not counted as an
            ' edit.
            Dim sIsChanged As Boolean = gDocument.isChanged

            Dim sIsSharedChanged As Boolean = gDocument.isSharedChanged

            ' All three theme values are saved on every call, under a key built from the company
            ' and short product name, so the choice lasts across restarts.
            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemeTriggers", gConfiguration.IconThemeTriggers)

            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemePlugins", gConfiguration.IconThemePlugins)

            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "IconThemeTriggersIcons", gConfiguration.IconThemeTriggersIcons)

            ' At most one item per group is checked: the one whose name matches. A value outside
            ' the eight names leaves every item unchecked.
            mnuTriggerColorDefault.Checked = (gConfiguration.IconThemeTriggers = "DEFAULT")
            mnuTriggerColorGrey.Checked = (gConfiguration.IconThemeTriggers = "GREY")
            mnuTriggerColorRed.Checked = (gConfiguration.IconThemeTriggers = "RED")
            mnuTriggerColorFlatRed.Checked = (gConfiguration.IconThemeTriggers = "FLATRED")
            mnuTriggerColorGreen.Checked = (gConfiguration.IconThemeTriggers = "GREEN")
            mnuTriggerColorFlatGreen.Checked = (gConfiguration.IconThemeTriggers = "FLATGREEN")
            mnuTriggerColorBlue.Checked = (gConfiguration.IconThemeTriggers = "BLUE")
            mnuTriggerColorFlatBlue.Checked = (gConfiguration.IconThemeTriggers = "FLATBLUE")

            mnuPluginColorDefault.Checked = (gConfiguration.IconThemePlugins = "DEFAULT")
            mnuPluginColorGrey.Checked = (gConfiguration.IconThemePlugins = "GREY")
            mnuPluginColorRed.Checked = (gConfiguration.IconThemePlugins = "RED")
            mnuPluginColorFlatRed.Checked = (gConfiguration.IconThemePlugins = "FLATRED")
            mnuPluginColorGreen.Checked = (gConfiguration.IconThemePlugins = "GREEN")
            mnuPluginColorFlatGreen.Checked = (gConfiguration.IconThemePlugins = "FLATGREEN")
            mnuPluginColorBlue.Checked = (gConfiguration.IconThemePlugins = "BLUE")
            mnuPluginColorFlatBlue.Checked = (gConfiguration.IconThemePlugins = "FLATBLUE")

            ' Only when gStartup is set are triggers, plugins and the command list rebuilt,
            ' followed by the diagram of the selected workflow, if there is one.
            If gStartup Then

                LoadTriggers()

                LoadPlugins()

                InitCommandlist()

                If Not gSelectedWorkflow Is Nothing Then LoadDiagram(gSelectedWorkflow, False)
            End If


            If sIsChanged = False And sIsSharedChanged = False Then
                gDocument.Reset()
            End If

        Catch ex As Exception
        Finally
            ' Runs even after an exception, so the busy cursor is always cleared.
            MainCursorDefault()
        End Try

    End Sub

    ''' <summary>
    ''' Each trigger handler changes only IconThemeTriggers; the plugin setting stays as it is but
    ''' is saved again by SetIconTheme.
    ''' </summary>
    Private Sub mnuTriggerColorDefault_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorDefault.Click
        gConfiguration.IconThemeTriggers = "DEFAULT"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorGrey_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorGrey.Click
        gConfiguration.IconThemeTriggers = "GREY"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorRed_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorRed.Click
        gConfiguration.IconThemeTriggers = "RED"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorGreen_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorGreen.Click
        gConfiguration.IconThemeTriggers = "GREEN"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorBlue_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorBlue.Click
        gConfiguration.IconThemeTriggers = "BLUE"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorFlatRed_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorFlatRed.Click
        gConfiguration.IconThemeTriggers = "FLATRED"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorFlatGreen_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorFlatGreen.Click
        gConfiguration.IconThemeTriggers = "FLATGREEN"
        SetIconTheme()
    End Sub

    Private Sub mnuTriggerColorFlatBlue_Click(sender As System.Object, e As System.EventArgs) Handles mnuTriggerColorFlatBlue.Click
        gConfiguration.IconThemeTriggers = "FLATBLUE"
        SetIconTheme()
    End Sub


    ''' <summary>
    ''' The plugin handlers mirror the trigger ones and change only IconThemePlugins.
    ''' </summary>
    Private Sub mnuPluginColorDefault_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorDefault.Click
        gConfiguration.IconThemePlugins = "DEFAULT"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorRed_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorRed.Click
        gConfiguration.IconThemePlugins = "RED"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorGreen_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorGreen.Click
        gConfiguration.IconThemePlugins = "GREEN"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorBlue_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorBlue.Click
        gConfiguration.IconThemePlugins = "BLUE"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorFlatRed_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorFlatRed.Click
        gConfiguration.IconThemePlugins = "FLATRED"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorFlatGreen_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorFlatGreen.Click
        gConfiguration.IconThemePlugins = "FLATGREEN"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorFlatBlue_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorFlatBlue.Click
        gConfiguration.IconThemePlugins = "FLATBLUE"

        SetIconTheme()

    End Sub

    Private Sub mnuPluginColorGrey_Click(sender As System.Object, e As System.EventArgs) Handles mnuPluginColorGrey.Click
        gConfiguration.IconThemePlugins = "GREY"

        SetIconTheme()

    End Sub

#End Region

End Class
