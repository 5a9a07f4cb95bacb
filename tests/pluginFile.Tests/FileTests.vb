Imports System.IO
Imports Xunit

''' <summary>
''' The file and folder commands, one run each through the module function Execute calls once the
''' licence check has passed, on files the test makes.
''' </summary>
Public Class FileTests

    Private Shared Function Names(dir As String) As String()
        Return Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub MoveFileMovesOneFileAndAMask()
        Dim dir As String = NewDir("move")
        File.WriteAllText(Path.Combine(dir, "a.csv"), "1")
        File.WriteAllText(Path.Combine(dir, "b.csv"), "2")
        File.WriteAllText(Path.Combine(dir, "c.txt"), "3")
        Using plugin As pluginFile.comClass = NewPlugin("MoveFile")
            pluginFile.modMoveFile.RunMoveFile(Data(Path.Combine(dir, "c.txt"), Path.Combine(dir, "new", "d.txt"), "0", "1", "0", "0", "0"), Nothing)
            pluginFile.modMoveFile.RunMoveFile(Data(Path.Combine(dir, "*.csv"), Path.Combine(dir, "out"), "0", "1", "0", "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("3", File.ReadAllText(Path.Combine(dir, "new", "d.txt")))
            Assert.Equal({"a.csv", "b.csv"}, Names(Path.Combine(dir, "out")))
            Assert.Empty(Names(dir))
        End Using
    End Sub

    <Fact>
    Public Sub MoveFileOntoAnExistingTarget()
        Dim dir As String = NewDir("moveexists")
        Dim source As String = Path.Combine(dir, "a.txt"), target As String = Path.Combine(dir, "b.txt")
        File.WriteAllText(source, "alpha")
        File.WriteAllText(target, "bravo")
        Using plugin As pluginFile.comClass = NewPlugin("MoveFile")
            ' overwrite off: refused, both stay
            pluginFile.modMoveFile.RunMoveFile(Data(source, target, "0", "0", "0", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Equal("bravo", File.ReadAllText(target))
            ' numbering: moved to b_1.txt
            pluginFile.modCommon.gError = False
            pluginFile.modMoveFile.RunMoveFile(Data(source, target, "0", "0", "0", "0", "1"), Nothing)
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(dir, "b_1.txt")))
            Assert.False(File.Exists(source))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' numbering of a target named without a folder stays in the working folder
            File.WriteAllText(source, "charlie")
            Dim current As String = Environment.CurrentDirectory
            Try
                Environment.CurrentDirectory = dir
                pluginFile.modMoveFile.RunMoveFile(Data(source, "b.txt", "0", "0", "0", "0", "1"), Nothing)
            Finally
                Environment.CurrentDirectory = current
            End Try
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("charlie", File.ReadAllText(Path.Combine(dir, "b_2.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub MoveFileSkipsATargetOfEqualSize()
        Dim dir As String = NewDir("moveequal")
        Dim source As String = Path.Combine(dir, "a.txt"), target As String = Path.Combine(dir, "b.txt")
        File.WriteAllText(source, "alpha")
        File.WriteAllText(target, "bravo")
        Using plugin As pluginFile.comClass = NewPlugin("MoveFile")
            ' overwrite on, skip equal size on: the target stays, the source is not moved
            pluginFile.modMoveFile.RunMoveFile(Data(source, target, "1", "0", "0", "1", "0"), Nothing)
            Assert.Equal("bravo", File.ReadAllText(target))
            Assert.True(File.Exists(source))
        End Using
    End Sub

    <Fact>
    Public Sub PurgeFileDeletesOldFilesAndKeepsTheNewest()
        Dim dir As String = NewDir("purge")
        For i As Integer = 1 To 4
            Dim f As String = Path.Combine(dir, "f" & i & ".log")
            File.WriteAllText(f, i.ToString())
            File.SetLastWriteTime(f, Date.Now.AddDays(-i * 10))
        Next
        File.WriteAllText(Path.Combine(dir, "keep.txt"), "")
        File.SetLastWriteTime(Path.Combine(dir, "keep.txt"), Date.Now.AddDays(-100))
        Using plugin As pluginFile.comClass = NewPlugin("PurgeFile")
            ' older than 25 days by modification date, .log only
            pluginFile.modPurgeFile.RunPurgeFile(Data("25", dir, "DIR", "0", "0", "0", "0", "", "0", "MODIFICATIONDATE", "\.log$", "TIMESTAMP", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"f1.log", "f2.log", "keep.txt"}, Names(dir))
            ' keep the newest file only (NUMFILES)
            pluginFile.modPurgeFile.RunPurgeFile(Data("", dir, "DIR", "0", "0", "0", "0", "", "0", "MODIFICATIONDATE", "", "NUMFILES", "1"), Nothing)
            Assert.Equal({"f1.log"}, Names(dir))
        End Using
    End Sub

    <Fact>
    Public Sub PurgeFileMovesFromASourceWithATrailingBackslash()
        Dim dir As String = NewDir("purgemove")
        Directory.CreateDirectory(Path.Combine(dir, "in", "sub"))
        File.WriteAllText(Path.Combine(dir, "in", "top.log"), "t")
        File.WriteAllText(Path.Combine(dir, "in", "sub", "deep.log"), "d")
        Dim dest As String = Path.Combine(dir, "out")
        Using plugin As pluginFile.comClass = NewPlugin("PurgeFile")
            ' age 0, recursive, move with autocreate, subfolders kept under the destination
            pluginFile.modPurgeFile.RunPurgeFile(Data("0", Path.Combine(dir, "in") & "\", "DIR", "1", "0", "0", "1", dest, "1", "MODIFICATIONDATE", "", "TIMESTAMP", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("t", File.ReadAllText(Path.Combine(dest, "top.log")))
            Assert.Equal("d", File.ReadAllText(Path.Combine(dest, "sub", "deep.log")))
        End Using
    End Sub

    <Fact>
    Public Sub CreateAndRemoveDirectory()
        Dim dir As String = NewDir("dirs")
        Dim tree As String = Path.Combine(dir, "a", "b")
        Using plugin As pluginFile.comClass = NewPlugin("CreateDirectory")
            pluginFile.modCreateDirectory.RunCreateDirectory(Data(tree), Nothing)
            Assert.True(Directory.Exists(tree))
            Directory.CreateDirectory(Path.Combine(dir, "full"))
            File.WriteAllText(Path.Combine(dir, "full", "x.txt"), "x")
            ' empty subfolders only, the root stays
            pluginFile.modRemoveDirectory.RunRemoveDirectory(Data(dir, "0", "1"), Nothing)
            Assert.False(Directory.Exists(Path.Combine(dir, "a")))
            Assert.True(File.Exists(Path.Combine(dir, "full", "x.txt")))
            ' the whole tree
            pluginFile.modRemoveDirectory.RunRemoveDirectory(Data(dir, "1", "0"), Nothing)
            Assert.False(Directory.Exists(dir))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub MoveDirectoryIntoTheTarget()
        Dim dir As String = NewDir("movedir")
        Directory.CreateDirectory(Path.Combine(dir, "src", "sub"))
        File.WriteAllText(Path.Combine(dir, "src", "sub", "x.txt"), "x")
        Directory.CreateDirectory(Path.Combine(dir, "dest"))
        Using plugin As pluginFile.comClass = NewPlugin("MoveDirectory")
            ' "0": the source folder goes inside the destination
            pluginFile.modMoveDirectory.RunMoveDirectory(Data(dir & "\src", dir & "\dest\", "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("x", File.ReadAllText(Path.Combine(dir, "dest", "src", "sub", "x.txt")))
            Assert.False(Directory.Exists(Path.Combine(dir, "src")))
        End Using
    End Sub

    <Fact>
    Public Sub CompressDirectoryAndDecompressRoundTrip()
        Dim dir As String = NewDir("zip")
        Directory.CreateDirectory(Path.Combine(dir, "in", "sub"))
        File.WriteAllText(Path.Combine(dir, "in", "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(dir, "in", "sub", "b.txt"), "bravo")
        Dim zip As String = Path.Combine(dir, "out.zip")
        Using plugin As pluginFile.comClass = NewPlugin("CompressDirectory")
            ' paths kept, subfolders, AES-256 with a password
            pluginFile.modCompressFile.RunCompressFile(Data("ZIP", Path.Combine(dir, "in"), zip, "0", "secret", "1", "1", "AES256", "High", "None", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(File.Exists(zip))
            pluginFile.modDecompressFile.RunDecompressFile(Data(zip, "1", "secret", Path.Combine(dir, "x"), "1", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim kept As String = Path.Combine(dir, "x") & Path.Combine(dir, "in")
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(kept, "a.txt")))
            Assert.Equal("bravo", File.ReadAllText(Path.Combine(kept, "sub", "b.txt")))
            Assert.False(File.Exists(zip))
        End Using
    End Sub

    <Fact>
    Public Sub CompressFileAddsToAnArchiveAndDeletesTheSource()
        Dim dir As String = NewDir("zipfile")
        File.WriteAllText(Path.Combine(dir, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(dir, "b.txt"), "bravo")
        Dim zip As String = Path.Combine(dir, "out.zip")
        Using plugin As pluginFile.comClass = NewPlugin("CompressFile")
            pluginFile.modCompressFile.RunCompressFile(Data("ZIP", Path.Combine(dir, "a.txt"), zip, "1", "", "0", "0", "None", "5", "None", "", ""), Nothing)
            pluginFile.modCompressFile.RunCompressFile(Data("ZIP", Path.Combine(dir, "b.txt"), zip, "1", "", "0", "0", "None", "5", "None", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "a.txt")))
            ' flat extraction of both entries
            pluginFile.modDecompressFile.RunDecompressFile(Data(zip, "0", "", Path.Combine(dir, "x"), "0", "1"), Nothing)
            Assert.Equal({"a.txt", "b.txt"}, Names(Path.Combine(dir, "x")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub DecompressRefusesAnEntryOutsideTheTarget()
        Dim dir As String = NewDir("zipslip")
        Dim zip As String = Path.Combine(dir, "evil.zip")
        Using z As New Ionic.Zip.ZipFile()
            z.AddEntry("../escaped.txt", "x")
            z.Save(zip)
        End Using
        Using plugin As pluginFile.comClass = NewPlugin("DecompressFile")
            pluginFile.modDecompressFile.RunDecompressFile(Data(zip, "1", "", Path.Combine(dir, "x"), "1", "1"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("would be extracted outside", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "escaped.txt")))
            Assert.True(File.Exists(zip))
        End Using
    End Sub

    <Fact>
    Public Sub DecompressTgz()
        Dim dir As String = NewDir("tgz")
        Directory.CreateDirectory(Path.Combine(dir, "in"))
        File.WriteAllText(Path.Combine(dir, "in", "a.txt"), "alpha")
        Dim tgz As String = Path.Combine(dir, "a.tgz")
        Process.Start(New ProcessStartInfo("tar", "-czf """ & tgz & """ -C """ & Path.Combine(dir, "in") & """ a.txt") With {.UseShellExecute = False}).WaitForExit()
        Using plugin As pluginFile.comClass = NewPlugin("DecompressFile")
            pluginFile.modDecompressFile.RunDecompressFile(Data(tgz, "0", "", Path.Combine(dir, "x"), "1", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(dir, "x", "a.txt")))
        End Using
    End Sub

    ' --- compress and decompress: a folder given with a trailing separator, a .tar.gz, an archive of unknown format ---

    <Fact>
    Public Sub CompressDirectoryGivenWithATrailingSeparator()
        Dim dir As String = NewDir("zipslash")
        Directory.CreateDirectory(Path.Combine(dir, "in", "sub"))
        File.WriteAllText(Path.Combine(dir, "in", "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(dir, "in", "sub", "b.txt"), "bravo")
        Dim zip As String = Path.Combine(dir, "out.zip")
        Using plugin As pluginFile.comClass = NewPlugin("CompressDirectory")
            pluginFile.modCompressFile.RunCompressFile(Data("ZIP", Path.Combine(dir, "in") & Path.DirectorySeparatorChar, zip, "0", "", "0", "1", "None", "5", "None", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            pluginFile.modDecompressFile.RunDecompressFile(Data(zip, "0", "", Path.Combine(dir, "x"), "0", "1"), Nothing)
            Assert.Equal({"a.txt", "b.txt"}, Names(Path.Combine(dir, "x")))
        End Using
    End Sub

    <Fact>
    Public Sub DecompressTarGzExtractsTheTar()
        Dim dir As String = NewDir("targz")
        Directory.CreateDirectory(Path.Combine(dir, "in"))
        File.WriteAllText(Path.Combine(dir, "in", "a.txt"), "alpha")
        Dim targz As String = Path.Combine(dir, "a.tar.gz")
        Process.Start(New ProcessStartInfo("tar", "-czf """ & targz & """ -C """ & Path.Combine(dir, "in") & """ a.txt") With {.UseShellExecute = False}).WaitForExit()
        Using plugin As pluginFile.comClass = NewPlugin("DecompressFile")
            pluginFile.modDecompressFile.RunDecompressFile(Data(targz, "0", "", Path.Combine(dir, "x"), "1", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(dir, "x", "a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub DecompressOfAnUnknownFormatKeepsTheSource()
        Dim dir As String = NewDir("unknownarc")
        Dim arc As String = Path.Combine(dir, "a.rar")
        File.WriteAllText(arc, "data")
        Using plugin As pluginFile.comClass = NewPlugin("DecompressFile")
            pluginFile.modDecompressFile.RunDecompressFile(Data(arc, "1", "", Path.Combine(dir, "x"), "1", "1"), Nothing)
            Assert.True(File.Exists(arc))
        End Using
    End Sub

    <Fact>
    Public Sub AppendFileJoinsTheSourcesThroughCopy()
        Dim dir As String = NewDir("append")
        File.WriteAllText(Path.Combine(dir, "a.txt"), "alpha" & vbLf)
        File.WriteAllText(Path.Combine(dir, "b.txt"), "bravo" & vbLf)
        Dim target As String = Path.Combine(dir, "out", "ab.txt")
        Using plugin As pluginFile.comClass = NewPlugin("AppendFile")
            Dim sources As String = Path.Combine(dir, "a.txt") & pluginFile.modEncryption.MASTER_SEP_9 & Path.Combine(dir, "b.txt")
            pluginFile.modAppendFile.RunAppendFile(Data(sources, target, "", "1", "BINARY", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("alpha" & vbLf & "bravo" & vbLf, File.ReadAllText(target))
            Assert.Contains("1 file(s) copied", WorkflowLog())
        End Using
    End Sub

    <Fact>
    Public Sub SetFileAttributeAddsRemovesAndShiftsTheTimestamp()
        Dim dir As String = NewDir("attr")
        Dim f As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(f, "a")
        Dim modified As Date = New Date(2020, 5, 1, 12, 0, 0)
        File.SetLastWriteTime(f, modified)
        Using plugin As pluginFile.comClass = NewPlugin("SetFileAttribute")
            pluginFile.modSetFileAttribute.RunSetFileAttribute(Data(f, "0", "1", "0", "0", "0", "ADD", "1", "1", "RELATIVE", "-3", "0", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(New FileInfo(f).IsReadOnly)
            Assert.Equal(modified.AddHours(-3), File.GetLastWriteTime(f))
            pluginFile.modSetFileAttribute.RunSetFileAttribute(Data(f, "0", "1", "0", "0", "0", "REMOVE", "1", "0", "", "", "", ""), Nothing)
            Assert.False(New FileInfo(f).IsReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceTextWithRegexAndLiteralPairs()
        Dim dir As String = NewDir("replace")
        Dim f As String = Path.Combine(dir, "in.txt"), outFile As String = Path.Combine(dir, "out.txt")
        File.WriteAllText(f, "order 123 for Alice" & vbCrLf & "order 456 for ALICE" & vbCrLf)
        Using plugin As pluginFile.comClass = NewPlugin("ReplaceText")
            ' regex, case-insensitive, line by line, to an output file
            pluginFile.modReplaceText.RunReplaceText(Data(f, "\d+", "#", "alice", "Bob", "0", outFile, "0", "0", "", "", "", "", "UTF8", "1", "UTF8", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"order # for Bob", "order # for Bob"}, File.ReadAllLines(outFile))
            ' literal and case-sensitive, in place
            pluginFile.modReplaceText.RunReplaceText(Data(f, "ALICE", "Carol", "", "", "1", "", "1", "1", "", "", "", "", "UTF8", "1", "UTF8", "0"), Nothing)
            Assert.Equal({"order 123 for Alice", "order 456 for Carol"}, File.ReadAllLines(f))
        End Using
    End Sub

    <Fact>
    Public Sub FilterLogCopiesTheMatchingLines()
        Dim dir As String = NewDir("filterlog")
        Dim f As String = Path.Combine(dir, "app.log"), outFile As String = Path.Combine(dir, "out.log")
        File.WriteAllLines(f, {"INFO start", "ERROR disk full", "WARN slow", "ERROR again", "INFO stop"})
        Using plugin As pluginFile.comClass = NewPlugin("FilterLog")
            pluginFile.modFilterLog.RunFilterLog(Data(f, "ERROR;WARN", outFile, "0", "0"), Nothing)
            Assert.Equal({"ERROR disk full", "WARN slow", "ERROR again"}, File.ReadAllLines(outFile))
            ' regex, appended
            pluginFile.modFilterLog.RunFilterLog(Data(f, "^INFO s", outFile, "1", "1"), Nothing)
            Assert.Equal({"ERROR disk full", "WARN slow", "ERROR again", "INFO start", "INFO stop"}, File.ReadAllLines(outFile))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub LimitFileSizeKeepsTheLastOrFirstLines()
        Dim dir As String = NewDir("limit")
        Dim f As String = Path.Combine(dir, "a.log")
        File.WriteAllLines(f, Enumerable.Range(1, 10).Select(Function(i) "line " & i))
        Using plugin As pluginFile.comClass = NewPlugin("LimitFileSize")
            pluginFile.modLimitFileSize.RunLimitFileSize(Data(f, "4", "LINES", "START"), Nothing)
            Assert.Equal({"line 7", "line 8", "line 9", "line 10"}, File.ReadAllLines(f))
            pluginFile.modLimitFileSize.RunLimitFileSize(Data(f, "2", "LINES", "END"), Nothing)
            Assert.Equal({"line 7", "line 8"}, File.ReadAllLines(f))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub LimitFileSizeDropsTheOneLineOverTheLimit()
        Dim dir As String = NewDir("limitone")
        Dim f As String = Path.Combine(dir, "a.log")
        File.WriteAllLines(f, Enumerable.Range(1, 5).Select(Function(i) "line " & i))
        Using plugin As pluginFile.comClass = NewPlugin("LimitFileSize")
            pluginFile.modLimitFileSize.RunLimitFileSize(Data(f, "4", "LINES", "START"), Nothing)
            Assert.Equal({"line 2", "line 3", "line 4", "line 5"}, File.ReadAllLines(f))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub SyncDirectoriesMirrorsTheMasterWithCrc()
        Dim dir As String = NewDir("sync")
        Dim master As String = Path.Combine(dir, "master"), slave As String = Path.Combine(dir, "slave")
        Directory.CreateDirectory(Path.Combine(master, "sub"))
        Directory.CreateDirectory(slave)
        File.WriteAllText(Path.Combine(master, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(master, "sub", "b.txt"), "bravo")
        File.WriteAllText(Path.Combine(slave, "a.txt"), "ALPHA")
        File.WriteAllText(Path.Combine(slave, "surplus.txt"), "x")
        Using plugin As pluginFile.comClass = NewPlugin("SyncDirectories")
            ' subfolders, delete surplus, compare, CRC
            pluginFile.modSyncDirectories.RunSyncDirectories(Data(master, "1", "0", slave, "1", "0", "0", "0", "0", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(slave, "a.txt")))
            Assert.Equal("bravo", File.ReadAllText(Path.Combine(slave, "sub", "b.txt")))
            Assert.False(File.Exists(Path.Combine(slave, "surplus.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SyncDirectoriesKeepsTheSlaveWhenTheMasterCannotBeRead()
        Dim dir As String = NewDir("syncnomaster")
        Dim master As String = Path.Combine(dir, "master"), slave As String = Path.Combine(dir, "slave")
        Directory.CreateDirectory(slave)
        File.WriteAllText(Path.Combine(slave, "a.txt"), "alpha")
        Using plugin As pluginFile.comClass = NewPlugin("SyncDirectories")
            ' delete surplus on, but the master folder is not there
            pluginFile.modSyncDirectories.RunSyncDirectories(Data(master, "1", "0", slave, "1", "0", "0", "0", "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(slave, "a.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub XmlCombineMergesTheRootChildren()
        Dim dir As String = NewDir("xml")
        File.WriteAllText(Path.Combine(dir, "1.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><items><item id=""1"" /></items>")
        File.WriteAllText(Path.Combine(dir, "2.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><items><item id=""2"" /><item id=""3"" /></items>")
        Dim outFile As String = Path.Combine(dir, "all", "combined.out")
        Directory.CreateDirectory(Path.GetDirectoryName(outFile))
        Using plugin As pluginFile.comClass = NewPlugin("XMLcombine")
            pluginFile.modXmlCombine.RunXmlCombine(Data(dir & "\*.xml", outFile, "<items>"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim doc As XDocument = XDocument.Load(outFile)
            Assert.Equal({"1", "2", "3"}, doc.Root.Elements("item").Select(Function(e) e.Attribute("id").Value).OrderBy(Function(v) v).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub XmlCombineRunsAgainIntoItsOwnOutput()
        Dim dir As String = NewDir("xmlagain")
        File.WriteAllText(Path.Combine(dir, "1.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><items><item id=""1"" /></items>")
        File.WriteAllText(Path.Combine(dir, "2.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><items><item id=""2"" /></items>")
        File.WriteAllText(Path.Combine(dir, "empty.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><items />")
        Dim outFile As String = Path.Combine(dir, "combined.out")
        Using plugin As pluginFile.comClass = NewPlugin("XMLcombine")
            ' a second run in the same process adds to the output; a last input without children adds nothing
            For Each input As String In {"1.xml", "2.xml", "empty.xml"}
                pluginFile.modXmlCombine.RunXmlCombine(Data(Path.Combine(dir, input), outFile, "<items>"), Nothing)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
            Next
            Dim doc As XDocument = XDocument.Load(outFile)
            Assert.Equal({"1", "2"}, doc.Root.Elements("item").Select(Function(e) e.Attribute("id").Value).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub FileDistributorPicksTheFolderWithFewestFilesAndMovesTheFile()
        Dim dir As String = NewDir("distributor")
        Dim d1 As String = Path.Combine(dir, "d1"), d2 As String = Path.Combine(dir, "d2")
        Directory.CreateDirectory(d1)
        Directory.CreateDirectory(d2)
        File.WriteAllText(Path.Combine(d1, "x.txt"), "x")
        File.WriteAllText(Path.Combine(dir, "new.txt"), "n")
        Dim targets As String() = {"1>|<" & d1 & ">|<0>|<1>|<<count1>", "1>|<" & d2 & ">|<0>|<0>|<"}
        Dim args As String() = Data("NUMFILES", targets(0), targets(1), "", "", "", "", "", "", "", "", "1", "<dir>", "1", Path.Combine(dir, "new.txt"), "0", "0", "0", "0", "")
        Using plugin As pluginFile.comClass = NewPlugin("FileDistributor")
            pluginFile.modFileDistributor.RunFileDistributor(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(File.Exists(Path.Combine(d2, "new.txt")))
            Dim vars = plugin.UpdatedVariables.Rows.Cast(Of DataRow)().ToDictionary(Function(r) r("varName").ToString(), Function(r) r("varValue").ToString())
            Assert.Equal("1", vars("<count1>"))
            Assert.Equal(d2, vars("<dir>"))
        End Using
    End Sub

End Class
