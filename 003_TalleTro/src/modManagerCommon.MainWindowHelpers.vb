' Helpers for the main window that pick the daemon tab for the current ini file, ask the user for
' a line of text, print the workflow diagram and switch the workflow toolbar on or off. The tab
' selection extracts an instance number from gInifile into dInstance and matches it first against
' pool daemon lists, then against numbered page titles. gStartup is held False while that
' selection runs.
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms.ListViewItem
Imports GemBox.Spreadsheet
Imports System.Text.RegularExpressions

Partial Module modManagerCommon

    Friend Sub SelectPageInifile()
        Try

            ' gStartup stays False while SelectedIndex may change below, and is set back to True
            ' at SelectDone.
            gStartup = False

            If gInifile.ToUpper.Contains(gInfo.StartupDir.ToUpper + "\CONFIG\") Then
                If Path.GetFileName(gInifile).Contains(gInfo.ConfigIni) Then
                    ' The name without extension is expected to start with ConfigIni, so whatever
                    ' follows it is the instance, e.g. ConfigIni followed by "7" gives "7". If
                    ' neither branch applies, dInstance keeps its earlier value.
                    dInstance = Path.GetFileNameWithoutExtension(gInifile).Substring(gInfo.ConfigIni.Length, Path.GetFileNameWithoutExtension(gInifile).Length - gInfo.ConfigIni.Length)
                End If
            ElseIf gInifile.ToUpper.Contains("\CONFIG.REMOTE") Then
                'get instance number
                dInstance = Path.GetFileNameWithoutExtension(gInifile)
                ' ServiceName is used as a regex pattern; a name of ServiceName followed by "12"
                ' becomes "12".
                dInstance = Regex.Replace(dInstance, gInfo.ServiceName + "(.+)", "$1")
            End If

            For Each daemon As clsPool In gPools
                ' varDaemons is a colon-separated list, and the leading colon lets its first entry
                ' match. For "3:12:" and instance "2", ":3:12:" has no ":2:", so 12 is not taken
                ' for 2.
                If (":" + daemon.varDaemons).Contains(":" + dInstance + ":") Then
                    ' Page 0 is skipped here because it is the fallback page chosen in Case Else.
                    For i As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                        If frmMain.navDaemons.Pages(i).Text.Contains(daemon.varName) Then
                            frmMain.navDaemons.SelectedIndex = i
                            GoTo SelectDone
                        End If
                    Next
                End If
            Next

            Select Case dInstance
                Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"
                    For i As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                        ' Instance "7" matches titles "#07" or "R#07". If no title matches,
                        ' SelectedIndex is left unchanged.
                        If frmMain.navDaemons.Pages(i).Text = "#" + dInstance.PadLeft(2, "0") Or frmMain.navDaemons.Pages(i).Text = "R#" + dInstance.PadLeft(2, "0") Then
                            frmMain.navDaemons.SelectedIndex = i
                            GoTo SelectDone
                        End If
                    Next
                Case Else
                    frmMain.navDaemons.SelectedIndex = 0
            End Select

SelectDone:
            gStartup = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SelectPageInifile", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' gUserInput is overwritten even when the dialog was cancelled, so callers must check the
    ''' return value.
    ''' </summary>
    Friend Function GetUserInput(strCaption As String, strLabel As String, strDefault As String) As Boolean

        Using frmDialog As New frmInput()

            frmDialog.Text = strCaption
            frmDialog.lblTextlabel.Text = strLabel
            frmDialog.txtData.Text = strDefault
            frmDialog.ShowDialog()

            gUserInput = frmDialog.strData

            Return Not frmDialog.iCanceled

        End Using

    End Function

    Friend Sub PrintDiagram()

        Dim dv As MindFusion.Diagramming.WinForms.DiagramView = frmMain.dvWorkflow
        ' The selected workflow's name becomes the print document name, so gSelectedWorkflow must
        ' be set first.
        dv.PrintOptions.DocumentName = gSelectedWorkflow.Name

        dv.Print()

    End Sub

    Friend Sub SetButtonState()

        Try

            UpdateWorkflowsMenu()

            ' The workflow buttons are enabled only with exactly one item selected, and lblCBinfo
            ' then follows the comment-box check state.
            If frmMain.myView.SelectedItems.Count = 1 Then
                frmMain.tsWorkflowArrange.Enabled = True
                frmMain.tsWorkflowExport.Enabled = True
                frmMain.tsWorkflowArrangeLR.Enabled = True
                frmMain.tsWorkflowPrint.Enabled = True
                frmMain.tsWorkflowClearScript.Enabled = True
                frmMain.tsWorkflowRefresh.Enabled = True
                frmMain.tsWorkflowDrawCommentBoxes.Enabled = True
                frmMain.lblCBinfo.Visible = frmMain.tsWorkflowDrawCommentBoxes.Checked
            Else
                frmMain.tsWorkflowArrange.Enabled = False
                frmMain.tsWorkflowExport.Enabled = False
                frmMain.tsWorkflowArrangeLR.Enabled = False
                frmMain.tsWorkflowPrint.Enabled = False
                frmMain.tsWorkflowClearScript.Enabled = False
                frmMain.tsWorkflowRefresh.Enabled = False
                frmMain.tsWorkflowDrawCommentBoxes.Enabled = False
                frmMain.lblCBinfo.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetButtonState", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Module
