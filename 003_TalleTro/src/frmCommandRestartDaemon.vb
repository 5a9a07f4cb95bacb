''' <summary>
''' Lets the user choose whether the restart command runs on this daemon or on another numbered
''' daemon, and returns that choice in gData. On load it restores the earlier choice from garrData,
''' with the mode in element 0 and the daemon number in element 1. It lists every daemon number
''' except the current instance. With only one daemon, the "other" path is disabled. The radio
''' handlers keep the combo and picValue enabled only while "other" is selected.
''' </summary>
Public Class frmCommandRestartDaemon

   Public Sub New()
      InitializeComponent()
   End Sub

   Private Sub frmCommandRestartDaemon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         If gInfo.NumDaemons > 1 Then
            ' allow user to select to use this daemon, or one on another computer
            ' fill combo with other daemon numbers, then select instructions
            cmbDaemons.Items.Clear()
            For i As Integer = 1 To gInfo.NumDaemons
               ' The current instance is skipped, so with three daemons and instance 2 the combo
               ' holds 1 and 3.
               If i <> Integer.Parse(dInstance) Then
                  cmbDaemons.Items.Add(i.ToString)
               End If
            Next
            ' The first listed daemon is the default until a saved number in garrData(1) replaces
            ' the text.
            cmbDaemons.SelectedIndex = 0

            Select Case garrData(0)
               Case "other"
                  optOtherDaemon.Checked = True
               Case Else
                  optThisDaemon.Checked = True
            End Select
            If Not String.IsNullOrEmpty(garrData(1)) Then cmbDaemons.Text = garrData(1)

         Else
            ' only one daemon for this manager! just execute here
            optThisDaemon.Checked = True
            optOtherDaemon.Enabled = False
            cmbDaemons.Enabled = False
         End If
      Catch ex As Exception

      End Try
   End Sub

   Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
      If optThisDaemon.Checked = True Then
         gData = "this" & MASTER_SEP_5
      Else
         ' Only the "other" case carries a daemon number after the separator, while "this" ends
         ' with the separator.
         gData = "other" & MASTER_SEP_5 & cmbDaemons.Text
      End If
      Me.DialogResult = Windows.Forms.DialogResult.OK
   End Sub

   Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
   End Sub

   Private Sub optOtherDaemon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOtherDaemon.CheckedChanged
      cmbDaemons.Enabled = True
      picValue.Enabled = True
   End Sub

   Private Sub optThisDaemon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThisDaemon.CheckedChanged
      cmbDaemons.Enabled = False
      picValue.Enabled = False
   End Sub

   Private Sub picValue_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picValue.MouseDown
      ' get user selection
      Dim selstart = cmbDaemons.SelectionStart
      Dim sellength = cmbDaemons.SelectionLength

      ' Focusing the combo can move its caret, so the saved selection is put back before the popup
      ' menu opens at the click point.
      cmbDaemons.Focus()

      'Restore user selection
      cmbDaemons.SelectionStart = selstart
      cmbDaemons.SelectionLength = sellength

      ContextPopupMenu(Me).Show(sender, e.Location)
      Return
   End Sub
End Class
