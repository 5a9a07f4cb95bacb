' Runs a modal settings dialog for publishing a PDF source file into an output directory, moving
' values between the shared string array gData and the form's controls. On load, entries 0 to 52
' are copied into text boxes, combo boxes, check boxes and the selected navigator page. Blank
' entries leave most check boxes and combo boxes at their designer values. On OK, required fields
' are checked and a fresh 53-entry gData is rebuilt in the same index order before DialogResult is
' set, so the load and save index maps must change together. The other handlers fill fields
' through file, folder and color pickers, start the configured executable, and enable or disable
' dependent controls.
Imports System.IO

Partial Class frmCommandPDFpublish
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies gData into the controls. gData must already hold at least 53 entries when the form
    ''' loads. Check box entries are converted with CBool, so "1" becomes checked and "0" unchecked.
    ''' Text boxes without a blank test are overwritten even by an empty entry, which clears them.
    ''' Index 35 is never read here.
    ''' </summary>
    Private Sub frmCommandPDFpublish_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language list is filled before "English" is assigned as a default. That default is
        ' replaced only when gData(40) is not blank.
        LoadLanguages()
        cmbFHlanguage.Text = "English"
        txtSourcefile.Text = gData(0)
        txtOutputdirectory.Text = gData(1)
        txtExecutable.Text = gData(2)
        If gData(3) <> "" Then chkTOC.Checked = CBool(gData(3))
        If gData(4) <> "" Then chkTHUMBS.Checked = CBool(gData(4))
        If gData(5) <> "" Then chkEMAIL.Checked = CBool(gData(5))
        If gData(6) <> "" Then chkSHARE.Checked = CBool(gData(6))
        If gData(7) <> "" Then chkPRINT.Checked = CBool(gData(7))
        If gData(8) <> "" Then chkPDF.Checked = CBool(gData(8))
        If gData(9) <> "" Then chkDOWNLOAD.Checked = CBool(gData(9))
        If gData(10) <> "" Then chkSETTINGS.Checked = CBool(gData(10))
        If gData(11) <> "" Then chkCLOSE.Checked = CBool(gData(11))
        If gData(12) <> "" Then chkHELP.Checked = CBool(gData(12))
        If gData(13) <> "" Then chkZOOM.Checked = CBool(gData(13))
        ' Setting Checked raises CheckedChanged only when the value actually changes. If the
        ' loaded value matches the designer value, the auto-flip delay controls keep their
        ' designer Enabled state.
        If gData(14) <> "" Then chkAUTOFLIP.Checked = CBool(gData(14))
        If gData(15) <> "" Then chkSEARCH.Checked = CBool(gData(15))
        If gData(16) <> "" Then chkHIGHLIGHT.Checked = CBool(gData(16))
        If gData(17) <> "" Then chkBOOKMARK.Checked = CBool(gData(17))
        ' A value that CBool cannot convert, such as "yes", throws here and stops the rest of the
        ' load.
        If gData(18) <> "" Then chkNOTES.Checked = CBool(gData(18))
        If gData(19) <> "" Then chkFULLSCREEN.Checked = CBool(gData(19))
        If gData(20) <> "" Then chkSOUND.Checked = CBool(gData(20))
        txtName.Text = gData(21)
        If gData(22) <> "" Then chkFullscreenStartup.Checked = CBool(gData(22))
        If gData(23) <> "" Then chkFilpArrows.Checked = CBool(gData(23))
        If gData(24) <> "" Then chkAutoFlipStart.Checked = CBool(gData(24))
        If gData(25) <> "" Then txtAutoFlipDelay.Text = gData(25)
        txtBGcolor.Text = gData(26)
        txtWindowColor.Text = gData(27)
        txtPassword.Text = gData(28)
        If gData(29) <> "" Then chkDownloadEntirePDF.Checked = CBool(gData(29))
        txtBrandingLogo.Text = gData(30)
        txtBrandingURL.Text = gData(31)
        If gData(32) <> "" Then txtTimeout.Text = gData(32)
        txtIni.Text = gData(33)
        ' Integer.Parse throws on non-numeric text. The parsed value picks the active page, which
        ' later decides whether cmdOk_Click checks the executable, configuration and timeout
        ' fields.
        If gData(34) <> "" Then navMain.SelectedIndex = Integer.Parse(gData(34))
        If gData(36) <> "" Then cmbFHtemplate.Text = gData(36)
        txtPHlogo.Text = gData(37)
        If gData(38) <> "" Then chkFHshowStdOut.Checked = CBool(gData(38))
        If gData(39) <> "" Then cmbFHquality.Text = gData(39)
        If gData(40) <> "" Then cmbFHlanguage.Text = gData(40)
        txtFHdescription.Text = gData(41)
        If gData(42) <> "" Then chkFHimportLinks.Checked = CBool(gData(42))
        If gData(43) <> "" Then chkFHimportToc.Checked = CBool(gData(43))
        If gData(44) <> "" Then chkFHsearchable.Checked = CBool(gData(44))
        If gData(45) <> "" Then chkFHaudio.Checked = CBool(gData(45))
        txtFHurl.Text = gData(46)
        If gData(47) <> "" Then cmbFHengine.Text = gData(47)
        txtFHbg1.Text = gData(48)
        txtFHbg2.Text = gData(49)
        ' gData(50) packs thirteen flags, one character each, in the fixed order that cmdOk_Click
        ' writes them. The string needs at least 13 characters, because Substring throws past its
        ' end. For example, "1000010000000" checks only chkFHhome (position 0) and chkFHzoom
        ' (position 5).
        If gData(50) <> "" Then
            chkFHhome.Checked = CBool(gData(50).Substring(0, 1))
            chkFHannotation.Checked = CBool(gData(50).Substring(1, 1))
            chkFHshare.Checked = CBool(gData(50).Substring(2, 1))
            chkFHthumbnails.Checked = CBool(gData(50).Substring(3, 1))
            chkFHfullscreen.Checked = CBool(gData(50).Substring(4, 1))
            chkFHzoom.Checked = CBool(gData(50).Substring(5, 1))
            chkFHtoc.Checked = CBool(gData(50).Substring(6, 1))
            chkFHsearch.Checked = CBool(gData(50).Substring(7, 1))
            chkFHselecttext.Checked = CBool(gData(50).Substring(8, 1))
            chkFHbookmark.Checked = CBool(gData(50).Substring(9, 1))
            chkFHprint.Checked = CBool(gData(50).Substring(10, 1))
            chkFHautoflip.Checked = CBool(gData(50).Substring(11, 1))
            chkFHdownload.Checked = CBool(gData(50).Substring(12, 1))
        End If
        txtFHdownloadURL.Text = gData(51)
        If gData(52) <> "" Then cmbFHflipstyle.Text = gData(52)
    End Sub

    ''' <summary>
    ''' Fills the language combo with the names, without extensions, of every file in the
    ''' fpr\Language folder under the common application data folder. Any exception is swallowed,
    ''' leaving whatever items were added before the failure. If the folder does not exist, the list
    ''' stays empty.
    ''' </summary>
    Private Sub LoadLanguages()
        Try
            cmbFHlanguage.Items.Clear()
            Dim sGlobalLanguageDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\fpr\Language"
            If DirectoryExists(sGlobalLanguageDir) Then
                Dim di As New IO.DirectoryInfo(sGlobalLanguageDir)
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                Dim fi As IO.FileInfo
                For Each fi In aryFi
                    cmbFHlanguage.Items.Add(Path.GetFileNameWithoutExtension(fi.FullName))
                Next
            End If
            Return
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it, and the caller sees Cancel.
    ''' gData is left untouched.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks required fields in a fixed order and stops at the first empty one. Only that field
    ''' gets an error marker, and the markers of fields checked before it are cleared. Only a
    ''' successful pass rebuilds gData and returns OK.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtOutputdirectory.Text = "" Then
            ErrorProvider1.SetError(txtOutputdirectory, "Output directory not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtOutputdirectory, "")
        End If
        If txtName.Text = "" Then
            ErrorProvider1.SetError(txtName, "Publication name not configured!")
            Return
        Else
            ErrorProvider1.SetError(txtName, "")
        End If
        ' The executable, configuration file and timeout are required only when navigator page 0
        ' is selected. On other pages they may be empty.
        If navMain.SelectedIndex = 0 Then
            If txtExecutable.Text = "" Then
                ErrorProvider1.SetError(txtExecutable, "ePageCreator executable not configured!")
                Return
            Else
                ErrorProvider1.SetError(txtExecutable, "")
            End If
            If txtIni.Text = "" Then
                ErrorProvider1.SetError(txtIni, "ePageCreator configuration not configured!")
                Return
            Else
                ErrorProvider1.SetError(txtIni, "")
            End If
            If txtTimeout.Text = "" Then
                ErrorProvider1.SetError(txtTimeout, "Timeout not configured!")
                Return
            Else
                ErrorProvider1.SetError(txtTimeout, "")
            End If
        End If
        ' ReDim without Preserve discards the old array and creates 53 empty entries (0 to 52).
        ' Every index is then reassigned, so nothing from the load survives unless it was copied
        ' back from a control.
        ReDim gData(52)
        gData(0) = txtSourcefile.Text
        gData(1) = txtOutputdirectory.Text
        gData(2) = txtExecutable.Text
        ' Each check box is stored as "1" or "0", the form that the CBool calls in the load
        ' handler read back.
        If chkTOC.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        If chkTHUMBS.Checked Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        If chkEMAIL.Checked Then
            gData(5) = "1"
        Else
            gData(5) = "0"
        End If
        If chkSHARE.Checked Then
            gData(6) = "1"
        Else
            gData(6) = "0"
        End If
        If chkPRINT.Checked Then
            gData(7) = "1"
        Else
            gData(7) = "0"
        End If
        If chkPDF.Checked Then
            gData(8) = "1"
        Else
            gData(8) = "0"
        End If
        If chkDOWNLOAD.Checked Then
            gData(9) = "1"
        Else
            gData(9) = "0"
        End If
        If chkSETTINGS.Checked Then
            gData(10) = "1"
        Else
            gData(10) = "0"
        End If
        If chkCLOSE.Checked Then
            gData(11) = "1"
        Else
            gData(11) = "0"
        End If
        If chkHELP.Checked Then
            gData(12) = "1"
        Else
            gData(12) = "0"
        End If
        If chkZOOM.Checked Then
            gData(13) = "1"
        Else
            gData(13) = "0"
        End If
        If chkAUTOFLIP.Checked Then
            gData(14) = "1"
        Else
            gData(14) = "0"
        End If
        If chkSEARCH.Checked Then
            gData(15) = "1"
        Else
            gData(15) = "0"
        End If
        If chkHIGHLIGHT.Checked Then
            gData(16) = "1"
        Else
            gData(16) = "0"
        End If
        If chkBOOKMARK.Checked Then
            gData(17) = "1"
        Else
            gData(17) = "0"
        End If
        If chkNOTES.Checked Then
            gData(18) = "1"
        Else
            gData(18) = "0"
        End If
        If chkFULLSCREEN.Checked Then
            gData(19) = "1"
        Else
            gData(19) = "0"
        End If
        If chkSOUND.Checked Then
            gData(20) = "1"
        Else
            gData(20) = "0"
        End If
        gData(21) = txtName.Text
        If chkFullscreenStartup.Checked Then
            gData(22) = "1"
        Else
            gData(22) = "0"
        End If
        If chkFilpArrows.Checked Then
            gData(23) = "1"
        Else
            gData(23) = "0"
        End If
        If chkAutoFlipStart.Checked Then
            gData(24) = "1"
        Else
            gData(24) = "0"
        End If
        gData(25) = txtAutoFlipDelay.Text
        gData(26) = txtBGcolor.Text
        gData(27) = txtWindowColor.Text
        ' The literal suffix _$PW$_ is appended to the password text before it is stored, even
        ' when the password is empty.
        gData(28) = txtPassword.Text & "_$PW$_"
        If chkDownloadEntirePDF.Checked Then
            gData(29) = "1"
        Else
            gData(29) = "0"
        End If
        gData(30) = txtBrandingLogo.Text
        gData(31) = txtBrandingURL.Text
        gData(32) = txtTimeout.Text
        gData(33) = txtIni.Text
        ' The active page index is stored as text and read back with Integer.Parse on the next
        ' load.
        gData(34) = navMain.SelectedIndex.ToString
        ' Index 35 is always written as an empty string and is not read by the load handler.
        gData(35) = ""
        gData(36) = cmbFHtemplate.Text
        gData(37) = txtPHlogo.Text
        If chkFHshowStdOut.Checked Then
            gData(38) = "1"
        Else
            gData(38) = "0"
        End If
        gData(39) = cmbFHquality.Text
        gData(40) = cmbFHlanguage.Text
        gData(41) = txtFHdescription.Text
        If chkFHimportLinks.Checked Then
            gData(42) = "1"
        Else
            gData(42) = "0"
        End If
        If chkFHimportToc.Checked Then
            gData(43) = "1"
        Else
            gData(43) = "0"
        End If
        If chkFHsearchable.Checked Then
            gData(44) = "1"
        Else
            gData(44) = "0"
        End If
        If chkFHaudio.Checked Then
            gData(45) = "1"
        Else
            gData(45) = "0"
        End If
        gData(46) = txtFHurl.Text
        gData(47) = cmbFHengine.Text
        gData(48) = txtFHbg1.Text
        gData(49) = txtFHbg2.Text
        ' Builds the 13-character flag string one character per check box, in the same order as
        ' the Substring positions in the load handler. For example, checking only home, share and
        ' download gives "1010000000001".
        Dim s As String = ""
        If chkFHhome.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHannotation.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHshare.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHthumbnails.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHfullscreen.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHzoom.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHtoc.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHsearch.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHselecttext.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHbookmark.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHprint.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHautoflip.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        If chkFHdownload.Checked Then
            s = s & "1"
        Else
            s = s & "0"
        End If
        gData(50) = s
        gData(51) = txtFHdownloadURL.Text
        gData(52) = cmbFHflipstyle.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the file picker with a PDF filter. The picker starts at the current source path only
    ''' when that text is non-empty and contains no characters that Path.GetInvalidPathChars lists.
    ''' This keeps Path.GetDirectoryName and GetFileName away from text they cannot parse. The text
    ''' box changes only when the user confirms.
    ''' </summary>
    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Existing text is used as the starting folder unless it is empty or contains "&lt;".
    ''' Cancelling leaves the text box unchanged.
    ''' </summary>
    Private Sub cmdBrowseOutputdirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutputdirectory.Click
        With FolderBrowserDialog1
            .Description = "Select destination directory of publication"
            If txtOutputdirectory.Text <> "" And Not txtOutputdirectory.Text.Contains("<") Then
                .SelectedPath = txtOutputdirectory.Text
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtOutputdirectory.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the same pattern as the source picker, with an executable filter. The chosen path also
    ''' sets the working directory when the executable is started.
    ''' </summary>
    Private Sub cmdBrowseExecutable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseExecutable.Click
        With OpenFileDialog1
            .Filter = "Executables|*.exe|All files|*.*"
            If txtExecutable.Text <> "" And txtExecutable.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtExecutable.Text)
                .FileName = Path.GetFileName(txtExecutable.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtExecutable.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts the configured executable in a normal window, with its own folder as the working
    ''' directory. Disposing the Process object releases only the handle; the started program keeps
    ''' running. Any error, such as an empty or missing path, is shown in a message box.
    ''' </summary>
    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        Try
            Using ePageCreatorpublishing As New Process()
                ePageCreatorpublishing.StartInfo.FileName = txtExecutable.Text
                ePageCreatorpublishing.StartInfo.WorkingDirectory = System.IO.Path.GetDirectoryName(txtExecutable.Text)
                ePageCreatorpublishing.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                ePageCreatorpublishing.Start()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gives focus to the matching text box, then shows the menu returned by ContextPopupMenu for
    ''' this form at the mouse position on the clicked picture. The same pattern repeats for each
    ''' pic* handler below.
    ''' </summary>
    Private Sub picExecutable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExecutable.MouseDown
        txtExecutable.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picName.MouseDown
        txtName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picOutputdirectory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputdirectory.MouseDown
        txtOutputdirectory.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSource_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSource.MouseDown
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Opens a fixed web address through the shell's default handler. Errors are not caught here.
    ''' </summary>
    Private Sub KryptonLinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("http://www.epagecreator.net/")
    End Sub

    ''' <summary>
    ''' Enables the delay picture and text box only while auto-flip at start is checked.
    ''' </summary>
    Private Sub chkAutoFlipStart_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoFlipStart.CheckedChanged
        picAutoFlipDelay.Enabled = chkAutoFlipStart.Checked
        txtAutoFlipDelay.Enabled = chkAutoFlipStart.Checked
    End Sub

    Private Sub picAutoFlipDelay_MouseDown(sender As Object, e As MouseEventArgs) Handles picAutoFlipDelay.MouseDown
        txtAutoFlipDelay.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Seeds the color dialog from the HTML-style text in txtBGcolor. Text that
    ''' ColorTranslator.FromHtml cannot parse throws before the dialog opens. A confirmed choice is
    ''' written back as HTML text from ColorTranslator.ToHtml, for example "#FF0000" or a named
    ''' color such as "Red".
    ''' </summary>
    Private Sub cmdBrowseTextColor_Click(sender As Object, e As EventArgs) Handles cmdBrowseTextColor.Click
        With ColorDialog1
            .Color = System.Drawing.ColorTranslator.FromHtml(txtBGcolor.Text)
            Dim s As String
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                s = System.Drawing.ColorTranslator.ToHtml(.Color)
                txtBGcolor.Text = s
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works like the background color picker, but for txtWindowColor.
    ''' </summary>
    Private Sub KryptonButton2_Click(sender As Object, e As EventArgs) Handles KryptonButton2.Click
        With ColorDialog1
            .Color = System.Drawing.ColorTranslator.FromHtml(txtWindowColor.Text)
            Dim s As String
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                s = System.Drawing.ColorTranslator.ToHtml(.Color)
                txtWindowColor.Text = s
            End If
        End With
    End Sub

    Private Sub picBGcolor_MouseDown(sender As Object, e As MouseEventArgs) Handles picBGcolor.MouseDown
        txtBGcolor.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWindowColor_MouseDown(sender As Object, e As MouseEventArgs) Handles picWindowColor.MouseDown
        txtWindowColor.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The download-entire-PDF option is only enabled while the PDF option is checked. Its stored
    ''' value is still saved from its Checked state either way.
    ''' </summary>
    Private Sub chkPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDF.CheckedChanged
        chkDownloadEntirePDF.Enabled = chkPDF.Checked
    End Sub

    ''' <summary>
    ''' Uses the same path-seeding rules as the other file pickers, with no type filter for the
    ''' logo.
    ''' </summary>
    Private Sub cmdBrowseBrandingLogo_Click(sender As Object, e As EventArgs) Handles cmdBrowseBrandingLogo.Click
        With OpenFileDialog1
            .Filter = "All files|*.*"
            If txtBrandingLogo.Text <> "" And txtBrandingLogo.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtBrandingLogo.Text)
                .FileName = Path.GetFileName(txtBrandingLogo.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtBrandingLogo.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBrandingLogo_MouseDown(sender As Object, e As MouseEventArgs) Handles picBrandingLogo.MouseDown
        txtBrandingLogo.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picBrandingURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picBrandingURL.MouseDown
        txtBrandingURL.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Picks the configuration file with an .ini filter. This field is required on navigator page
    ''' 0.
    ''' </summary>
    Private Sub cmdBrowseIni_Click(sender As Object, e As EventArgs) Handles cmdBrowseIni.Click
        With OpenFileDialog1
            .Filter = "Configuration|*.ini|All files|*.*"
            If txtIni.Text <> "" And txtIni.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtIni.Text)
                .FileName = Path.GetFileName(txtIni.Text)
            Else
                .FileName = ""
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtIni.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picIni_MouseDown(sender As Object, e As MouseEventArgs) Handles picIni.MouseDown
        txtIni.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Opens a second fixed web address through the shell's default handler.
    ''' </summary>
    Private Sub KryptonLinkLabel2_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel2.LinkClicked
        Process.Start("http://fliphtml5.com/")
    End Sub

End Class
