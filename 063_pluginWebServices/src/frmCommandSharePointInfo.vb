''' <summary>
''' Edits the settings of a SharePoint command through the shared string array gData, slots 0 to 16.
''' The load handler copies each slot into radio buttons, text boxes, check boxes and two
''' single-column grids. The OK handler checks two required fields, rebuilds gData from the controls
''' and closes with DialogResult.OK. Radio-button handlers enable or swap panels for the chosen
''' operation and login mode. Cancel closes without touching gData.
''' </summary>
Friend Class frmCommandSharePointInfo

    Public Sub New()

        InitializeComponent()

    End Sub
	
	Private Sub frmCommandSharePointInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		' Any other value, including an empty slot, selects the list-collection operation. Setting
		' Checked raises the matching CheckedChanged handler, which lays out the panels.
		Select Case gData(1)
			Case "GET_VIEWS_COLLECTION"
				optGetViewCollection.Checked = True
			Case "GET_ITEMS_COLLECTION"
				optGetItemCollection.Checked = True
            Case "GET_MANAGED_METADATA"
                optGetManagedMetadata.Checked = True
            Case Else
				optGetListCollection.Checked = True
		End Select

		' This runs after the operation is chosen because the managed-metadata handler clears
		' txtBaseURL. An empty slot keeps the text box's existing text.
		If gData(0) <> "" Then txtBaseURL.Text = gData(0) 

		txtListName.Text = gData(2)
		txtViewName.Text = gData(3)

		' Anything other than LOGIN or ONLINE selects the default credentials option.
		Select Case gData(4)
			Case "LOGIN"
				optNetwork.Checked = True
			Case "ONLINE"
				optOnline.Checked = True
			Case Else
				optDefault.Checked = True
		End Select

		txtUsername.Text = gData(5)
		txtPassword.Text = gData(6)
		txtDomain.Text = gData(7)
		txtHandleName.Text = gData(8)
		txtTableName.Text = gData(9)

		' Empty slots leave the designer values in place. CBool turns a saved "1" or "0" into True
		' or False.
		If gData(10) <> "" Then txtRowLimit.Text = gData(10)

		If gData(11) <> "" Then chkIncludeMandatoryColumns.Checked = CBool(gData(11))

		If gData(12) <> "" Then
			' Text that uses MASTER_SEP_6 is converted to MASTER_SEP_M, so one split handles both
			' separators.
			If gData(12).Contains(MASTER_SEP_6) Then gData(12) = Replace(gData(12), MASTER_SEP_6, MASTER_SEP_M)
			' Saving puts a separator after every entry. For example, "Title" sep "Created" sep
			' splits into Title, Created and a trailing empty string, which the check below drops.
			For Each v As String In Split(gData(12), MASTER_SEP_M, -1, CompareMethod.Text)

				If v <> "" Then
					Dim theRow As New DataGridViewRow
					Dim theCell As New DataGridViewTextBoxCell

					theCell.Value = v
					theRow.Cells.Add(theCell)
					gridViewFields.Rows.Add(theRow)
				End If
			Next
		End If

		txtMDgroup.Text = gData(13)
		txtMDtermSet.Text = gData(14)

		If gData(15) <> "" Then
			' Custom properties use the same separator-terminated format as the view fields,
			' giving one grid row per non-empty entry.
			For Each v As String In Split(gData(15), MASTER_SEP_M, -1, CompareMethod.Text)

				If v <> "" Then
					Dim theRow As New DataGridViewRow
					Dim theCell As New DataGridViewTextBoxCell

					theCell.Value = v
					theRow.Cells.Add(theCell)
					gridCustomProperties.Rows.Add(theRow)
				End If
			Next
		End If

		If gData(16) <> "" Then chkMDincludeSubitem.Checked = CBool(gData(16))
	End Sub

	Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

		' A missing field is marked and the handler exits without setting DialogResult, so the
		' dialog stays open. The mark is cleared once the field is filled.
		If txtBaseURL.Text = "" Then
			ErrorProvider1.SetError(txtBaseURL, "Webservies Base URL not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(txtBaseURL, "")
		End If

		If txtHandleName.Text = "" Then
			ErrorProvider1.SetError(txtHandleName, "Recordset Handle Name not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(txtHandleName, "")

        End If

		' gData is rebuilt only after both checks pass, so a failed check keeps the previous
		' settings.
		ReDim gData(16)

		gData(0) = txtBaseURL.Text
		If optGetListCollection.Checked = True Then
			gData(1) = "GET_LISTS_COLLECTION"
		ElseIf optGetViewCollection.Checked = True Then
			gData(1) = "GET_VIEWS_COLLECTION"
		ElseIf optGetItemCollection.Checked = True
			gData(1) = "GET_ITEMS_COLLECTION"
		ElseIf optGetManagedMetadata.Checked = True
			gData(1) = "GET_MANAGED_METADATA"
		End If
		gData(2) = txtListName.Text
		gData(3) = txtViewName.Text
		If optDefault.Checked = True Then
			gData(4) = "DEFAULT"
		ElseIf optOnline.Checked = True
			gData(4) = "ONLINE"
		Else
			gData(4) = "LOGIN"
		End If
		gData(5) = txtUsername.Text
		' A fixed marker is appended to the password text before it is stored.
		gData(6) = txtPassword.Text & "_$PW$_"
		gData(7) = txtDomain.Text
		gData(8) = txtHandleName.Text
		gData(9) = txtTableName.Text
		gData(10) = txtRowLimit.Text

		If chkIncludeMandatoryColumns.Checked = True Then
			gData(11) = "1"
		Else
			gData(11) = "0"
		End If

		gData(12) = ""
		For Each r As DataGridViewRow In gridViewFields.Rows
			' The grid's empty new-row placeholder has no value and is skipped.
			If r.Cells(0).Value IsNot Nothing Then
				gData(12) &= CStr(r.Cells(0).Value).ToString
				gData(12) &= MASTER_SEP_M
			End If
		Next

		gData(13) = txtMDgroup.Text
		gData(14) = txtMDtermSet.Text
		gData(15) = ""
		For Each r As DataGridViewRow In gridCustomProperties.Rows
			If r.Cells(0).Value IsNot Nothing Then
				gData(15) &= CStr(r.Cells(0).Value).ToString
				gData(15) &= MASTER_SEP_M
			End If
		Next

		If chkMDincludeSubitem.Checked = True Then
			gData(16) = "1"
		Else
			gData(16) = "0"
		End If


        DialogResult = DialogResult.OK

    End Sub

	Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
		DialogResult = DialogResult.Cancel
	End Sub

	''' <summary>
	''' Lists need neither a list nor a view name, views need only the list name, and items enable
	''' every list option.
	''' </summary>
	Private Sub optGetListCollection_CheckedChanged(sender As Object, e As EventArgs) Handles optGetListCollection.CheckedChanged
		lblURL.Text = "SharePoint Webservices Base URL :"
		panelListName.Enabled = False
		panelViewName.Enabled = False
		chkIncludeMandatoryColumns.Enabled = False
		navViewFields.Enabled = False
        Panel1A.Visible = True
        Panel1B.Visible = True
		Panel2.Visible = False
	End Sub

	Private Sub optGetViewCollection_CheckedChanged(sender As Object, e As EventArgs) Handles optGetViewCollection.CheckedChanged
		lblURL.Text = "SharePoint Webservices Base URL :"
		panelListName.Enabled = True
		panelViewName.Enabled = False
		chkIncludeMandatoryColumns.Enabled = False
		navViewFields.Enabled = False
        Panel1A.Visible = True
        Panel1B.Visible = True
        Panel2.Visible = False
    End Sub

	Private Sub optGetItemCollection_CheckedChanged(sender As Object, e As EventArgs) Handles optGetItemCollection.CheckedChanged
		lblURL.Text = "SharePoint Webservices Base URL :"
		panelListName.Enabled = True
		panelViewName.Enabled = True
		chkIncludeMandatoryColumns.Enabled = True
        navViewFields.Enabled = True
        Panel1A.Visible = True
        Panel1B.Visible = True
        Panel2.Visible = False
    End Sub

	''' <summary>
	''' Default mode takes no credentials. LOGIN enables username, password and domain, while ONLINE
	''' leaves the domain disabled.
	''' </summary>
	Private Sub optDefault_CheckedChanged(sender As Object, e As EventArgs) Handles optDefault.CheckedChanged
		panelLogin.Enabled = False
	End Sub

	Private Sub optNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles optNetwork.CheckedChanged
		panelLogin.Enabled = True
		picDomain.Enabled = True
		txtDomain.Enabled = True
	End Sub

	''' <summary>
	''' Focusing the text box first makes it the active control when the shared context menu opens
	''' at the click point.
	''' </summary>
	Private Sub picBaseURL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBaseURL.MouseDown
		txtBaseURL.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picDomain_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picDomain.MouseDown
		txtDomain.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picHandleName_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picHandleName.MouseDown
		txtHandleName.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picListName_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picListName.MouseDown
		txtListName.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
		txtPassword.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub
	Private Sub picTableName_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picTableName.MouseDown
		txtTableName.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
		txtUsername.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picRowLimit_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picRowLimit.MouseDown
		txtRowLimit.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub optOnline_CheckedChanged(sender As Object, e As EventArgs) Handles optOnline.CheckedChanged
		panelLogin.Enabled = True
		picDomain.Enabled = False
		txtDomain.Enabled = False
	End Sub

	''' <summary>
	''' Managed-metadata mode clears and relabels the URL, then shows Panel2 in place of the list
	''' panels.
	''' </summary>
	Private Sub optGetManagedMetadata_CheckedChanged(sender As Object, e As EventArgs) Handles optGetManagedMetadata.CheckedChanged
		txtBaseURL.Text = ""
		lblURL.Text = "SharePoint URL :"
		Panel1A.Visible = False
		Panel1B.Visible = False
		Panel2.Visible = True
	End Sub

	Private Sub picMDgroup_MouseDown(sender As Object, e As MouseEventArgs)
		txtMDgroup.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picMDtermSet_MouseDown(sender As Object, e As MouseEventArgs)
		txtMDtermSet.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

End Class
