' A settings dialog for an XML-envelope command that exchanges its values with the caller through
' the shared gData array. On load, slots 0 to 5 fill the fields, pick the navigator page and split
' a packed string into the five pageNordea fields. OK checks that both file paths are set, then
' rebuilds gData in the same slot order and closes with OK. The browse buttons start their dialogs
' from the current path, and each small picture focuses its text box before showing the shared
' context popup menu.
Imports System.IO

Public Class frmCommandCreateXMLenvelope

    Private Sub frmCommandCreateXMLenvelope_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hiding the page keeps it in navType.Pages, so the page lookup below still finds it by
        ' text and can report the missing licence.
        If Not CheckLicenseCreateXmlEnvelopeNordea() Then
            pageNordea.Visible = False
        End If

        txtXMLfile.Text = gData(0)
        txtXMLenvelope.Text = gData(1)

        ' A stored page title is matched by text; an empty slot leaves the designer's default page
        ' selected.
        If gData(2) <> "" Then
            For Each tpage As ComponentFactory.Krypton.Navigator.KryptonPage In navType.Pages
                If tpage.Text = gData(2) Then
                    If tpage.Visible Then
                        navType.SelectedPage = tpage
                    Else
                        MessageBox.Show("No valid license found for [" & tpage.Text & "]", "Invalid License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    Exit For
                End If
            Next
        End If
        ' Slot 3 holds SelectedIndex as text and must parse as an integer, or Integer.Parse
        ' throws.
        If gData(3) <> "" Then navNordea.SelectedIndex = Integer.Parse(gData(3))
        txtStandardDescription.Text = gData(4)

        If gData(5) <> "" Then
            ' Slot 5 packs five values joined by MASTER_SEP_M in the order customer id, command,
            ' environment, target id, file type. It must split into at least five parts, matching
            ' the order cmdOk_Click writes.
            txtNordeaARcustomerId.Text = Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(0)
            txtNordeaARcommand.Text = Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(1)
            ' An empty part leaves the combo box's existing text unchanged rather than blanking
            ' it.
            If Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(2) <> "" Then cmbNordeaARenvironment.Text = Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(2)
            txtNordeaARTargetId.Text = Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(3)
            If Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(4) <> "" Then cmbNordeaARfiletype.Text = Split(gData(5), MASTER_SEP_M, -1, CompareMethod.Text)(4)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes the modal form without touching gData, so the caller keeps
        ' its old values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Each failed check marks its field and returns before gData is rebuilt, so nothing
        ' partial is saved.
        If txtXMLfile.Text = "" Then
            ErrorProvider1.SetError(txtXMLfile, "XML file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLfile, "")
        End If

        If txtXMLenvelope.Text = "" Then
            ErrorProvider1.SetError(txtXMLenvelope, "XML Envelope file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLenvelope, "")
        End If

        ' ReDim without Preserve discards the old contents and gives exactly six slots, 0 to 5.
        ReDim gData(5)
        gData(0) = txtXMLfile.Text
        gData(1) = txtXMLenvelope.Text
        gData(2) = navType.SelectedPage.Text
        gData(3) = navNordea.SelectedIndex.ToString
        gData(4) = txtStandardDescription.Text
        ' Empty fields still emit their separators, so the string always splits into five parts on
        ' reload.
        gData(5) = txtNordeaARcustomerId.Text & MASTER_SEP_M _
            & txtNordeaARcommand.Text & MASTER_SEP_M _
            & cmbNordeaARenvironment.Text & MASTER_SEP_M _
            & txtNordeaARTargetId.Text & MASTER_SEP_M _
            & cmbNordeaARfiletype.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseDatafile_Click(sender As Object, e As EventArgs) Handles cmdBrowseDatafile.Click
        With OpenFileDialog1
            .Filter = "All files (*.*)|*.*"
            ' Paths with invalid characters are skipped because Path.GetDirectoryName would throw
            ' on them. For example, "C:\data\in.xml" opens in "C:\data" with "in.xml" preselected.
            If txtXMLfile.Text <> "" And txtXMLfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtXMLfile.Text)
                .FileName = Path.GetFileName(txtXMLfile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLfile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutputfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutputfile.Click
        With SaveFileDialog1
            .Filter = "XML files (*.xml)|*.xml"
            ' This uses the same path check as the data-file browser, but for the output envelope.
            If txtXMLenvelope.Text <> "" And txtXMLenvelope.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtXMLenvelope.Text)
                .FileName = Path.GetFileName(txtXMLenvelope.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtXMLenvelope.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picNordeaARcommand_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picNordeaARcommand.MouseDown
        ' Focus moves to the paired text box before the menu appears at the click point, relative
        ' to the picture.
        txtNordeaARcommand.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picNordeaARcustomerId_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picNordeaARcustomerId.MouseDown
        txtNordeaARcustomerId.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picNordeaARTargetId_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picNordeaARTargetId.MouseDown
        txtNordeaARTargetId.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picStandardDescription_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picStandardDescription.MouseDown
        txtStandardDescription.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLenvelope_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picXMLenvelope.MouseDown
        txtXMLenvelope.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picXMLfile_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles picXMLfile.MouseDown
        txtXMLfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

End Class
