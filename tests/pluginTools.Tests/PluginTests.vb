Imports System.Windows.Forms
Imports Xunit

''' <summary>The plugin as the engine and the manager load it: its commands, the licence checks, a setup dialog.</summary>
Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"SetVariable", "KillProcess", "RunVBscript", "InDesignAutomation", "PhotoshopAutomation", "RunJscript",
        "RunVBDotNetCode", "RunCSharpDotNetCode", "ReadEXIF", "XMLformat", "PsExec", "Base64Decode", "Base64Encode", "DecodeXML", "HMACsign", "SIE-import",
        "ISSUU-upload", "Curl", "XslTransform", "RsaSignAndEncrypt", "RsaDecryptAndVerify", "MSreport", "XMLupdate", "SignXML", "CreateXMLenvelope",
        "PgpEncrypt", "PgpDecrypt", "PgpSignAndEncrypt", "SmsService", "RunScript"}

    ''' <summary>PaymentAnalyze is listed only with its own licence, which this machine has not.</summary>
    <Fact>
    Public Sub RegistersItsCommandsWithIcons()
        Using plugin As pluginTools.comClass = NewPlugin("")
            plugin.Init()
            Assert.Equal(Commands, Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray())
            Assert.Equal("Encryption", plugin.ModCat(Array.IndexOf(Commands, "PgpEncrypt")))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsSmall.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub LicenceChecksRefuseTheRuns()
        Dim dir As String = NewDir("unlicensed")
        Using plugin As pluginTools.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data("Hello", IO.Path.Combine(dir, "out.b64"), "0", "0", "0", "")
            plugin.Execute("Base64Encode", args, args)
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "out.b64")))
            Assert.Contains("Base64Encode is not registered", ErrorMessage(plugin))
            ' PaymentAnalyze checks its own licence again when it runs
            pluginTools.modCommon.gCommandName = "PaymentAnalyze"
            pluginTools.modPaymentAnalyze.RunPaymentAnalyze(Data("0", "", "BGMAX", "", "", IO.Path.Combine(dir, "r.xlsx"), "", "0", "", "", ""), args)
            Assert.Contains("PaymentAnalyze: no valid license found!", ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>
    ''' The Base64Decode dialog opens as the manager opens it (Properties, not in test mode); the fields are
    ''' filled and Ok pressed, and the data string comes back in SettingsRuntime's SetupData.
    ''' </summary>
    <Fact>
    Public Sub Base64DecodeSetupReturnsItsFields()
        Using plugin As pluginTools.comClass = NewPlugin("")
            Dim sep As String = pluginTools.modEncryption.MASTER_SEP_5
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginTools.modCommon.myActiveForm, pluginTools.frmCommandBase64Decode)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("/in/old.b64", frm.txtSourcefile.Text)
                                       Assert.Equal("UTF8", frm.cmbEncoding.Text)
                                       frm.txtDestinationfile.Text = "/out/new.bin"
                                       frm.chkOverwrite.Checked = True
                                       frm.cmbEncoding.Text = "ASCII"
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            plugin.Properties("Base64Decode", String.Join(sep, "/in/old.b64", "/out/old.bin", "0", "1", "UTF8"), Nothing, False)
            timer.Dispose()
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal(String.Join(sep, "/in/old.b64", "/out/new.bin", "1", "1", "ASCII"), plugin.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

    ''' <summary>The RsaDecryptAndVerify dialog hands back the verify flag and the signer's certificate with the other fields.</summary>
    <Fact>
    Public Sub RsaDecryptAndVerifySetupReturnsTheSignerCheck()
        Using plugin As pluginTools.comClass = NewPlugin("")
            Dim sep As String = pluginTools.modEncryption.MASTER_SEP_5
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginTools.modCommon.myActiveForm, pluginTools.frmCommandRsaDecryptAndVerify)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            plugin.Properties("RsaDecryptAndVerify", String.Join(sep, "/in/msg.p7m", "/out/msg.txt", "/keys/me.pfx", "pw", "1", "/keys/partner.cer"), Nothing, False)
            timer.Dispose()
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal(String.Join(sep, "/in/msg.p7m", "/out/msg.txt", "/keys/me.pfx", "pw_$PW$_", "1", "/keys/partner.cer"), plugin.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

    ''' <summary>In the SetVariable dialog's variable menu, DEFAULT variables get a submenu of their own when another group has variables.</summary>
    <Fact>
    Public Sub SetVariableMenuGivesDefaultVariablesASubmenuBesideAnotherGroup()
        Using plugin As pluginTools.comClass = NewPlugin("")
            Dim vars As New DataTable
            For Each c As String In {"varName", "varGroup", "varValue"} : vars.Columns.Add(c) : Next
            vars.Columns.Add("varReadOnly", GetType(Boolean)) : vars.Columns.Add("varHidden", GetType(Boolean))
            vars.Rows.Add("Customer", "DEFAULT", "x", False, False) : vars.Rows.Add("Region", "SALES", "y", False, False)
            plugin.SetVariables(vars) : plugin.SetVariablesShared(vars)
            Dim groups As New DataTable
            groups.Columns.Add("varName") : groups.Rows.Add("DEFAULT") : groups.Rows.Add("SALES")
            plugin.SetVariableGroups(groups)
            For Each entry As ToolStripMenuItem In pluginTools.modSetVariable.VariablePopupMenu().Items
                Assert.Equal({"DEFAULT", "SALES"}, entry.DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(i) i.Text))
            Next
        End Using
    End Sub
End Class
