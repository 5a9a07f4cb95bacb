' A settings dialog for a command that reads one handle name, an optional conversion table, a
' delimiter and two on/off flags. On load it fills the choices from gDatabasePresets and
' GetConversionTables, then pre-fills the fields from garrData. OK checks the fields and writes
' them into gData as one MASTER_SEP_5-separated string, in the same order garrData is read. Cancel
' only sets the dialog result.
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandrsOutput2Log

    Private Sub frmCommandrsOutput2Log_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Try
         ' Populate Source Handle Combobox
         ' ------------------------------
         Me.cmbInputHandle.Items.Clear()
         ' Each preset's dbName becomes one choice in the handle list.
         For Each row In gDatabasePresets
            Me.cmbInputHandle.Items.Add(row.dbName)
         Next row

         ' Populate Conversion Table Combobox
         ' ---------------------------------
         Me.cmbConversionTable.Items.Clear()
         For Each vTable As String In GetConversionTables()
            Me.cmbConversionTable.Items.Add(vTable)
         Next

         ' This default is set before the pre-fill, so it stays only when garrData(1) is empty.
         Me.cmbConversionTable.Text = "[None]"

         ' garrData holds the five fields in gData order, and an empty field leaves the control's
         ' default.
         If garrData(0) <> "" Then
            Me.cmbInputHandle.Text = garrData(0)
         End If
         If garrData(1) <> "" Then
            Me.cmbConversionTable.Text = garrData(1)
         End If
         If garrData(2) <> "" Then
            Me.txtDelimiter.Text = garrData(2)
         End If
         If garrData(3) <> "" Then
            ' Flags are stored as "1" or "0", and any nonzero integer means checked. Text that is
            ' not a number throws, and the empty Catch then skips every later field.
            Me.chkShowHeaders.Checked = CBool(Integer.Parse(garrData(3)))
         End If
         If garrData(4) <> "" Then
            Me.chkShowLineNumbers.Checked = CBool(Integer.Parse(garrData(4)))
         End If

      Catch ex As Exception

      End Try

   End Sub
   Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

      ' Checks stop at the first missing field. Clearing the error on success removes a marker
      ' left from an earlier click.
      If Me.cmbInputHandle.Text = "" Then
         ErrorProvider1.SetError(Me.cmbInputHandle, "Source Handle not configured!")
         Exit Sub
      Else
         ErrorProvider1.SetError(Me.cmbInputHandle, "")
      End If

      If Me.txtDelimiter.Text = "" Then
         ErrorProvider1.SetError(Me.txtDelimiter, "Delimiter not configured!")
         Exit Sub
      Else
         ErrorProvider1.SetError(Me.txtDelimiter, "")
      End If

      ' Build Command String
      ' -------------------
      gData = Me.cmbInputHandle.Text & MASTER_SEP_5
      gData = gData & Me.cmbConversionTable.Text & MASTER_SEP_5
      gData = gData & Me.txtDelimiter.Text & MASTER_SEP_5
      If Me.chkShowHeaders.Checked Then
         gData = gData & "1" & MASTER_SEP_5
      Else
         gData = gData & "0" & MASTER_SEP_5
      End If
      If Me.chkShowLineNumbers.Checked Then
         gData = gData & "1"
      Else
         gData = gData & "0"
      End If

      ' Setting DialogResult on a modal form closes it.
      Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picInputHandle_MouseDown(sender As Object, e As MouseEventArgs) Handles picInputHandle.MouseDown
        With Me.cmbInputHandle
            ' The selection is saved before Focus and restored afterwards, so focusing does not
            ' lose the user's selected text.
            Dim selectionStart As Integer = .SelectionStart
            Dim selectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With

        ' Show popup menu
        ' ---------------
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub picConversionTable_MouseDown(sender As Object, e As MouseEventArgs) Handles picConversionTable.MouseDown
        With Me.cmbConversionTable
            Dim selectionStart As Integer = .SelectionStart
            Dim selectionLength As Integer = .SelectionLength

            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With

        ' Show popup menu
        ' ---------------
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
   Private Sub picDelimiter_MouseDown(sender As Object, e As MouseEventArgs) Handles picDelimiter.MouseDown
      Me.txtDelimiter.Focus()
      ' Show popup menu
      ' ---------------
      ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
   End Sub

    Private Sub frmCommandrsOutput2Log_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown fires after Load, so focus starts on Cancel.
        Me.cmdCancel.Focus()
    End Sub

End Class
