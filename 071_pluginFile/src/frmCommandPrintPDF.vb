' Edits the settings of a print-PDF command through a four-slot shared string array gData, which
' holds the source file, the printer name, a fit flag and an auto-rotate flag. Load fills the
' printer list, then overlays any stored values. OK validates the fields, writes a new gData and
' returns DialogResult.OK. Cancel leaves gData untouched. gData must already hold at least four
' elements before the form loads.
Imports System.Drawing.Printing

Friend Class frmCommandPrintPDF

#Region "Windows Ovelay Messages"

#End Region

#Region "Private vars"

#End Region

#Region "Set/Get"

#End Region

#Region "Form events"
    ' #################################################################################
    ' Name:	form Load
    ' What: - Setup UI
    ' 		- Load printers
    ' Inputs: - None
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub frmCommandPrintPDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Load printers
        Dim sPrinter As String

        ' "Default Printer" goes first as a fixed entry ahead of the installed printers, and it is
        ' the starting choice when no printer is stored.
        cmbPrinter.Items.Add("Default Printer")
        For Each sPrinter In PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(sPrinter)
        Next
        cmbPrinter.Text = "Default Printer"

        'Load data
        txtSourcefile.Text = gData(0)
        If gData(1) <> "" Then
            ' A stored name is set through Text, so it still shows even if that printer is no
            ' longer installed.
            cmbPrinter.Text = gData(1)
        End If
        If gData(2) <> "" Then
            ' The flags are stored as "1" or "0" by cmdOk_Click, and CBool turns them back into
            ' True or False.
            chkFit.Checked = CBool(gData(2))
        End If
        If gData(3) <> "" Then
            chkAutoRotate.Checked = CBool(gData(3))
        End If


    End Sub

#End Region

#Region "Form controls events"
    ' #################################################################################
    ' Name:	cmdOK click
    ' What: -close form and save data
    ' Inputs: - sender (object)
    '		  - e (EventArgs)
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Each failed check marks its control through the ErrorProvider and leaves without
        ' touching gData or DialogResult, so the form stays open.
        If Me.txtSourcefile.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "Sourcefile not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "")
        End If

        If Me.cmbPrinter.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbPrinter, "Printer not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.cmbPrinter, "")
        End If

        ' New String(3) allocates indexes 0 to 3, matching the four slots that Load reads.
        gData = New String(3) {}
        gData(0) = Me.txtSourcefile.Text
        gData(1) = Me.cmbPrinter.Text
        If Me.chkFit.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        If Me.chkAutoRotate.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        ' Assigning DialogResult on a modal form closes it and passes OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ' #################################################################################
    ' Name:	cmdCancel_Click
    ' What: - close form and do not save data
    ' Inputs: - sender (object)
    '		  - e (EventArgs)
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' gData is not written, so the caller keeps the values it passed in.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ' #################################################################################
    ' Name:	cmdBrowseSource_Click
    ' What: - Show open file dialog
    ' Inputs: - sender (object)
    '		  - e (EventArgs)
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog1
            ' Invalid path characters are checked first because GetDirectoryName and GetFileName
            ' throw on them; in that case the dialog opens with no file name.
            If Me.txtSourcefile.Text <> "" And Me.txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(Me.txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            .Filter = "PDF Files (*.pdf)|*.pdf|All Files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    ' #################################################################################
    ' Name:	picSource_MouseDown
    ' What: - show popup menu
    ' Inputs: - sender (object)
    '		  - e (MouseEventArgs)
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown

        ' Focus moves to the source field before the shared popup menu is shown.
        Me.txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ' #################################################################################
    ' Name:	picPrinter_MouseDown
    ' What: - show popup menu
    ' Inputs: - sender (object)
    '		  - e (MouseEventArgs)
    ' Return	: - None
    ' ---------------------------------------------------------------------------------
    ' 25-03-2015    Initial
    Private Sub picPrinter_MouseDown(sender As Object, e As MouseEventArgs) Handles picPrinter.MouseDown

        ' The combo box selection is saved before Focus and restored after it, so the popup menu
        ' sees the selection the user had rather than whatever focusing leaves behind.
        Dim iSelStart As Integer = Me.cmbPrinter.SelectionStart
        Dim iSelLength As Integer = Me.cmbPrinter.SelectionLength
        Me.cmbPrinter.Focus()
        Me.cmbPrinter.SelectionStart = iSelStart
        Me.cmbPrinter.SelectionLength = iSelLength
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

#End Region


#Region "Private subs and functions"


#End Region

End Class
