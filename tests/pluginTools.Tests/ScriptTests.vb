Imports System.IO
Imports Xunit

''' <summary>
''' Script commands: JScript in the script control, VBScript (no engine here), and VB.NET / C# code that runs in
''' runScript.exe (056), which the plugin starts from Tools\ beside the host program.
''' </summary>
Public Class ScriptTests

    Private Shared ReadOnly Sep9 As String = pluginTools.modEncryption.MASTER_SEP_9

    Public Sub New()
        ' The host program here is the test runner: runScript.exe goes where the plugin looks for it.
        Dim tools As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "Tools")
        Directory.CreateDirectory(tools)
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tools"))
            Dim target As String = Path.Combine(tools, Path.GetFileName(f))
            If Not File.Exists(target) OrElse File.GetLastWriteTimeUtc(target) <> File.GetLastWriteTimeUtc(f) Then File.Copy(f, target, True)
        Next
    End Sub

    <Fact>
    Public Sub RunJscriptRunsTheScriptAndReportsItsErrors()
        Using plugin As pluginTools.comClass = NewPlugin("RunJscript")
            Dim ok As String = "var sum = [12, 30].reduce(function (a, b) { return a + b; }, 0);" & Sep9 & "if (sum !== 42) throw new Error('bad sum ' + sum);"
            pluginTools.modRunJscript.RunRunJscript(Data(ok, "0", "", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            pluginTools.modRunJscript.RunRunJscript(Data("var sum = 40;" & Sep9 & "if (sum !== 42) throw new Error('bad sum ' + sum);", "0", "", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("bad sum 40", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub RunVBscriptHasNoEngineHere()
        Using plugin As pluginTools.comClass = NewPlugin("RunVBscript")
            pluginTools.modRunVBscript.RunRunVBscript(Data("Dim x : x = 1", "0", "", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("VBScript", ErrorMessage(plugin))
        End Using
    End Sub

    Private Shared Function VbCode(file As String, text As String) As String
        Return String.Join(Sep9, "Public Class MainClass", "  Public Function Main() As Object",
                           "    System.IO.File.WriteAllText(""" & file & """, """ & text & """ & (6 * 7).ToString())", "    Return Nothing", "  End Function", "End Class")
    End Function

    <Fact>
    Public Sub RunVBDotNetCodeCompilesAndRunsInRunScript()
        Dim dir As String = NewDir("runvb")
        Using plugin As pluginTools.comClass = NewPlugin("RunVBDotNetCode")
            pluginTools.modRunVBDotNetCode.RunRunVBDotNetCode(Data(VbCode(Path.Combine(dir, "vb.txt"), "vb "), "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("vb 42", File.ReadAllText(Path.Combine(dir, "vb.txt")))
            ' code that does not compile: runScript ends with an error
            pluginTools.modRunVBDotNetCode.RunRunVBDotNetCode(Data("Public Class MainClass" & Sep9 & "  Public Function Main() As Object" & Sep9 & "    Return undefinedName" & Sep9 & "  End Function" & Sep9 & "End Class", "0", ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in runScript", ErrorMessage(plugin))
            ' the code is not left behind in the registry
            Assert.Equal("", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pluginTools.modCommon.gInfo.Company & "\Tools", "ScriptData1", Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub RunCSharpDotNetCodeAndRunScriptPickTheLanguage()
        Dim dir As String = NewDir("runcs")
        Dim csCode As String = "public class MainClass { public object Main() { System.IO.File.WriteAllText(@""" & Path.Combine(dir, "cs.txt") & """, ""cs "" + (6 * 7)); return null; } }"
        Using plugin As pluginTools.comClass = NewPlugin("RunCSharpDotNetCode")
            pluginTools.modRUNCsharpDotNetCode.RunRunCSharpDotNetCode(Data(csCode, "0", ""), Nothing)
            Assert.Equal("cs 42", File.ReadAllText(Path.Combine(dir, "cs.txt")))
            ' RunScript: "C" takes the C# code in Data(1), "VB" the VB code in Data(5)
            pluginTools.modCommon.gCommandName = "RunScript"
            File.Delete(Path.Combine(dir, "cs.txt"))
            pluginTools.modRunScript.RunScript(Data(csCode, "0", "", "C", VbCode(Path.Combine(dir, "vb.txt"), "vb ")), Nothing)
            Assert.True(File.Exists(Path.Combine(dir, "cs.txt")))
            Assert.False(File.Exists(Path.Combine(dir, "vb.txt")))
            pluginTools.modRunScript.RunScript(Data(csCode.Replace("cs.txt", "unused.txt"), "0", "", "VB", VbCode(Path.Combine(dir, "vb.txt"), "vb ")), Nothing)
            Assert.Equal("vb 42", File.ReadAllText(Path.Combine(dir, "vb.txt")))
            Assert.False(File.Exists(Path.Combine(dir, "unused.txt")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub
End Class
