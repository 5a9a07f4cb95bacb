Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Licence packs are kept under HKLM\MASTER_HIVE\&lt;pack&gt;\&lt;licence&gt;: the pack key holds Title,
''' Version, Type, Machine and Primary, each licence key Name, Company, LicenseKey, Expiration and
''' LicenseType, as the licence checks read them. A pack file holds the same values as
''' "label:value" fields joined by ":::", each field encoded with gInfo.LicensePackKey.
''' </summary>
Module modMain

    Friend gInfo As ProductInfo

    Friend MASTER_HIVE As String = ""
    Friend C_LIC_EXT As String = ""

    ''' <summary>
    ''' The pack key that install, export and the info panel work on.
    ''' </summary>
    Friend gItemHive As String = ""

    Friend Sub Startup()
        gInfo = New ProductInfo
        MASTER_HIVE = "SOFTWARE\" & gInfo.Company & "\LicenseManager"
        C_LIC_EXT = gInfo.LicExt
    End Sub

    ''' <summary>
    ''' With bInstalled the panel is cleared and hidden until a pack in tvKeys is chosen; otherwise it
    ''' shows the pack file that was opened last, and stays hidden while none is.
    ''' </summary>
    Friend Sub SetPackInfo(ByVal bInstalled As Boolean)
        With frmMain
            If bInstalled Then
                .lblTitel.Text = ""
                .lblVersion.Text = ""
                .lblType.Text = ""
                .lblComputername.Text = ""
                .lblPrimary.Text = ""
            Else
                .lblTitel.Text = .pTitle
                .lblVersion.Text = .pVersion
                .lblType.Text = .pType
                .lblComputername.Text = .pMachine
                .lblPrimary.Text = .pPrimary
            End If

            ' The same captions as for an installed pack: "serial" marks a dongle pack.
            If .lblPrimary.Text = "serial" Then
                .Label3.Text = "Serial nr. :"
                .Label4.Text = "Protection :"
                .lblPrimary.Text = "Dongle"
            Else
                .Label3.Text = "Computername :"
                .Label4.Text = "Primary :"
            End If

            Dim bShow As Boolean = Not bInstalled And .pTitle <> ""
            .lblTitel.Visible = bShow
            .lblVersion.Visible = bShow
            .lblType.Visible = bShow
            .lblComputername.Visible = bShow
            .lblPrimary.Visible = bShow
        End With
    End Sub

    ''' <summary>
    ''' Reads a pack file into the pack values and lvLicenses, one checked item per licence. Fields 0
    ''' to 5 are title, version, pack key, type, machine and primary; every later field is one licence
    ''' "name:Name:Company:LicenseKey:Expiration:LicenseType".
    ''' </summary>
    Friend Function LoadLicenses(ByVal strFilename As String) As Boolean
        Try
            Dim sData() As String
            Dim sLicenseData() As String = Split(File.ReadAllText(strFilename), ":::", -1, CompareMethod.Text)

            With frmMain
                .pTitle = _decrypt(sLicenseData(0), gInfo.LicensePackKey).Split(":"c)(1)
                .pVersion = _decrypt(sLicenseData(1), gInfo.LicensePackKey).Split(":"c)(1)
                gItemHive = _decrypt(sLicenseData(2), gInfo.LicensePackKey).Split(":"c)(1)
                .pType = _decrypt(sLicenseData(3), gInfo.LicensePackKey).Split(":"c)(1)
                .pMachine = _decrypt(sLicenseData(4), gInfo.LicensePackKey).Split(":"c)(1)
                .pPrimary = _decrypt(sLicenseData(5), gInfo.LicensePackKey).Split(":"c)(1)

                .lvLicenses.Items.Clear()
                For i As Integer = 6 To sLicenseData.Length - 1
                    If sLicenseData(i) <> "" Then
                        sData = _decrypt(sLicenseData(i), gInfo.LicensePackKey).Split(":"c)
                        If sData.Length > 1 Then
                            With .lvLicenses.Items.Add(sData(0), 4)
                                .Tag = sData
                                .Checked = True
                            End With
                        End If
                    End If
                Next

                .cmdInstallLicensePack.Enabled = .lvLicenses.Items.Count > 0
                .cmdSelectAll.Enabled = .lvLicenses.Items.Count > 0
                .cmdUnselectAll.Enabled = .lvLicenses.Items.Count > 0
            End With

            SetPackInfo(False)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Is this a valid license pack?", "Open License Pack", MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the pack values of the opened pack file and its checked licences under strHive.
    ''' </summary>
    Friend Function InstallLicensePack(ByVal strHive As String) As Boolean
        Try
            Dim sData() As String
            Dim sPath As String = "HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & strHive

            With frmMain
                If .lvLicenses.CheckedItems.Count = 0 Then
                    MessageBox.Show("No licenses selected!", "Install Licenses", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Return False
                End If

                My.Computer.Registry.SetValue(sPath, "Title", .pTitle)
                My.Computer.Registry.SetValue(sPath, "Version", .pVersion)
                My.Computer.Registry.SetValue(sPath, "Type", .pType)
                My.Computer.Registry.SetValue(sPath, "Machine", .pMachine)
                My.Computer.Registry.SetValue(sPath, "Primary", .pPrimary)

                For Each litem As ListViewItem In .lvLicenses.CheckedItems
                    sData = CType(litem.Tag, String())
                    My.Computer.Registry.SetValue(sPath & "\" & sData(0), "Name", sData(1))
                    My.Computer.Registry.SetValue(sPath & "\" & sData(0), "Company", sData(2))
                    My.Computer.Registry.SetValue(sPath & "\" & sData(0), "LicenseKey", sData(3))
                    My.Computer.Registry.SetValue(sPath & "\" & sData(0), "Expiration", sData(4))
                    My.Computer.Registry.SetValue(sPath & "\" & sData(0), "LicenseType", sData(5))
                Next
            End With

            MessageBox.Show("The selected licenses have been installed!", "Licenses Installed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Does your account have enough priviliges?", "Error Installing License", MessageBoxButtons.OK, MessageBoxIcon.Error) : Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills tvKeys with one node per installed pack and one child per licence in it.
    ''' </summary>
    Friend Sub LoadKeys()
        frmMain.tvKeys.Nodes.Clear()

        Using key As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(MASTER_HIVE)
            If key Is Nothing Then Exit Sub

            For Each strPack As String In key.GetSubKeyNames
                Dim pNode As TreeNode = frmMain.tvKeys.Nodes.Add(strPack, strPack, 3, 2)
                Using packKey As RegistryKey = key.OpenSubKey(strPack)
                    For Each strLicense As String In packKey.GetSubKeyNames
                        pNode.Nodes.Add(strLicense, strLicense, 4, 4)
                    Next
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes the installed pack gItemHive, with all its licences, to a pack file that
    ''' LoadLicenses reads back.
    ''' </summary>
    Friend Sub ExportPack(ByVal strFilename As String)
        Try
            Dim sFields As New List(Of String)
            Dim sPath As String = "HKEY_LOCAL_MACHINE\" & MASTER_HIVE & "\" & gItemHive

            sFields.Add(_encrypt("Title:" & My.Computer.Registry.GetValue(sPath, "Title", "").ToString, gInfo.LicensePackKey))
            sFields.Add(_encrypt("Version:" & My.Computer.Registry.GetValue(sPath, "Version", "").ToString, gInfo.LicensePackKey))
            sFields.Add(_encrypt("Key:" & gItemHive, gInfo.LicensePackKey))
            sFields.Add(_encrypt("Type:" & My.Computer.Registry.GetValue(sPath, "Type", "").ToString, gInfo.LicensePackKey))
            sFields.Add(_encrypt("Machine:" & My.Computer.Registry.GetValue(sPath, "Machine", "").ToString, gInfo.LicensePackKey))
            sFields.Add(_encrypt("Primary:" & My.Computer.Registry.GetValue(sPath, "Primary", "").ToString, gInfo.LicensePackKey))

            Using key As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(MASTER_HIVE & "\" & gItemHive)
                For Each strLicense As String In key.GetSubKeyNames
                    Using licKey As RegistryKey = key.OpenSubKey(strLicense)
                        sFields.Add(_encrypt(strLicense & ":" & licKey.GetValue("Name", "").ToString & ":" & licKey.GetValue("Company", "").ToString & ":" &
                                             licKey.GetValue("LicenseKey", "").ToString & ":" & licKey.GetValue("Expiration", "").ToString & ":" &
                                             licKey.GetValue("LicenseType", "").ToString, gInfo.LicensePackKey))
                    End Using
                Next
            End Using

            File.WriteAllText(strFilename, String.Join(":::", sFields))
            MessageBox.Show("The license pack has been exported!", "Export License Pack", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export License Pack", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function _decrypt(ByVal Data As String, ByVal TOOL_KEY As String) As String
        Data = _ConvertStringFromHex(Data)
        Dim ColNum As Short
        Dim KeyNum As Short
        Dim Result As String
        Result = Nothing
        If Len(TOOL_KEY) <> 0 Then
            For ColNum = 1 To CShort(Len(Data))
                KeyNum = CShort(Asc(Mid(Data, ColNum, 1)))
                KeyNum = CShort(KeyNum - Asc(Mid(TOOL_KEY, (ColNum Mod Len(TOOL_KEY)) + 1, 1)))
                Result = Result & Chr(KeyNum And &HFF)
            Next
        Else
            Result = Data
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The reverse of _decrypt: each character is shifted up by the key character and written as
    ''' two hex digits.
    ''' </summary>
    Private Function _encrypt(ByVal Data As String, ByVal TOOL_KEY As String) As String
        Dim ColNum As Short
        Dim KeyNum As Short
        Dim Result As String = ""
        For ColNum = 1 To CShort(Len(Data))
            KeyNum = CShort(Asc(Mid(Data, ColNum, 1)))
            If Len(TOOL_KEY) <> 0 Then KeyNum = CShort(KeyNum + Asc(Mid(TOOL_KEY, (ColNum Mod Len(TOOL_KEY)) + 1, 1)))
            Result = Result & Hex(KeyNum And &HFF).PadLeft(2, "0"c)
        Next
        Return Result
    End Function

    Private Function _ConvertStringFromHex(ByVal strHex As String) As String
        Dim i As Integer
        Dim strRet As String = Nothing, workStr As String = Nothing
        If Len(strHex) Mod 2 = 0 Then
            For i = 1 To Len(strHex) Step 2
                workStr = workStr & Chr(CInt("&H" & Mid$(strHex, i, 2)))
            Next
            strRet = workStr
        End If
        Return strRet
    End Function

End Module
