' Drives the InDesign COM application to open one document and, depending on flags in a string
' array, export it to PDF, package it into a folder and export it to EPS, then shut the
' application down. RunInDesignAutomation is the entry point. It calls PrepareInDesignNEW, which
' launches or attaches to the engine and opens the file, then the enabled steps, then
' CleanupInDesignNEW. The module fields myIndesign, myProcess and gEngine carry the application
' object, the launched desktop process and the chosen engine between these calls, so
' PrepareInDesignNEW must run first and CleanupInDesignNEW last. Each step logs and swallows its
' own errors, so one failed export does not stop the next.
Imports pluginTools.modCommon
Imports System.Threading
Imports System.IO
Imports Oracle.DataAccess.Client
Imports System.Diagnostics

Module modInDesignAutomation

    ''' <summary>
    ''' Value written to ScriptPreferences.UserInteractionLevel for the desktop and default engines
    ''' only; the server branch never sets it.
    ''' </summary>
    Const idNeverInteract As Integer = 1699640946
    ''' <summary>
    ''' Late-bound application object created by PrepareInDesignNEW and shared by the export steps
    ''' and CleanupInDesignNEW, so member calls are resolved at run time and fail only when made.
    ''' </summary>
    Dim myIndesign As Object
    ''' <summary>
    ''' Engine name from Data(11), matched case-sensitively: only the exact text SERVER picks the
    ''' server branch, and every other value behaves like DESKTOP.
    ''' </summary>
    Dim gEngine As String = ""
    ''' <summary>
    ''' Desktop process started by PrepareInDesignNEW; with the server engine it stays this
    ''' unstarted instance and cleanup never inspects it.
    ''' </summary>
    Dim myProcess As Process = New Process()


    ''' <summary>
    ''' Data needs at least 14 entries: 1 input file; 3, 6 and 9 the PDF, package and EPS flags,
    ''' each on only when exactly "1"; 4 and 5 the PDF preset and output file; 7 and 8 the package
    ''' folder and option digits; 10 the EPS output; 11 engine; 12 executable path; 13 delay in
    ''' milliseconds.
    ''' </summary>
    Friend Sub RunInDesignAutomation(Data() As String, orgData() As String)
        Try
            LogMessage("-- Executing InDesignAutomation...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            
            gEngine = Data(11)
            If gEngine = "" Then gEngine = "DESKTOP"
            LogMessage(" • InDesign engine : " & gEngine, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' InDesign is started only when at least one step is on; for example flags "0", "1",
            ' "0" open the document and run only Package.
            If Data(3) = "1" Or Data(6) = "1" Or Data(9) = "1" Then
                'Prepare InDesign
                LogMessage(" • document : " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ' On failure PrepareInDesignNEW has either started nothing (missing file) or
                ' already cleaned up in its own handler, so this simply returns.
                If PrepareInDesignNEW(Data(1), Data(12), Data(13)) = False Then
                    Exit Sub
                End If
            Else
                LogMessage(">>> WARNING: No functions are enabled!", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Exit Sub
            End If

            'PDF export
            If Data(3) = "1" Then
                ' Steps run in the fixed order PDF, Package, EPS, all on the same active document,
                ' and each catches its own errors, so a failed PDF export still lets Package and
                ' EPS run.
                LogMessage(" • function : PDF-Export", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                LogMessage(" • PDF-preset : " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ExportPDF(Data(5), Data(4))
            End If

            'Package
            If Data(6) = "1" Then
                LogMessage(" • function : Package", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Package(Data(7), Data(8))
            End If

            'EPS export
            If Data(9) = "1" Then
                LogMessage(" • function : EPS-Export", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ExportEPS(Data(10))
            End If

            'Cleanup Objects
            CleanupInDesignNEW(Data(13))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and was opened. An empty StartupDelay becomes 7500
    ''' ms; a non-numeric value makes Integer.Parse throw into the handler below.
    ''' </summary>
    Private Function PrepareInDesignNEW(InputFile As String, InDesignEXE As String, StartupDelay As String) As Boolean
        Try
            If StartupDelay = "" Then StartupDelay = "7500"

            'Open InputFile in InDesign
            If FileExists(InputFile) = True Then
                LogMessage(" • launching/activating InDesign...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Select Case gEngine
                    Case "DESKTOP"
                        'Launch InDesign GUI
                        myProcess = Process.Start(InDesignEXE)
                        ' Blocks for StartupDelay milliseconds so the launched process has time to
                        ' start before the COM application object is requested.
                        Thread.Sleep(Integer.Parse(StartupDelay))
                        myIndesign = CreateObject("InDesign.Application")
                        'Do not show Dialogs
                        myIndesign.ScriptPreferences.UserInteractionLevel = idNeverInteract
                    ' The server engine is not launched through InDesignEXE; only the COM object
                    ' is created, and myProcess is left untouched.
                    Case "SERVER"
                        'Launch Indesign Server
                        myIndesign = CreateObject("InDesignServer.Application")
                    Case Else
                        'DEFAULT 
                        myProcess = Process.Start(InDesignEXE)
                        Thread.Sleep(Integer.Parse(StartupDelay))
                        myIndesign = CreateObject("InDesign.Application")
                        'Do not show Dialogs
                        myIndesign.ScriptPreferences.UserInteractionLevel = idNeverInteract
                End Select

                'CloseAll Open Documents (Force "NO" if Prompted)
                Dim Doc
                ' Closes every document already open so the file opened next is the ActiveDocument
                ' that the export steps read.
                For Each Doc In myIndesign.Documents
                    Doc.Close(1852776480) ' Forces No
                Next
                myIndesign.Open(InputFile)
            Else
                LogMessage(">>> ERROR: File [" & InputFile & "] not found!", LogMessageEnum.eError, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Return False
            End If

            Return True

        Catch Ex As Exception
            ' Shuts the application down and clears the shared reference before reporting failure.
            LogMessage(">>> ERROR in PrepareInDesignNEW: " & Ex.Message, LogMessageEnum.eError, True)
            CleanupInDesignNEW(StartupDelay)
            myIndesign = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' StartupDelay here is the wait after Quit before the desktop process is checked; for example
    ''' "" waits 7500 ms. Each step sits in its own Try, so a failure while closing documents or
    ''' quitting still lets the forced kill run.
    ''' </summary>
    Private Sub CleanupInDesignNEW(StartupDelay As String)
        Dim Doc

        If StartupDelay = "" Then StartupDelay = "7500"

        Try
            For Each Doc In myIndesign.Documents
                Doc.Close(1852776480) ' Forces No
            Next
        Catch Ex As Exception
        End Try

        Try
            myIndesign.Quit() 'Close InDesign
        Catch Ex As Exception
        End Try
        ' Gives Quit time to finish so the check below normally finds the process already exited
        ' instead of killing it.
        Thread.Sleep(Integer.Parse(StartupDelay))

        'Force InDesign.exe kill 
        Try
            Select Case gEngine
                Case "DESKTOP"
                    ' Kill is used only when the process outlived Quit plus the wait, and the
                    ' warning marks that case in the log.
                    If Not myProcess.HasExited Then
                        myProcess.Kill()
                        LogMessage("InDesign.exe was killed!", LogMessageEnum.eWarning, True)
                    End If
                ' Nothing to kill for the server engine, since no process was started.
                Case "SERVER"

                Case Else
                    If Not myProcess.HasExited Then
                        myProcess.Kill()
                        LogMessage("InDesign.exe was killed!", LogMessageEnum.eWarning, True)
                    End If
            End Select
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Attaches through CreateObject without launching an executable, and drops its reference after
    ''' opening, so it keeps no application object for later steps.
    ''' </summary>
    Private Function PrepareInDesign(InputFile As String) As Boolean
        Dim InDesign
        Try
            'Open InputFile in InDesign
            If FileExists(InputFile) = True Then
                LogMessage(" • launching/activating InDesign...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Select Case gEngine
                    Case "DESKTOP"
                        InDesign = CreateObject("InDesign.Application")
                    Case "SERVER"
                        InDesign = CreateObject("InDesignServer.Application")
                    Case Else
                        InDesign = CreateObject("InDesign.Application")
                End Select

                'CloseAll Open Documents (Force "NO" if Prompted)
                Dim Doc
                For Each Doc In InDesign.Documents
                    Doc.Close(1852776480) ' Forces No
                Next
                InDesign.Open(InputFile)
                InDesign = Nothing
            Else
                LogMessage(">>> ERROR: File [" & InputFile & "] not found!", LogMessageEnum.eError, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Return False
            End If

            Return True
        Catch Ex As Exception
            LogMessage(">>> ERROR in PrepareInDesign: " & Ex.Message, LogMessageEnum.eError, True)
            InDesign = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reacquires the application through CreateObject and closes only the active document. It
    ''' quits only when KeepRunning is not "1" and the engine is exactly DESKTOP, so the server
    ''' engine is never quit here.
    ''' </summary>
    Private Sub CleanupInDesign(KeepRunning As String)
        Dim doc
        Dim InDesign

        Try
            Select Case gEngine
                Case "DESKTOP"
                    InDesign = CreateObject("InDesign.Application")
                Case "SERVER"
                    InDesign = CreateObject("InDesignServer.Application")
                Case Else
                    InDesign = CreateObject("InDesign.Application")
            End Select

            Try
                ' Reading ActiveDocument fails when no document is open; this Try turns that into
                ' skipping the close.
                doc = InDesign.ActiveDocument
                Try
                    doc.Close(1852776480) ' Forces No
                Catch Ex As Exception
                End Try
            Catch Ex As Exception
            End Try

            Try
                If KeepRunning <> "1" And gEngine = "DESKTOP" Then
                    LogMessage(" • shutting down InDesign...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    InDesign.Quit(1852776480) ' Forces No
                End If
            Catch Ex As Exception
            End Try

        Catch Ex As Exception
        End Try

        doc = Nothing
        InDesign = Nothing
    End Sub

    ''' <summary>
    ''' Works on the document opened by PrepareInDesignNEW. The preset is looked up by name, so an
    ''' unknown PDFpreset throws before any export and is only logged.
    ''' </summary>
    Private Sub ExportPDF(OutputFile As String, PDFpreset As String)
        Dim myPDFExportPreset
        Dim myDoc
        Try
            myDoc = myIndesign.ActiveDocument           'Get the COM object for the ActiveDocument
            myPDFExportPreset = myIndesign.PDFExportPresets.Item(PDFpreset)

            LogMessage(" • exporting document to [" & OutputFile & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            myDoc.Export(1952403524, OutputFile, False, myPDFExportPreset)  '1952403524 = PDF Type
            myPDFExportPreset = Nothing
            myDoc = Nothing
            LogMessage(" • export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch Ex As Exception
            LogMessage(">>> ERROR in ExportPDF: " & Ex.Message, LogMessageEnum.eError, True)
            myPDFExportPreset = Nothing
            myDoc = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ExportPDF, without a preset argument.
    ''' </summary>
    Private Sub ExportEPS(OutputFile As String)
        Dim myDoc

        Try
            myDoc = myIndesign.ActiveDocument

            LogMessage(" • exporting document to [" & OutputFile & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            myDoc.Export(1952400720, OutputFile, False)  '1952400720 = EPS Type
            LogMessage(" • export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch Ex As Exception
            LogMessage(">>> ERROR in ExportEPS: " & Ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' PackageOptions must hold at least six digits. Each is parsed and passed through CBool, so
    ''' "0" gives False and any other digit gives True. Digits 3 and 4 are passed in swapped order:
    ''' "110100" yields True, True, True, False, False, False, then the fixed False. A shorter
    ''' string or a non-digit makes Int32.Parse throw, and nothing is packaged.
    ''' </summary>
    Private Sub Package(Outputdir As String, PackageOptions As String)
        Dim myDoc

        Try
            myDoc = myIndesign.ActiveDocument
            ' Creates the target folder and any missing parent folders before packaging; a folder
            ' that already exists is accepted.
            Directory.CreateDirectory(Outputdir)
            LogMessage(" • packaging document to directory [" & Outputdir & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            myDoc.Package(Outputdir, CBool(Int32.Parse(Mid(PackageOptions, 1, 1))), CBool(Int32.Parse(Mid(PackageOptions, 2, 1))), CBool(Int32.Parse(Mid(PackageOptions, 4, 1))), CBool(Int32.Parse(Mid(PackageOptions, 3, 1))), CBool(Int32.Parse(Mid(PackageOptions, 5, 1))), CBool(Int32.Parse(Mid(PackageOptions, 6, 1))), False)

            LogMessage(" • export complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch Ex As Exception
            LogMessage(">>> ERROR in ExportPDF: " & Ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
