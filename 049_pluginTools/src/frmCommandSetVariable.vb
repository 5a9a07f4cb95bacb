''' <summary>
''' Edits one set-variable command as five variable assignments, each pairing a target variable with
''' a named function and up to four argument strings, read from and written back to the shared gData
''' array. Slot 0 of gData holds the verbose-log flag, and variable k occupies the six slots from
''' 6k-5 to 6k (name, function, four arguments), so variable 3 uses slots 13 to 18. Each of the five
''' navigator pages has its own name and function combo boxes, but all pages share the four argument
''' text boxes. The per-page values therefore live in the 1-based arrays varName through varData4
''' and are swapped in and out by SaveVars and the page-change handler. SetFunction relabels, shows
''' or hides the shared fields for the chosen function, and OK rebuilds gData from the arrays after
''' saving the page on screen.
''' </summary>
Friend Class frmCommandSetVariable

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Per-variable state indexed by page number 1 to 5. Because the argument text boxes show only
    ''' one page at a time, these arrays hold the only copy of the values of the pages not on
    ''' screen.
    ''' </summary>
    Private varName(5) As String
    Private varFunction(5) As String
    Private varData1(5) As String
    Private varData2(5) As String
    Private varData3(5) As String
    Private varData4(5) As String
    ''' <summary>
    ''' 1-based number of the page whose values are currently in the shared text boxes, so the
    ''' page-change handler saves them to the right slot before loading the new page. It starts at 1
    ''' because Load fills the boxes with variable 1 last.
    ''' </summary>
    Private lastPage As Integer = 1

    ''' <summary>
    ''' Fills all five name combos with the same list: every entry of gVariables, followed by every
    ''' entry of gVariablesShared, each wrapped as "&lt;name&gt;". A name present in both lists
    ''' appears twice. The items are cleared first, so repeated calls do not pile up entries.
    ''' </summary>
    Private Sub LoadVariables()

        ' Any exception is swallowed, leaving the combos with whatever was added before the
        ' failure.
        Try
            cmbVarName1.Items.Clear()
            cmbVarName2.Items.Clear()
            cmbVarName3.Items.Clear()
            cmbVarName4.Items.Clear()
            cmbVarName5.Items.Clear()

            ' Either list may be Nothing, in which case that list is simply skipped.
            If gVariables IsNot Nothing Then

                For Each clsVar As clsVariable In gVariables

                    cmbVarName1.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName2.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName3.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName4.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName5.Items.Add("<" & clsVar.varName & ">")

                Next

            End If

            ' Shared variables are added after the ones in gVariables, so they appear lower in
            ' every combo.
            If gVariablesShared IsNot Nothing Then

                For Each clsVar As clsVariable In gVariablesShared

                    cmbVarName1.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName2.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName3.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName4.Items.Add("<" & clsVar.varName & ">")
                    cmbVarName5.Items.Add("<" & clsVar.varName & ">")

                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the name lists while keeping each combo's current text where it is still offered.
    ''' Example: if cmbVarName2 shows "&lt;Total&gt;" and the reload still lists "&lt;Total&gt;", it
    ''' is put back; if that variable is no longer listed, the text is not restored.
    ''' </summary>
    Private Sub RefreshVariables()

        Try

            'Save selected values:

            Dim lVariable1 As String = cmbVarName1.Text
            ' The texts must be captured before LoadVariables runs, because its Items.Clear calls
            ' can reset the combos' selection.
            Dim lVariable2 As String = cmbVarName2.Text
            Dim lVariable3 As String = cmbVarName3.Text
            Dim lVariable4 As String = cmbVarName4.Text
            Dim lVariable5 As String = cmbVarName5.Text

            'Reload variables:

            LoadVariables()

            'Select values:

            If lVariable1 <> "" And cmbVarName1.Items.Contains(lVariable1) Then

                ' Empty text is never restored, and restoring requires an exact match with the
                ' bracketed item text.
                cmbVarName1.Text = lVariable1

            End If

            If lVariable2 <> "" And cmbVarName2.Items.Contains(lVariable2) Then

                cmbVarName2.Text = lVariable2

            End If

            If lVariable3 <> "" And cmbVarName3.Items.Contains(lVariable3) Then

                cmbVarName3.Text = lVariable3

            End If

            If lVariable4 <> "" And cmbVarName4.Items.Contains(lVariable4) Then

                cmbVarName4.Text = lVariable4

            End If

            If lVariable5 <> "" And cmbVarName5.Items.Contains(lVariable5) Then

                cmbVarName5.Text = lVariable5

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Load fills the name lists first, so the stored names can match their items. It then loads
    ''' variables 2 to 5 and variable 1 last. Since the four argument boxes are shared, each block
    ''' overwrites them, and doing variable 1 last leaves its arguments on screen for the first
    ''' page.
    ''' </summary>
    Private Sub frmCommandSetVariable_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Check gVariables:

        If gVariables Is Nothing And gVariablesShared Is Nothing Then

            ' This fires only when both lists are Nothing; an existing but empty list passes the
            ' check.
            MessageBox.Show("There are no variables defined!" & vbCrLf & vbCrLf & "Please define at least one user-defined variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Me.Close()

        End If

        'Load variables:

        LoadVariables()

        'Set variables:

        'Verbose Logging:
        If gData(0) <> "" Then chkDisableVerboseLog.Checked = CBool(gData(0))

        'Variable2:
        If gData(7) <> "" Then cmbVarName2.Text = gData(7)
        ' An empty stored function falls back to InitVariable. Setting the combo text raises its
        ' TextChanged handler, which runs SetFunction for page 2. That can relabel and blank the
        ' shared fields, but the text box assignments just after it come later.
        If gData(8) <> "" Then cmbFunction2.Text = gData(8) Else cmbFunction2.Text = "InitVariable"

        ' These writes only briefly show variable 2's arguments, because later blocks overwrite
        ' the same boxes. What persists for the page is the array copy below.
        txtDataA1.Text = gData(9)
        txtDataA2.Text = gData(10)
        txtDataA3.Text = gData(11)
        txtDataA4.Text = gData(12)

        ' The arrays take the values straight from gData rather than from the shared boxes, so
        ' variable 2's arguments survive the reuse of the boxes. varFunction takes the combo text,
        ' so an empty stored function becomes InitVariable.
        varName(2) = gData(7)
        varFunction(2) = cmbFunction2.Text
        varData1(2) = gData(9)
        varData2(2) = gData(10)
        varData3(2) = gData(11)
        varData4(2) = gData(12)

        'Variable3:
        If gData(13) <> "" Then cmbVarName3.Text = gData(13)
        If gData(14) <> "" Then cmbFunction3.Text = gData(14) Else cmbFunction3.Text = "InitVariable"

        txtDataA1.Text = gData(15)
        txtDataA2.Text = gData(16)
        txtDataA3.Text = gData(17)
        txtDataA4.Text = gData(18)

        ' Same six-slot layout: variable 3 reads gData 13 through 18.
        varName(3) = gData(13)
        varFunction(3) = cmbFunction3.Text
        varData1(3) = gData(15)
        varData2(3) = gData(16)
        varData3(3) = gData(17)
        varData4(3) = gData(18)

        'Variable4:
        If gData(19) <> "" Then cmbVarName4.Text = gData(19)
        If gData(20) <> "" Then cmbFunction4.Text = gData(20) Else cmbFunction4.Text = "InitVariable"

        txtDataA1.Text = gData(21)
        txtDataA2.Text = gData(22)
        txtDataA3.Text = gData(23)
        txtDataA4.Text = gData(24)

        varName(4) = gData(19)
        varFunction(4) = cmbFunction4.Text
        varData1(4) = gData(21)
        varData2(4) = gData(22)
        varData3(4) = gData(23)
        varData4(4) = gData(24)

        'Variable5:
        If gData(25) <> "" Then cmbVarName5.Text = gData(25)
        If gData(26) <> "" Then cmbFunction5.Text = gData(26) Else cmbFunction5.Text = "InitVariable"

        txtDataA1.Text = gData(27)
        txtDataA2.Text = gData(28)
        txtDataA3.Text = gData(29)
        txtDataA4.Text = gData(30)

        varName(5) = gData(25)
        varFunction(5) = cmbFunction5.Text
        varData1(5) = gData(27)
        varData2(5) = gData(28)
        varData3(5) = gData(29)
        varData4(5) = gData(30)

        'Variable1:
        varName(1) = gData(1)
        ' Variable 1's arrays are filled before its function combo is set, unlike the other
        ' blocks. When the combo's TextChanged handler then fires, SetFunction stores InitVariable
        ' here in place of an empty value.
        varFunction(1) = gData(2)
        varData1(1) = gData(3)
        varData2(1) = gData(4)
        varData3(1) = gData(5)
        varData4(1) = gData(6)

        If gData(1) <> "" Then cmbVarName1.Text = gData(1)
        If gData(2) <> "" Then cmbFunction1.Text = gData(2) Else cmbFunction1.Text = "InitVariable"

        ' These are the last writes to the shared boxes during Load, so page 1 opens showing
        ' variable 1's arguments.
        txtDataA1.Text = gData(3)
        txtDataA2.Text = gData(4)
        txtDataA3.Text = gData(5)
        txtDataA4.Text = gData(6)

    End Sub

    ''' <summary>
    ''' OK saves the page on screen first, since its text boxes may hold edits not yet copied into
    ''' the arrays. It then replaces gData with a fresh array built only from those arrays.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        SaveVars(navMain.SelectedIndex + 1)

        ' New String(30) creates indices 0 to 30: exactly the verbose flag plus five blocks of
        ' six.
        gData = New String(30) {}

        'Set data:

        If chkDisableVerboseLog.Checked = True Then

            ' The flag is stored as "1" or "0"; Load reads it back with CBool, which turns "1"
            ' into True and "0" into False.
            gData(0) = "1"

        Else

            gData(0) = "0"

        End If

        ' Variable k goes to gData(6k-5) through gData(6k). For example, variable 4 puts its name
        ' in 19, its function in 20 and its arguments in 21 to 24.
        gData(1) = varName(1)
        gData(2) = varFunction(1)
        gData(3) = varData1(1)
        gData(4) = varData2(1)
        gData(5) = varData3(1)
        gData(6) = varData4(1)

        gData(7) = varName(2)
        gData(8) = varFunction(2)
        gData(9) = varData1(2)
        gData(10) = varData2(2)
        gData(11) = varData3(2)
        gData(12) = varData4(2)

        gData(13) = varName(3)
        gData(14) = varFunction(3)
        gData(15) = varData1(3)
        gData(16) = varData2(3)
        gData(17) = varData3(3)
        gData(18) = varData4(3)

        gData(19) = varName(4)
        gData(20) = varFunction(4)
        gData(21) = varData1(4)
        gData(22) = varData2(4)
        gData(23) = varData3(4)
        gData(24) = varData4(4)

        gData(25) = varName(5)
        gData(26) = varFunction(5)
        gData(27) = varData1(5)
        gData(28) = varData2(5)
        gData(29) = varData3(5)
        gData(30) = varData4(5)

        ' Setting DialogResult on a form shown modally closes it and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Cancel leaves gData exactly as it was, since only OK rebuilds it.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Records strFunction as page iIndex's function and lays out the four shared argument fields
    ''' for it. Each field whose label stays empty is hidden together with its picture, browse and
    ''' zoom controls, and each labelled field is shown with that label. A name with no case, or
    ''' with an empty case such as GetComputerName, hides all four fields.
    ''' </summary>
    Private Sub SetFunction(strFunction As String, iIndex As Integer)

        Dim lblTextA1 As String = ""
        Dim lblTextA2 As String = ""
        Dim lblTextA3 As String = ""
        Dim lblTextA4 As String = ""
        Dim strDefaultA1 As String = ""
        Dim strDefaultA2 As String = ""
        Dim strDefaultA3 As String = ""
        Dim strDefaultA4 As String = ""
        Dim bVisible As Boolean

        'Hide Regular Expression Test CmdButton:

        cmdTest.Visible = False

        'Select Function:

        If strFunction = "" Then

            ' An empty name means InitVariable, which cmdClear relies on when it calls this with
            ' "".
            strFunction = "InitVariable"

        End If

        ' This is where a typed or picked function reaches the array, so the stored function does
        ' not depend on SaveVars alone.
        varFunction(iIndex) = strFunction

        ' Under VB's default binary comparison, matching is exact and case-sensitive, so a typed
        ' "uppercase" matches no case and hides every field.
        Select Case strFunction

            Case "InitVariable"

                lblTextA1 = "New Value of Variable :"

            Case "CreateHash"

                lblTextA1 = "String :"

            ' The four SHA variants share one layout; field 4 stays unlabelled and is hidden.
            Case "CreateSha1Hash", "CreateSha256Hash", "CreateSha384Hash", "CreateSha512Hash"

                'Encode:

                lblTextA1 = "String :"
                lblTextA2 = "Output: DEC=decimal, HEX=hexadecimal, BASE64=Base64"
                lblTextA3 = "Encoding: DEFAULT, ASCII, UTF8, etc."

            Case "SubString"

                'SubString:

                lblTextA1 = "Start of SubString :"
                lblTextA2 = "Length of SubString :"
                lblTextA3 = "String to Perform Function on :"

            Case "StringLength"

                'StringLength:

                lblTextA1 = "String :"

            Case "GetHttpWebRequestStatusCode", "GetHttpWebRequestStatusDescription"

                'GetHttpWebRequestStatusCode:

                lblTextA1 = "Url :"

            Case "FindString"

                'FindString:

                lblTextA1 = "Start at Position :"
                lblTextA2 = "Search for String :"
                lblTextA3 = "String to Perform Function on :"

            Case "TrimString"

                'TrimString:

                lblTextA1 = "String to Perform Function on :"

            Case "UpperCase"

                'UpperCase:

                lblTextA1 = "String :"

            Case "LowerCase"

                'LowerCase:

                lblTextA1 = "String :"

            Case "ReplaceChar"

                'ReplaceChar:

                lblTextA1 = "Search for Char(s) :"
                lblTextA2 = "Replace With String :"
                lblTextA3 = "String to Perform Function on :"

            Case "ReplaceString"

                'ReplaceString:

                lblTextA1 = "Search for String :"
                lblTextA2 = "Replace With String :"
                lblTextA3 = "String to Perform Function on :"

            Case "ReplaceSpace"

                'ReplaceSpace:

                lblTextA1 = "String to Perform Function on :"
                lblTextA2 = "Replace String :"

            Case "StripChar"

                'StripChar:

                lblTextA1 = "Char(s) to Strip :"
                lblTextA2 = "String to Perform Function on :"

            Case "Int"

                'Int:

                lblTextA1 = "Value :"

            Case "Add"

                'Add:

                lblTextA1 = "Value-1 :"
                lblTextA2 = "Value-2 :"

            Case "Subtract"

                'Subtract:

                lblTextA1 = "Value-1 :"
                lblTextA2 = "Value-2 :"

            Case "Multiply"

                'Multiply:

                lblTextA1 = "Value-1 :"
                lblTextA2 = "Value-2 :"

            Case "Divide"

                'Divide:

                lblTextA1 = "Value-1 :"
                lblTextA2 = "Value-2 :"

            Case "GetPSInfo"

                'GetPSInfo:

                lblTextA1 = "Sourcefile to Get PS-Info From :"
                lblTextA2 = "Postscript String to Look For :"
                ' This is the only default in the table. Whenever GetPSInfo is laid out, field 2
                ' is set to "%%Title:", replacing any text already there.
                strDefaultA2 = "%%Title:"

            Case "GetPDCName"

                'GetPDCName:

                lblTextA1 = "Specify ComputerName or Leave Blank :"
                lblTextA2 = "Specify DomainName or Leave Blank :"

            Case "GetFileTotalLines"

                'GetFileTotalLines:

                lblTextA1 = "Sourcefile :"

            Case "GetFileLine"

                'GetFileLine:

                lblTextA1 = "Sourcefile :"
                lblTextA2 = "Line-number :"

            Case "GetFileSize"

                'GetFileSize:

                lblTextA1 = "Filepath\filename :"

            Case "GetPDFPageCount"

                'GetPDFPageCount:

                lblTextA1 = "PDF-file :"

            Case "GetFileContent"

                'GetFileContent:

                lblTextA1 = "Sourcefile :"
                lblTextA2 = "Start Line nr. (n or START or RegExpr) :"
                lblTextA3 = "End Line nr. (n or END or RegExpr) :"

            Case "GetEnvironVariable"

                'GetEnvironVariable:

                lblTextA1 = "Environment Variable :"

            ' cmdTest is shown only for the three regular-expression functions and
            ' ExtractStringFromFile; every call hides it first.
            Case "RegExpTest"

                'RegExpTest:

                cmdTest.Visible = True
                lblTextA1 = "String to Test :"
                lblTextA2 = "Regular Expression :"
                lblTextA3 = "Options (i=IgnoreCase, m=MultiLine) :"

            Case "RegExpReplace"

                'RegExpReplace:

                cmdTest.Visible = True
                lblTextA1 = "String to Process :"
                lblTextA2 = "Regular Expression :"
                lblTextA3 = "Replacement String :"
                lblTextA4 = "Options (i=IgnoreCase, m=MultiLine) :"

            Case "RegExpReplaceGroup"

                'RegExpReplaceGroup:

                cmdTest.Visible = True
                lblTextA1 = "String to Process :"
                lblTextA2 = "Regular Expression :"
                lblTextA3 = "Replacement Strings :"
                lblTextA4 = "Options (i=IgnoreCase, m=MultiLine) :"

            Case "ExtractStringFromFile"

                'ExtractStringFromFile:

                cmdTest.Visible = True
                lblTextA1 = "Filename :"
                lblTextA2 = "Regular Expression :"
                lblTextA3 = "Replacement String :"
                lblTextA4 = "Options (i=IgnoreCase, m=MultiLine) :"

            Case "DateAdd"

                'DateAdd:

                lblTextA1 = "Date : (optional: [format])"
                lblTextA2 = "Interval (y,q,M,d,dd,w,ww,h,m,s) :"
                lblTextA3 = "Number :"
                lblTextA4 = "Format (optional) :"

            Case "DateTimeFormat"

                'DateTimeFormat:

                lblTextA1 = "Date/Time : (optional: [format])"
                lblTextA2 = "Format :"

            ' Empty cases take no arguments, so all four fields end up hidden.
            Case "TrialKeyExp"

            Case "DateTimeDiff"

                'DateTimeDiff:

                lblTextA1 = "Date1 (or time1) : (optional: [format])"
                lblTextA2 = "Date2 (or time2) : (optional: [format])"
                lblTextA3 = "Interval (y,q,M,d,dd,w,ww,h,m,s) :"

            Case "GetUptimeMinutes"

            Case "GetComputerName"

            Case "GetDefaultPrinter"

            Case "GetTempDirectory"

            Case "GetUserName"

            Case "GetMemoryLoad"

            Case "GetSystemDecimalSign"

            Case "GetDriveTotalSpace", "GetDriveFreeSpace", "GetDriveUsedSpace"

                'Get Drive Totalspace, Freespace or Usedspace:

                lblTextA1 = "Drive Letter (c:) :"
                ' The prompts list the accepted codes, but this form stores whatever is typed
                ' without checking it.
                lblTextA2 = "Unit Size (empty=bytes, k=KiloBytes, m=MegaBytes, g=GigaBytes, t=TeraBytes) :"
                lblTextA3 = "{username:password@}Computername :"

            Case "GetDriveFormat", "GetDriveType"

                lblTextA1 = "Drive Letter (c:) :"
                lblTextA2 = "{username:password@}Computername :"

            Case "GetPhysicalMemoryAvailable", "GetVirtualMemoryAvailable", "GetPhysicalMemoryTotal", "GetVirtualMemoryTotal"

                lblTextA1 = "Unit Size (empty=KiloBytes, m=MegaBytes, g=GigaBytes, t=TeraBytes) :"
                lblTextA2 = "{username:password@}Computername :"

            Case "RandomKey"

                lblTextA1 = "a=a-z,A=A-Z,0=0-9,S=special chrs,p=pwd chrs, or c={charlist} :"
                lblTextA2 = "Length :"

            Case "FileGetCreationTime", "FileGetLastAccessTime", "FileGetLastWriteTime"

                lblTextA1 = "Fullpath to file :"

            Case "DirectoryGetCreationTime", "DirectoryGetLastAccessTime", "DirectoryGetLastWriteTime"

                'DirectoryGetCreationTime
                'DirectoryGetLastAccessTime
                'DirectoryGetLastWriteTime

                lblTextA1 = "Fullpath to directory :"

            Case "GetDirectoryNumFiles"

                'Directory Get Number of Files:

                lblTextA1 = "Directory :"
                lblTextA2 = "Filter (wildcards) :"
                lblTextA3 = "Option : 1=Include Subdirectories"

            Case "GetExcelSheetCellValue"

                'GetExcelSheetCellValue:

                lblTextA1 = "Excel workbook file :"
                lblTextA2 = "Sheet Name :"
                lblTextA3 = "Cell :"

            Case "SetExcelSheetCellValue"

                'SetExcelSheetCellValue:

                lblTextA1 = "Excel workbook file :"
                lblTextA2 = "Sheet Name :"
                lblTextA3 = "Cell (or cell1]#[cell2]#[etc) :"
                lblTextA4 = "Value (or value1]#[value2]#[etc) :"

            Case "PadLeft", "PadRight"

                'PadLeft, PadRight:

                lblTextA1 = "String :"
                lblTextA2 = "Total width :"
                lblTextA3 = "Padding character :"

            Case "RandomGUID"

                'Get Random GUID:

                lblTextA1 = "Option 1=lowercase, 2=uppercase, 3={lowercase}, 4={uppercase} :"

            Case "CheckDigit"

                'CheckDigit:

                lblTextA1 = "Number :"
                lblTextA2 = "Option (0 or 1): "

            Case "GetImageResolutionX", "GetImageResolutionY", "GetImageSizeX", "GetImageSizeY"

                'Get Image Information

                lblTextA1 = "Imagefile:"

            Case "DaysInMonth", "LastDayInMonth"

                'Get DaysInMonth or LastDayInMonth

                lblTextA1 = "Year (yyyy) :"
                lblTextA2 = "Month (mm) :"

            Case "GetXPathData", "GetXPathCount"

                'GetXPathData, GetXPathCount:

                lblTextA1 = "XML file:"
                lblTextA2 = "XPath Query:"

            Case "GetEncoding"

                'Get encoding

                lblTextA1 = "Filename :"

            Case "ConvertUnixDateTime"

                'Convert UnixDateTime:

                lblTextA1 = "Unix Timestamp :"
                lblTextA2 = "Unix Timestamp Format (s=seconds, m=milliseconds) :"
                lblTextA3 = "Output Format (example: dd-MMM-yyyy HH:mm:ss) :"

            Case "AwsGlacierJobStatus"

                'AwsGlacierJobStatus:

                lblTextA1 = "Connect Information (accesskey@secretkey@regionendpoint) :"
                lblTextA2 = "Vault Name :"
                lblTextA3 = "Job ID :"

            Case "DecryptAesPassword"

                'DecryptAesPassword:

                lblTextA1 = "AES Keyfile :"
                lblTextA2 = "Encrypted Password :"

            Case "GetFileNameFromPath", "GetDirectoryNameFromPath"

                'GetFileNameFromPath, GetDirectoryNameFromPath:

                lblTextA1 = "Full path :"

        End Select

        'Display Fields:

        'Field1:

        If lblTextA1 = "" Then

            ' Field 1 is hidden only when the function gives it no label, and its text is not
            ' blanked, unlike fields 2 to 4 below.
            bVisible = False

        Else

            bVisible = True
            lblA1.Text = lblTextA1

            ' A default is applied only to a field that is being shown.
            If strDefaultA1 <> "" Then

                txtDataA1.Text = strDefaultA1

            End If

        End If

        ' Each field toggles five controls together; a control added beside a field must be
        ' toggled here as well.
        picDataA1.Visible = bVisible
        lblA1.Visible = bVisible
        txtDataA1.Visible = bVisible
        cmdBrowse1.Visible = bVisible
        cmdZoom1.Visible = bVisible

        'Field2:

        If lblTextA2 = "" Then

            bVisible = False

        Else

            bVisible = True
            lblA2.Text = lblTextA2

            If strDefaultA2 <> "" Then

                txtDataA2.Text = strDefaultA2

            End If

        End If

        picDataA2.Visible = bVisible
        lblA2.Visible = bVisible
        txtDataA2.Visible = bVisible
        cmdBrowse2.Visible = bVisible
        cmdZoom2.Visible = bVisible

        'Field3:

        If lblTextA3 = "" Then

            bVisible = False

        Else

            bVisible = True
            lblA3.Text = lblTextA3

            If strDefaultA3 <> "" Then

                txtDataA3.Text = strDefaultA3

            End If

        End If

        picDataA3.Visible = bVisible
        lblA3.Visible = bVisible
        txtDataA3.Visible = bVisible
        cmdBrowse3.Visible = bVisible
        cmdZoom3.Visible = bVisible

        'Field4:

        If lblTextA4 = "" Then

            bVisible = False

        Else

            bVisible = True
            lblA4.Text = lblTextA4

            If strDefaultA4 <> "" Then

                txtDataA4.Text = strDefaultA4

            End If

        End If

        picDataA4.Visible = bVisible
        lblA4.Visible = bVisible
        txtDataA4.Visible = bVisible
        cmdBrowse4.Visible = bVisible
        cmdZoom4.Visible = bVisible

        ' Hidden fields 2 to 4 are blanked so that an earlier function's arguments do not reach
        ' the arrays through SaveVars. Example: switching from ReplaceString to UpperCase hides
        ' fields 2 and 3 and empties them, leaving only field 1's text.
        If txtDataA2.Visible = False Then txtDataA2.Text = ""
        If txtDataA3.Visible = False Then txtDataA3.Text = ""
        If txtDataA4.Visible = False Then txtDataA4.Text = ""

    End Sub

    ''' <summary>
    ''' Opens the regular-expression test dialog modally and disposes it once it closes. Nothing
    ''' from that dialog is copied into this form's fields.
    ''' </summary>
    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click

        Dim frmTestRegularExpressions As Form = New Form
        Dim frmRE As frmTestRE = Nothing

        frmRE = New frmTestRE

        frmRE.ShowDialog()
        frmRE.Dispose()
        frmTestRegularExpressions.Dispose()

    End Sub

    ''' <summary>
    ''' Picking a name records it for page 1 at once and adds an asterisk to the page caption to
    ''' flag the change; cmdClear removes the asterisk again.
    ''' </summary>
    Private Sub cmbVarName1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarName1.SelectedIndexChanged

        varName(1) = cmbVarName1.Text
        navPage1.Text = "Variable1*"

    End Sub

    Private Sub cmbVarName2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarName2.SelectedIndexChanged

        varName(2) = cmbVarName2.Text
        navPage2.Text = "Variable2*"

    End Sub

    Private Sub cmbVarName3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarName3.SelectedIndexChanged

        varName(3) = cmbVarName3.Text
        navPage3.Text = "Variable3*"

    End Sub

    Private Sub cmbVarName4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarName4.SelectedIndexChanged

        varName(4) = cmbVarName4.Text
        navPage4.Text = "Variable4*"

    End Sub

    Private Sub cmbVarName5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVarName5.SelectedIndexChanged

        varName(5) = cmbVarName5.Text
        navPage5.Text = "Variable5*"

    End Sub

    ''' <summary>
    ''' Clears only the page on screen: its combos, the shared argument boxes and its array slot,
    ''' then its caption and field layout. The caption is reset after the combos, because clearing
    ''' the name combo can raise SelectedIndexChanged, which would add the asterisk back.
    ''' </summary>
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click

        Dim iPageSelected As Integer = navMain.SelectedIndex

        Select Case iPageSelected

            Case 0

                ' Cases 0 to 4 are the navigator's zero-based page indices, one below the array
                ' slots.
                cmbVarName1.SelectedItem = Nothing
                cmbFunction1.SelectedItem = Nothing

            Case 1

                cmbVarName2.SelectedItem = Nothing
                cmbFunction2.SelectedItem = Nothing

            Case 2

                cmbVarName3.SelectedItem = Nothing
                cmbFunction3.SelectedItem = Nothing

            Case 3

                cmbVarName4.SelectedItem = Nothing
                cmbFunction4.SelectedItem = Nothing

            Case 4

                cmbVarName5.SelectedItem = Nothing
                cmbFunction5.SelectedItem = Nothing

        End Select

        ' The argument boxes are shared, so clearing them affects only the page on screen; other
        ' pages keep their values in the arrays.
        txtDataA1.Text = ""
        txtDataA2.Text = ""
        txtDataA3.Text = ""
        txtDataA4.Text = ""

        ' The array slot is one above SelectedIndex, so page index 2 clears slot 3.
        varName(navMain.SelectedIndex + 1) = ""
        varFunction(navMain.SelectedIndex + 1) = ""
        varData1(navMain.SelectedIndex + 1) = ""
        varData2(navMain.SelectedIndex + 1) = ""
        varData3(navMain.SelectedIndex + 1) = ""
        varData4(navMain.SelectedIndex + 1) = ""

        ' Rebuilds the plain caption, for example "Variable3", dropping any asterisk.
        navMain.Pages.Item(navMain.SelectedIndex).Text = "Variable" & (navMain.SelectedIndex + 1).ToString

        ' SetFunction with "" stores InitVariable as this page's function and shows only field 1.
        SetFunction("", navMain.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Switching pages swaps the contents of the shared argument boxes. The outgoing page's values
    ''' are saved under lastPage, lastPage moves to the new page, SetFunction lays out the fields
    ''' for the new page's stored function, and the stored name, function and arguments are written
    ''' back. The boxes must be filled after SetFunction, because SetFunction blanks hidden fields
    ''' and may write a default.
    ''' </summary>
    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged

        'Save data:

        SaveVars(lastPage)
        ' lastPage must change only after the save, or the outgoing values would go into the new
        ' page's slot.
        lastPage = navMain.SelectedIndex + 1

        'Show data:

        SetFunction(varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1), CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

        ' The sender is navMain, so this is navMain.SelectedIndex, and each array slot used below
        ' is this index plus 1.
        Select Case CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex

            Case 0

                ' Setting the function combo raises its TextChanged handler, which reruns
                ' SetFunction for this page before the text boxes are filled. That keeps the
                ' argument values below as the last writes.
                cmbVarName1.Text = varName(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                cmbFunction1.Text = varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA1.Text = varData1(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA2.Text = varData2(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA3.Text = varData3(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA4.Text = varData4(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

            Case 1

                cmbVarName2.Text = varName(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                cmbFunction2.Text = varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA1.Text = varData1(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA2.Text = varData2(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA3.Text = varData3(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA4.Text = varData4(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

            Case 2

                cmbVarName3.Text = varName(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                cmbFunction3.Text = varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA1.Text = varData1(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA2.Text = varData2(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA3.Text = varData3(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA4.Text = varData4(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

            Case 3

                cmbVarName4.Text = varName(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                cmbFunction4.Text = varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA1.Text = varData1(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA2.Text = varData2(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA3.Text = varData3(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA4.Text = varData4(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

            Case 4

                cmbVarName5.Text = varName(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                cmbFunction5.Text = varFunction(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA1.Text = varData1(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA2.Text = varData2(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA3.Text = varData3(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)
                txtDataA4.Text = varData4(CType(sender, ComponentFactory.Krypton.Navigator.KryptonNavigator).SelectedIndex + 1)

        End Select

    End Sub

    ''' <summary>
    ''' The text box receives focus before the form's context menu opens at the click point, so it
    ''' is the active control while the menu is up.
    ''' </summary>
    Private Sub picDataA1_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA1.MouseDown

        txtDataA1.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picDataA2_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA2.MouseDown

        txtDataA2.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picDataA3_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA3.MouseDown

        txtDataA3.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picDataA4_MouseDown(sender As Object, e As MouseEventArgs) Handles picDataA4.MouseDown

        txtDataA4.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Both SelectedIndexChanged and TextChanged call SetFunction, so typing a name as well as
    ''' picking one re-lays the fields. A pick can fire both events, running SetFunction twice with
    ''' the same outcome.
    ''' </summary>
    Private Sub cmbFunction1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction1.SelectedIndexChanged

        SetFunction(cmbFunction1.Text, 1)

    End Sub

    Private Sub cmbFunction1_TextChanged(sender As Object, e As EventArgs) Handles cmbFunction1.TextChanged

        SetFunction(cmbFunction1.Text, 1)

    End Sub

    Private Sub cmbFunction2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction2.SelectedIndexChanged

        SetFunction(cmbFunction2.Text, 2)

    End Sub

    Private Sub cmbFunction2_TextChanged(sender As Object, e As EventArgs) Handles cmbFunction2.TextChanged

        SetFunction(cmbFunction2.Text, 2)

    End Sub

    Private Sub cmbFunction3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction3.SelectedIndexChanged

        SetFunction(cmbFunction3.Text, 3)

    End Sub

    Private Sub cmbFunction3_TextChanged(sender As Object, e As EventArgs) Handles cmbFunction3.TextChanged

        SetFunction(cmbFunction3.Text, 3)

    End Sub

    Private Sub cmbFunction4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction4.SelectedIndexChanged

        SetFunction(cmbFunction4.Text, 4)

    End Sub

    Private Sub cmbFunction4_TextChanged(sender As Object, e As EventArgs) Handles cmbFunction4.TextChanged

        SetFunction(cmbFunction4.Text, 4)

    End Sub

    Private Sub cmbFunction5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFunction5.SelectedIndexChanged

        SetFunction(cmbFunction5.Text, 5)

    End Sub

    Private Sub cmbFunction5_TextChanged(sender As Object, e As EventArgs) Handles cmbFunction5.TextChanged

        SetFunction(cmbFunction5.Text, 5)

    End Sub

    ''' <summary>
    ''' Copies what is on screen into slot iIndex: the shared argument boxes plus the name and
    ''' function combos of the page with that number. It must run before the boxes are refilled for
    ''' another page, or the edits are lost. An index outside 1 to 5 matches no case, so only the
    ''' argument copies happen, and an index above 5 exceeds the arrays' bounds.
    ''' </summary>
    Private Sub SaveVars(iIndex As Integer)

        'Save Data:
        varData1(iIndex) = txtDataA1.Text
        varData2(iIndex) = txtDataA2.Text
        varData3(iIndex) = txtDataA3.Text
        varData4(iIndex) = txtDataA4.Text

        Select Case iIndex

            Case 1
                varName(iIndex) = cmbVarName1.Text
                varFunction(iIndex) = cmbFunction1.Text

            Case 2
                varName(iIndex) = cmbVarName2.Text
                varFunction(iIndex) = cmbFunction2.Text

            Case 3
                varName(iIndex) = cmbVarName3.Text
                varFunction(iIndex) = cmbFunction3.Text

            Case 4
                varName(iIndex) = cmbVarName4.Text
                varFunction(iIndex) = cmbFunction4.Text

            Case 5
                varName(iIndex) = cmbVarName5.Text
                varFunction(iIndex) = cmbFunction5.Text

        End Select

    End Sub

    ''' <summary>
    ''' Stores this page's name combo in lVarObject, which is declared outside this class, then
    ''' opens the variable popup menu at the click point.
    ''' </summary>
    Private Sub picVar1_MouseDown(sender As Object, e As MouseEventArgs) Handles picVar1.MouseDown

        lVarObject = cmbVarName1
        modSetVariable.VariablePopupMenu().Show(sender, e.Location)

    End Sub

    Private Sub picVar2_MouseDown(sender As Object, e As MouseEventArgs) Handles picVar2.MouseDown

        lVarObject = cmbVarName2
        modSetVariable.VariablePopupMenu().Show(sender, e.Location)

    End Sub

    Private Sub picVar3_MouseDown(sender As Object, e As MouseEventArgs) Handles picVar3.MouseDown

        lVarObject = cmbVarName3
        modSetVariable.VariablePopupMenu().Show(sender, e.Location)

    End Sub

    Private Sub picVar4_MouseDown(sender As Object, e As MouseEventArgs) Handles picVar4.MouseDown

        lVarObject = cmbVarName4
        modSetVariable.VariablePopupMenu().Show(sender, e.Location)

    End Sub

    Private Sub picVar5_MouseDown(sender As Object, e As MouseEventArgs) Handles picVar5.MouseDown

        lVarObject = cmbVarName5
        modSetVariable.VariablePopupMenu().Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' Rebuilds the name lists from gVariables and gVariablesShared as they are now, keeping
    ''' current choices that are still listed.
    ''' </summary>
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click

        RefreshVariables()

    End Sub

    ''' <summary>
    ''' A shift-click browses for a folder and a plain click for a file. The chosen path replaces
    ''' field 1's text, while a cancelled dialog leaves it unchanged. The same two dialogs serve all
    ''' four browse buttons.
    ''' </summary>
    Private Sub cmdBrowse1_MouseClick(sender As Object, e As MouseEventArgs) Handles cmdBrowse1.MouseClick

        'Shift click: select path

        If My.Computer.Keyboard.ShiftKeyDown Then

            With FolderBrowserDialog1

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA1.Text = .SelectedPath

                End If

            End With

        Else

            With OpenFileDialog1

                .Filter = "All files (*.*)|*.*"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA1.Text = .FileName

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same browse behaviour as field 1, writing into field 2.
    ''' </summary>
    Private Sub cmdBrowse2_MouseClick(sender As Object, e As MouseEventArgs) Handles cmdBrowse2.MouseClick

        'Shift click: select path

        If My.Computer.Keyboard.ShiftKeyDown Then

            With FolderBrowserDialog1

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA2.Text = .SelectedPath

                End If

            End With

        Else

            With OpenFileDialog1

                .Filter = "All files (*.*)|*.*"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA2.Text = .FileName

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same browse behaviour as field 1, writing into field 3.
    ''' </summary>
    Private Sub cmdBrowse3_MouseClick(sender As Object, e As MouseEventArgs) Handles cmdBrowse3.MouseClick

        'Shift click: select path

        If My.Computer.Keyboard.ShiftKeyDown Then

            With FolderBrowserDialog1

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA3.Text = .SelectedPath

                End If

            End With

        Else

            With OpenFileDialog1

                .Filter = "All files (*.*)|*.*"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA3.Text = .FileName

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Same browse behaviour as field 1, writing into field 4.
    ''' </summary>
    Private Sub cmdBrowse4_MouseClick(sender As Object, e As MouseEventArgs) Handles cmdBrowse4.MouseClick

        'Shift click: select path

        If My.Computer.Keyboard.ShiftKeyDown Then

            With FolderBrowserDialog1

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA4.Text = .SelectedPath

                End If

            End With

        Else

            With OpenFileDialog1

                .Filter = "All files (*.*)|*.*"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    txtDataA4.Text = .FileName

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Edits field 1 in a larger dialog. The "&lt;CrLf&gt;" token becomes real line breaks for
    ''' editing and is turned back on OK, so the one-line field stores multi-line text as tokens.
    ''' Example: "a&lt;CrLf&gt;b" shows as two lines and returns as "a&lt;CrLf&gt;b". Cancel keeps
    ''' the old text, and Using disposes the dialog.
    ''' </summary>
    Private Sub CmdZoom1_Click(sender As Object, e As EventArgs) Handles cmdZoom1.Click

        Using newfrmZoom As New frmZoom

            newfrmZoom.txtData.Text = txtDataA1.Text.Replace("<CrLf>", vbCrLf)

            If newfrmZoom.ShowDialog() = DialogResult.OK Then

                txtDataA1.Text = newfrmZoom.txtData.Text.Replace(vbCrLf, "<CrLf>")

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Same "&lt;CrLf&gt;" round trip for field 2.
    ''' </summary>
    Private Sub CmdZoom2_Click(sender As Object, e As EventArgs) Handles cmdZoom2.Click

        Using newfrmZoom As New frmZoom

            newfrmZoom.txtData.Text = txtDataA2.Text.Replace("<CrLf>", vbCrLf)

            If newfrmZoom.ShowDialog() = DialogResult.OK Then

                txtDataA2.Text = newfrmZoom.txtData.Text.Replace(vbCrLf, "<CrLf>")

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Same "&lt;CrLf&gt;" round trip for field 3.
    ''' </summary>
    Private Sub CmdZoom3_Click(sender As Object, e As EventArgs) Handles cmdZoom3.Click

        Using newfrmZoom As New frmZoom

            newfrmZoom.txtData.Text = txtDataA3.Text.Replace("<CrLf>", vbCrLf)

            If newfrmZoom.ShowDialog() = DialogResult.OK Then

                txtDataA3.Text = newfrmZoom.txtData.Text.Replace(vbCrLf, "<CrLf>")

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Same "&lt;CrLf&gt;" round trip for field 4.
    ''' </summary>
    Private Sub CmdZoom4_Click(sender As Object, e As EventArgs) Handles cmdZoom4.Click

        Using newfrmZoom As New frmZoom

            newfrmZoom.txtData.Text = txtDataA4.Text.Replace("<CrLf>", vbCrLf)

            If newfrmZoom.ShowDialog() = DialogResult.OK Then

                txtDataA4.Text = newfrmZoom.txtData.Text.Replace(vbCrLf, "<CrLf>")

            End If

        End Using

    End Sub

End Class
