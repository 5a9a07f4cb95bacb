Imports System.Windows.Forms
Imports Xunit

Public Class PluginTests

    Private Shared ReadOnly Commands As String() = {"PDF_AcroFormList", "PDF_AddBookmarks", "PDF_AddWatermarkImage", "PDF_AddWatermarkText", "PDF_Add1Dbarcode", "PDF_Add2Dbarcode",
        "PDF_CompareFiles", "PDF_Compress", "PDF_CreatePdfFromText", "PDF_CropPage", "PDF_ExtractPages", "PDF_ExtractText", "PDF_FillAcroForm", "PDF_GetNumPages",
        "PDF_HtmlToPDF", "PDF_MergeFiles", "PDF_Publish", "PDF_RemovePages", "PDF_RemoveRestrictions", "PDF_ReversePages", "PDF_SplitPages"}

    ''' <summary>The manager keys PDF_GetPDFsummary on PDF_SPLITPAGES and the engine upgrades old data to PDF_CropPage.</summary>
    <Fact>
    Public Sub RegistersItsCommandsWithIcons()
        Using plugin As pluginPDFtools.comClass = NewPlugin("")
            plugin.Init()
            Dim names = Enumerable.Range(0, plugin.ModCount).Select(Function(i) plugin.ModName(i)).ToArray()
            Assert.Equal(Commands, names)
            Assert.All(Enumerable.Range(0, plugin.ModCount), Sub(i) Assert.Equal("PDFtools", plugin.ModCat(i)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.IconsLarge.Images.Item(c)))
            Assert.All(Commands, Sub(c) Assert.NotNull(plugin.CatIconsSmall.Images.Item(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteRefusesWithoutALicence()
        Dim dir As String = NewDir("unlicensed")
        Dim source As String = MakePdf(IO.Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("")
            Assert.False(plugin.Registered)
            Dim args As String() = Data(source, IO.Path.Combine(dir, "b.pdf"))
            plugin.Execute("PDF_ReversePages", args, args)
            Assert.False(IO.File.Exists(IO.Path.Combine(dir, "b.pdf")))
            Assert.True(plugin.RunError)
            Assert.Contains("PDF_ReversePages is not registered", ErrorMessage(plugin))
        End Using
    End Sub

    ''' <summary>A workflow log that another process holds locked: the job still runs and returns.</summary>
    <Fact>
    Public Sub AJobWhoseLogFileStaysLockedStillEnds()
        Dim dir As String = NewDir("loglocked")
        Dim source As String = MakePdf(IO.Path.Combine(dir, "a.pdf"), {"One"})
        Dim logFolder As String = IO.Path.Combine(LogDir, "Daemon01", Date.Now.ToString("yyyy"), Date.Now.ToString("MM"), Date.Now.ToString("dd"))
        IO.Directory.CreateDirectory(logFolder)
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_GetNumPages"), held As New IO.FileStream(IO.Path.Combine(logFolder, "WF1_Tests.log"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.None)
            Dim job As New Threading.Thread(Sub() pluginPDFtools.modPDFGetNumPages.RunPDFGetNumPages(Data(source, ""), Data(source, "<Pages>"))) With {.IsBackground = True}
            job.Start()
            Assert.True(job.Join(TimeSpan.FromMinutes(1)), "the log write waited without end")
            Assert.Equal("1", Variable(plugin, "Pages"))
        End Using
    End Sub

    ''' <summary>
    ''' The setup dialog opens as the manager opens it (Properties, not in test mode); the fields are filled and Ok
    ''' pressed, and the data string comes back in SettingsRuntime's SetupData.
    ''' </summary>
    <Fact>
    Public Sub SetupFormReturnsTheDataItsFieldsProduce()
        Using plugin As pluginPDFtools.comClass = NewPlugin("")
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(pluginPDFtools.modCommon.myActiveForm, pluginPDFtools.frmCommandPDFRemovePages)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("3", frm.txtPages.Text)
                                       frm.txtSourcefile.Text = "/in/b.pdf"
                                       frm.txtPages.Text = "2,4"
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            plugin.Properties("PDF_RemovePages", "/in/a.pdf|-5-|/out/b.pdf|-5-|3", Nothing, False)
            timer.Dispose()
            Assert.False(CBool(plugin.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal("/in/b.pdf|-5-|/out/b.pdf|-5-|2,4|-5-|", plugin.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

End Class
