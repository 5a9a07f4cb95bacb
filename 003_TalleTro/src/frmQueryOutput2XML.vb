' Dialog that exports query results to an XML file, closing with OK after the export is attempted.
' Checking chkSQLserverXML hands the export to localDatabase.XMLoutput, which is late-bound
' because the field is typed Object. Otherwise the first table of localDataset is written,
' optionally with an inline schema and a separate XSD file. The caller must set whichever field
' the chosen route uses before OK is clicked.
Imports System.IO

Public Class frmQueryOutput2XML

    Friend localDataset As DataSet
    Friend localDatabase As Object
    Friend localPreset As clsDBpreset

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        Output2XML()

        ' Set even when the export failed, because Output2XML reports its own errors and never
        ' throws, so the dialog always closes as OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub cmdBrowseXML_Click(sender As Object, e As EventArgs) Handles cmdBrowseXML.Click

        With SaveFileDialog1

            If txtXMLfile.Text <> "" Then
                .InitialDirectory = Path.GetDirectoryName(txtXMLfile.Text)
                .FileName = Path.GetFileName(txtXMLfile.Text)
            Else
                ' Cleared because both browse buttons share SaveFileDialog1, so the name picked
                ' for the other box would otherwise carry over.
                .FileName = ""
            End If

            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                txtXMLfile.Text = .FileName

            End If

        End With

    End Sub

    Private Sub cmdBrowseSchema_Click(sender As Object, e As EventArgs) Handles cmdBrowseSchema.Click

        With SaveFileDialog1

            If txtXMLschema.Text <> "" Then
                .InitialDirectory = Path.GetDirectoryName(txtXMLschema.Text)
                .FileName = Path.GetFileName(txtXMLschema.Text)
            Else
                .FileName = ""
            End If

            .Filter = "XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                txtXMLschema.Text = .FileName

            End If

        End With

    End Sub

    Private Sub Output2XML()

        MainCursorBusy()

        Try

            ' Only this route reads localDatabase, and only the other route reads localDataset.
            If chkSQLserverXML.Checked Then

                If localDatabase.XMLoutput(txtXMLfile.Text) Then

                    MessageBox.Show("XML-data exported to " & txtXMLfile.Text, "Export to XML", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    MessageBox.Show("Error in Output2XML" & vbCrLf & localDatabase.ErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            Else

                If chkInlineXSD.Checked Then
                    ' WriteSchema puts the XSD inside the data file.
                    localDataset.Tables(0).WriteXml(txtXMLfile.Text, XmlWriteMode.WriteSchema)
                Else
                    localDataset.Tables(0).WriteXml(txtXMLfile.Text)
                End If

                ' The separate schema file does not depend on the inline option, so both can be
                ' written.
                If txtXMLschema.Text <> "" Then localDataset.Tables(0).WriteXmlSchema(txtXMLschema.Text)

                MessageBox.Show(localDataset.Tables(0).Rows.Count.ToString & " records exported to " & txtXMLfile.Text, "Export to XML", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            ' Catches failures from either route, such as an empty path or missing table; Finally
            ' then restores the cursor.
            MessageBox.Show("Error in Output2XML" & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainCursorDefault()
        End Try

    End Sub

    Private Sub chkSQLserverXML_CheckedChanged(sender As Object, e As EventArgs) Handles chkSQLserverXML.CheckedChanged

        ' These controls only affect the DataSet route.
        chkInlineXSD.Enabled = Not chkSQLserverXML.Checked
        txtXMLschema.Enabled = Not chkSQLserverXML.Checked
        cmdBrowseSchema.Enabled = Not chkSQLserverXML.Checked

    End Sub

End Class
