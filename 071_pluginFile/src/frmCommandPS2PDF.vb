Imports ComponentFactory.Krypton.Toolkit
Imports System.Windows.Forms

'-----------------------------------------------------------------------------------------------
' PS2PDF PLUGIN
' =============
'
' Based on Template: plugin_execute_classic_VB.NET
'
' "gData()" Array take the return back from plugin
'
' gdata(0) = Source Postscript file (.ps /.eps)
' gdata(1) = Target PDF File (.pdf)
' gdata(2) = Distiller Joboptions
' gdata(3) = Show Progress Window
' gdata(4) = Show Distiller Messages
' gdata(5) = Save Always / Save on Error
' gdata(6) = Delete Postscript source after Conversion
'------------------------------------------------------------------------------------
''' <summary>
''' Edits the PS2PDF step through the shared gData array: it reads slots 0 to 6 on load and rewrites
''' them only when Ok passes validation.
''' </summary>
Friend Class frmCommandPS2PDF

    Public Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmCommandPS2PDF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set dialog values from download array
        txtSourcefile.Text = gData(0)
        txtOutputfile.Text = gData(1)
        txtJoboptions.Text = gData(2)


        ' An empty slot keeps the designer default (unchecked). Integer.Parse throws on
        ' non-numeric text, and any nonzero number counts as checked.
        If gData(3) <> "" Then
            chkShowProgress.Checked = CBool(Integer.Parse(gData(3)))
        End If

        If gData(4) <> "" Then
            chkShowMessages.Checked = CBool(Integer.Parse(gData(4)))
        End If

        ' Only the exact text "SAVE" selects always-save. An empty slot or any other value falls
        ' back to save-on-error.
        If gData(5) = "SAVE" Then
            optSaveAlways.Checked = True
        Else
            optSaveOnError.Checked = True
        End If

        If gData(6) <> "" Then
            chkDelete.Checked = CBool(Integer.Parse(gData(6)))
        End If


    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' VALIDATE VALUES

        ' If source file is empty, indicate error
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            ' Leaving without setting DialogResult keeps the dialog open so the user can correct
            ' the field.
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' If target PDF file is empty, indicate error
        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "PDF output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If

        ' Take Values from Form
        ReDim gData(6)
        ' The ReDim above drops the old contents. Every slot is rewritten here in the same format
        ' Load parses back: "1"/"0" and "SAVE"/"SAVEONERROR".
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutputfile.Text
        ' Joboptions is not validated and may be stored empty.
        gData(2) = txtJoboptions.Text


        If chkShowProgress.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If

        If chkShowMessages.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If


        If optSaveAlways.Checked Then
            gData(5) = "SAVE"
        Else
            gData(5) = "SAVEONERROR"
        End If


        If chkDelete.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If


        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            ' Set the starting folder and filename to selected source file
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                ' Text containing "<" is skipped because GetDirectoryName throws on that character
                ' in .NET Framework. The Else branch clears only FileName, so InitialDirectory
                ' keeps its last value.
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            ' Show dialog
            If .ShowDialog = DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub cmdBrowseOutput_Click(sender As Object, e As EventArgs) Handles cmdBrowseOutput.Click

        With SaveFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"

            ' Set the starting folder and filename to selected output file
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = IO.Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""

            End If

            ' Show dialog
            If .ShowDialog = DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picJoboptions_MouseDown(sender As Object, e As MouseEventArgs) Handles picJoboptions.MouseDown
        txtJoboptions.Focus()
        ' e.Location is relative to the pin, so the menu opens at the click point.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown
        txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub
End Class
