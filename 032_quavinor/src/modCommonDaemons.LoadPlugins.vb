' Builds the daemon's command registry, gPlugins, from scratch in a fixed order. Built-in commands
' come first, then the commands of a fixed set of compiled-in plugin libraries, then the commands
' of COM libraries found in a Plugins folder under the startup directory, and last an alias that
' depends on one library command. Each command is a clsPlugin keyed by its upper-cased name; each
' library is stored under its own name with its Control object, and its command entries point back
' to it through ControlName. Configured triggers and gInfo.DBO decide which built-in groups
' appear, while gInfo.Special and hidePlugins filter library commands. Failures are written
' through LogMessage and are not raised to the caller.
Imports System.ServiceProcess
Imports System.Reflection
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.DirectoryServices
Imports System.DirectoryServices.ActiveDirectory
Imports System.Management
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports nsoftware.IPWorks
Imports pluginCore
Imports pluginDatabase
Imports pluginFile
Imports pluginWebServices
Imports System.IO.Compression

Partial Module modCommonDaemons

    ''' <summary>
    ''' Reads gACRlist, gInfo, gConfiguration, hidePlugins and the three settings objects, so these
    ''' must be filled before it runs. Because gPlugins is replaced rather than cleared, calling it
    ''' again rebuilds the whole registry.
    ''' </summary>
    Private Sub LoadPlugins()
        ' Holds the path of the external DLL being tried, so the outer Catch can say which file
        ' was in progress. It stays empty if the failure happens earlier.
        Dim DebugMsg As String = ""

        Try
            LogMessage(">>> Initializing plugins.....", LogMessageEnum.eSystemNormal, True)
            Dim objPlugin As New clsPlugin
            ' A VB Collection rejects a duplicate key with an exception. Every Add below therefore
            ' needs a key that no earlier entry used; a clash jumps to the outer Catch and skips
            ' everything after it.
            gPlugins = New Collection
            For Each triggerInfo As clsACRlist In gACRlist
                ' Appends one trigger/description pair per gACRlist item: the trigger,
                ' MASTER_SEP_2, the description, then MASTER_SEP_5. Two items A and B give
                ' A,sep2,descA,sep5,B,sep2,descB,sep5.
                lACRlist = lACRlist & triggerInfo.varTrigger & MASTER_SEP_2 & triggerInfo.varDescription & MASTER_SEP_5
            Next

            ' Built-in commands have isInternal set and no Control, so the daemon itself has to
            ' handle them. Each is keyed by its upper-cased name, for example COLLECTERRORS.
            objPlugin = New clsPlugin
            objPlugin.Command = "CollectErrors"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "BackupConfig"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "DoWhile"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "ForkWorkflow"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "ForNext"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "IfThenElse"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "LoadConfig"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "LogControl"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "OnCondition"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "ErrorAction"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "AbortWorkflowTree"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "Reschedule"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "RestartDaemon"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "SelectCase"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "StopDaemon"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "ForEach"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "SetWorkflow"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "JobTicket"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "ProcesMonitor"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "SecureFileUpload"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            objPlugin = New clsPlugin
            objPlugin.Command = "SecureFileDownload"
            objPlugin.isInternal = True
            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            ' The FTP listing commands are only registered when TriggerExists reports an FTP
            ' trigger.
            If TriggerExists("FTP") Then
                objPlugin = New clsPlugin
                objPlugin.Command = "FTPlist"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "FTPSlist"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "SFTPlist"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
            End If

            ' ReadRSS is registered only when TriggerExists reports an RSSfeed trigger.
            If TriggerExists("RSSfeed") Then
                objPlugin = New clsPlugin
                objPlugin.Command = "ReadRSS"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
            End If

            ' This group of 36 tracking, database, recordset, transaction and export commands
            ' depends on gInfo.DBO.
            If gInfo.DBO Then
                'init tracking commands
                objPlugin = New clsPlugin
                objPlugin.Command = "Tracking"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingAddFlow"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingDeleteFlow"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingAddGroup"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingDeleteGroup"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingUpdateJob"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingUpdateStep"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "TrackingUpdateFlow"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "OpenDatabase"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "QueryDatabase"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "Excel2DB"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "CSV2DB"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "CloseHandle"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsMoveFirst"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsMoveNext"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsMoveTo"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsGetTable"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsGetTables"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsGetColumns"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsOutput2Database"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsOutput2File"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "WriteBlob2File"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsOutput2Log"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "UpdateWebConfig"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsFileList"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsReport"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "BeginTransaction"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "CommitTransaction"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "RollbackTransaction"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "ADinfo"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "ReadEventLog"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "RunStoredProcedure"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsFunction"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "rsExport2File"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
                objPlugin = New clsPlugin
                objPlugin.Command = "XMLimport"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

                objPlugin = New clsPlugin
                objPlugin.Command = "VisualExporter"
                objPlugin.isInternal = True
                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)

            End If

            ' The counter starts at the number of built-in entries. That is 21 with neither
            ' trigger group nor DBO, and 61 with all three groups.
            Dim pluginCounter As Integer = gPlugins.Count


            ' PadLeft pads to three digits, so 21 is logged as 021. Counts of 1000 or more are
            ' printed unpadded.
            LogMessage(">>> " & pluginCounter.ToString.PadLeft(3, "0") & " internal plugins loaded", LogMessageEnum.eSystemNormal, True)

            Dim count As Integer = 0
            ' Each name here must match a Case label below character for character, because Select
            ' Case compares the strings exactly.
            Dim pluginLib() = {"PluginCore", "PluginActiveDirectory", "PluginDatabase", "PluginFile", "PluginFTP", "PluginImaging", "PluginIPtools", "PluginMail", "PluginNetwork", "PluginPDFtools", "PluginSecureFTP", "PluginTools", "PluginWebServices", "PluginWindows"}
            For r As Integer = 0 To pluginLib.Length - 1
                Dim pluginName As String = pluginLib(r)
                ' count is reset for each library, so the log after its loop reports only the
                ' commands this library added.
                count = 0
                Dim libPlugin As New clsPlugin
                Select Case pluginName
                    Case "PluginCore"
                        libPlugin.Control = New pluginCore.comClass
                    Case "PluginActiveDirectory"
                        libPlugin.Control = New pluginActiveDirectory.comClass
                    Case "PluginDatabase"
                        libPlugin.Control = New pluginDatabase.comClass
                    Case "PluginFile"
                        libPlugin.Control = New pluginFile.comClass
                    Case "PluginFTP"
                        libPlugin.Control = New pluginFTP.comClass
                    Case "PluginImaging"
                        libPlugin.Control = New pluginImaging.comClass
                    Case "PluginIPtools"
                        libPlugin.Control = New pluginIPtools.comClass
                    Case "PluginMail"
                        libPlugin.Control = New pluginMail.comClass
                    Case "PluginNetwork"
                        libPlugin.Control = New pluginNetwork.comClass
                    Case "PluginPDFtools"
                        libPlugin.Control = New pluginPDFtools.comClass
                    Case "PluginSecureFTP"
                        libPlugin.Control = New pluginSecureFTP.comClass
                    Case "PluginTools"
                        libPlugin.Control = New pluginTools.comClass
                    Case "PluginWebServices"
                        libPlugin.Control = New pluginWebServices.comClass
                    Case "PluginWindows"
                        libPlugin.Control = New pluginWindows.comClass
                    Case Else
                        LogMessage(">>> ERROR in LoadPlugin: unknown plugin [" & pluginName & "]", LogMessageEnum.eSystemError, True)
                End Select
                ' The library itself is added under its own name, for example PluginCore, and not
                ' upper-cased. It is the only entry that holds the live Control with the shared
                ' settings assigned.
                libPlugin.Registered = libPlugin.Control.Registered
                libPlugin.Control.Settings = gSettings
                libPlugin.Control.SettingsDB = gSettingsDB
                libPlugin.Control.SettingsRuntime = gSettingsRuntime
                libPlugin.isInternal = False
                libPlugin.MyKey = pluginName
                gPlugins.Add(libPlugin, libPlugin.MyKey)

                ' The loop runs from 0 to ModCount - 1. A library reporting zero commands gives a
                ' range of 0 To -1, so nothing is added.
                For c As Short = 0 To CShort(libPlugin.Control.ModCount - 1)
                    'plugin contains commando
                    If gInfo.Special = "*" Or gInfo.Special.Contains("*" & libPlugin.Control.ModName(c) & "*") Then
                        ' Command entries copy their metadata from the library and name it in
                        ' ControlName. They carry no Control of their own.
                        objPlugin = New clsPlugin
                        objPlugin.Registered = libPlugin.Control.Registered
                        objPlugin.ControlName = pluginName
                        objPlugin.isInternal = False
                        objPlugin.Version = libPlugin.Control.Version
                        objPlugin.Info = libPlugin.Control.Info
                        objPlugin.Author = libPlugin.Control.Author
                        objPlugin.Category = libPlugin.Control.ModCat(c)
                        objPlugin.Command = libPlugin.Control.ModName(c)
                        objPlugin.MyKey = objPlugin.Command.ToUpper
                        ' hidePlugins uses the same asterisk-wrapped, case-sensitive form; any
                        ' command found there is skipped without being counted.
                        If Not hidePlugins.Contains("*" & objPlugin.Command & "*") Then
                            ' The key is upper-cased so later lookups can use a fixed upper-case
                            ' name, as the alias check at the end does with PDF_SPLITPAGES.
                            gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
                            pluginCounter += 1
                            count += 1
                        End If
                    End If
                Next
                ' With late binding configured, the library control is disposed once its command
                ' list has been read. The library entry stays in gPlugins holding that disposed
                ' Control.
                If gConfiguration.PluginLateBinding Then
                    libPlugin.Control.Dispose()
                End If

                ' The regex keeps whatever follows "Plugin", so PluginFile is logged as File.
                LogMessage(">>> " & count.ToString.PadLeft(3, "0") & " plugins loaded from library [" & Regex.Replace(pluginName, "Plugin(.+)", "$1") & "]", LogMessageEnum.eSystemNormal, True)
            Next

            If DirectoryExists(gInfo.StartupDir & "\Plugins") Then
                Dim objFiles() As String
                ' Only files directly inside the Plugins folder whose names start with
                ' gInfo.PluginPrefix and end in .dll are considered. Subfolders are not searched.
                objFiles = Directory.GetFiles(gInfo.StartupDir & "\Plugins", gInfo.PluginPrefix & "*.dll", SearchOption.TopDirectoryOnly)
                For Each pluginFile As String In objFiles
                    DebugMsg = pluginFile
                    Try
                        ' CreateObject looks up a COM ProgID built from the file name, so
                        ' myPack.dll must be registered as myPack.comClass. All members are
                        ' late-bound on Object and resolved at run time.
                        Dim objAPI As Object = CreateObject(Path.GetFileNameWithoutExtension(pluginFile) & ".comClass")
                        objAPI.Init()

                        ' This first instance is only used to read ModCount, Registered, Version
                        ' and the command names, and it is disposed right after. The names
                        ' collected here are the ones used when registering commands below.
                        Dim modCount As Short = objAPI.ModCount()
                        Dim pluginRegistered As Boolean = objAPI.Registered
                        Dim pluginVersion As String = objAPI.Version
                        ' VB sizes the array by upper bound, so it holds modCount + 1 slots. Only
                        ' indexes 0 to modCount - 1 are filled.
                        Dim modName(modCount) As String
                        For c As Short = 0 To modCount - 1
                            modName(c) = objAPI.ModName(c)
                        Next
                        objAPI.Dispose()

                        objPlugin = New clsPlugin
                        objPlugin.classPath = Path.GetFileNameWithoutExtension(pluginFile) & ".comClass"
                        objPlugin.Registered = pluginRegistered
                        ' A second instance is created and kept as the Control. Any failure from
                        ' here until registration ends lands in the inner Catch, which logs and
                        ' moves on to the next file.
                        Try
                            objPlugin.Control = CreateObject(Path.GetFileNameWithoutExtension(pluginFile) & ".comClass")
                            objPlugin.Control.Init()

                            Dim MyPluginAPIcode As Boolean = False
                            Dim DummmyName = objPlugin.Control.Name
                            ' Any exception from key validation or from building the log text is
                            ' swallowed. The flag keeps the value it had at that point, so a valid
                            ' key whose log line fails still counts as valid.
                            Try
                                MyPluginAPIcode = IsValidPluginApiKey(objPlugin.Control.APIkey)
                                If MyPluginAPIcode Then
                                    ' The log shows the second field of the decrypted key when
                                    ' split on "::". If the key has fewer fields, the indexing
                                    ' error is swallowed by the surrounding Catch.
                                    LogMessage(">>> Loading custom library [" & objPlugin.Control.Name & "] (" & Split(DecryptString128Bit(objPlugin.Control.APIkey, gInfo.CertificateKEY), "::", -1, CompareMethod.Text)(1) & ")", LogMessageEnum.eSystemNormal, True)
                                End If
                            Catch ex As Exception

                            End Try

                            ' A library whose key is not accepted is neither registered nor
                            ' logged. Its created control is simply not stored.
                            If MyPluginAPIcode Then
                                objPlugin.Control.Settings = gSettings
                                objPlugin.Control.SettingsDB = gSettingsDB
                                objPlugin.Control.SettingsRuntime = gSettingsRuntime
                                objPlugin.isInternal = False

                                ' External libraries are keyed by the file name without extension,
                                ' in the case found on disk, unlike their upper-cased commands.
                                gPlugins.Add(objPlugin, Path.GetFileNameWithoutExtension(pluginFile))

                                ' Commands pass the same Special and hidePlugins filters as
                                ' built-in library commands. Entries added here raise
                                ' pluginCounter but not the per-library count.
                                For c As Short = 0 To modCount - 1
                                    'plugin contains commando
                                    If gInfo.Special = "*" Or gInfo.Special.Contains("*" & modName(c) & "*") Then
                                        objPlugin = New clsPlugin
                                        objPlugin.Registered = pluginRegistered
                                        objPlugin.ControlName = Path.GetFileNameWithoutExtension(pluginFile)
                                        objPlugin.isInternal = False
                                        objPlugin.Command = modName(c)
                                        If Not hidePlugins.Contains("*" & objPlugin.Command & "*") Then
                                            If MyPluginAPIcode Then
                                                gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
                                                pluginCounter += 1
                                            End If
                                        End If
                                    End If
                                Next
                                ' The number logged is modCount, the total names the library
                                ' reports, not how many passed the filters. The regex drops the
                                ' prefix, so with prefix my, myPack is logged as Pack.
                                LogMessage(">>> " & modCount.ToString.PadLeft(3, "0") & " plugins loaded from external library [" & Regex.Replace(Path.GetFileNameWithoutExtension(pluginFile), gInfo.PluginPrefix & "(.*)", "$1") & "] v" & pluginVersion, LogMessageEnum.eSystemNormal, True)
                            End If
                        Catch ex As Exception
                            ' Reached when the kept instance, its key check, or registration
                            ' fails; the loop continues with the next file.
                            LogMessage(">>> ERROR: Can't load external plugin-pack [" & pluginFile & "]", LogMessageEnum.eSystemError, True)
                        End Try
                    Catch ex As Exception
                        ' Reached when the first instance cannot be created, initialised or read;
                        ' the loop continues with the next file.
                        LogMessage(">>> ERROR: Can't load external plugin-pack [" & pluginFile & "]", LogMessageEnum.eSystemError, True)
                    End Try
                Next
            End If

            'register plugin aliases

            If gInfo.DBO Then
                ' The alias PDF_GetPDFsummary is added as an internal command only with DBO on and
                ' when the PDF_SPLITPAGES library command is present and registered. It is not
                ' added to pluginCounter.
                If PluginExists("PDF_SPLITPAGES") Then
                    If gPlugins.Item("PDF_SPLITPAGES").Registered Then
                        objPlugin = New clsPlugin
                        objPlugin.Command = "PDF_GetPDFsummary"
                        objPlugin.isInternal = True
                        gPlugins.Add(objPlugin, objPlugin.Command.ToUpper)
                    End If
                End If
            End If


            ' The total is built-in entries plus library and external commands that passed the
            ' filters. Library entries themselves and the alias are not counted.
            LogMessage(">>> " & pluginCounter.ToString.PadLeft(3, "0") & " plugins initialized", LogMessageEnum.eSystemNormal, True)
        Catch ex As Exception
            ' Any error that escapes the inner handlers ends the whole load here, leaving gPlugins
            ' partly filled. DebugMsg names the last external file attempted, if any.
            LogMessage(">>> ERROR in LoadPlugins: " & ex.Message & " (" & DebugMsg & ")", LogMessageEnum.eSystemError, True)
        End Try
    End Sub

End Module
