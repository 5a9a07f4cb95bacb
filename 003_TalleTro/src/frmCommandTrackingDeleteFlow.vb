' A modal dialog for choosing a flow group and a flow name, both read from the WEB database. Load
' fills the group list and applies the preset values in garrData(0) and garrData(1). Each group
' change reloads the name list with that group's flows. OK joins the two values with MASTER_SEP_5
' into gData. Each query opens the WEB handle itself and closes it afterwards.
Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit

Public Class frmCommandTrackingDeleteFlow

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	Private Sub frmCommandTrackingDeleteFlow_Load(sender As Object, e As EventArgs) Handles Me.Load

		' Tracks whether the WEB handle is open, so the Catch closes it only then; it is reset
		' after the normal close to avoid closing the handle twice.
		Dim bOpen As Boolean = False

		Try

			If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
				bOpen = True

				' The '@System Tracking' group is left out of the list.
				If CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_GROUPS WHERE colName<>'@System Tracking' ORDER BY colName") Then

					For Each row As DataRow In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
						cmbFlowGroup.Items.Add(row("colName") & "")
					Next row

				End If

				dbCloseHandle("WEB")
				bOpen = False

			End If

			' garrData must have at least two elements; an empty string leaves that box as it is.
			If garrData(0) <> "" Then cmbFlowGroup.Text = garrData(0)
			If garrData(1) <> "" Then cmbFlowName.Text = garrData(1)

		Catch ex As Exception

			If bOpen Then dbCloseHandle("WEB")
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

		End Try

	End Sub

	Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

		' An empty field shows an error mark and keeps the dialog open. Clearing the text removes
		' a mark left by an earlier click.
		If cmbFlowGroup.Text = "" Then
			ErrorProvider1.SetError(cmbFlowGroup, "Flow Group not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(cmbFlowGroup, "")
		End If

		If cmbFlowName.Text = "" Then
			ErrorProvider1.SetError(cmbFlowName, "Flow Name not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(cmbFlowName, "")
		End If

		'compone il vettore dei dati di ritorno
		gData = cmbFlowGroup.Text & MASTER_SEP_5
		gData &= cmbFlowName.Text

		Me.DialogResult = DialogResult.OK


	End Sub

	Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub picFlowGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowGroup.MouseDown

		Dim cntl As KryptonComboBox = cmbFlowGroup

		' Saves the selection before Focus and restores it afterwards, then opens the popup menu
		' at the click point.
		Dim nSelStart As Integer = cntl.SelectionStart
		Dim nSelLenght As Integer = cntl.SelectionLength
		cntl.Focus()
		cntl.SelectionStart = nSelStart
		cntl.SelectionLength = nSelLenght
		ContextPopupMenu(Me).Show(sender, e.Location)

	End Sub

	Private Sub picFlowName_MouseDown(sender As Object, e As MouseEventArgs) Handles picFlowName.MouseDown

		Dim cntl As KryptonComboBox = cmbFlowName
		Dim nSelStart As Integer = cntl.SelectionStart
		Dim nSelLenght As Integer = cntl.SelectionLength
		cntl.Focus()
		cntl.SelectionStart = nSelStart
		cntl.SelectionLength = nSelLenght
		ContextPopupMenu(Me).Show(sender, e.Location)

	End Sub

	Private Sub cmbFlowGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlowGroup.SelectedIndexChanged

		cmbFlowName.Items.Clear()

		If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then

			' Doubling single quotes keeps the group text inside the SQL literal, so O'Hara
			' becomes O''Hara.
			If CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_FLOWS WHERE colGroup='" & Replace(cmbFlowGroup.Text, "'", "''") & "' ORDER BY colName") Then

				For Each row As DataRow In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
					cmbFlowName.Items.Add(row("colName") & "")
				Next row

			End If

			dbCloseHandle("WEB")

		End If

	End Sub
End Class
