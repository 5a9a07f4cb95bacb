' Switches the main window to a configuration. SelectDaemonPage loads an ini file on page 0, taken
' from the argument or from a file dialog. For any other page it loads the config of the selected
' pool or numbered daemon page, then resets the log and info fields and starts the queue-info
' worker. UpdateConfigFromMaster runs before each pool or numbered reload: it takes the shared and
' per-instance config from pairing-database rows whose strServer starts with ::MASTER:: and
' rewrites the local files when their text differs. LogInit only resets log tracking and the
' viewer title, and leaves the loading to the _LogInit and _LogRefresh flags. State is shared
' through globals such as gInifile, dInstance, gPools and gActivePool; gStartup is cleared around
' programmatic page selection and set True again afterwards.
Option Explicit On

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Management
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Workspace
Imports ComponentFactory.Krypton.Docking
Imports ActiproSoftware.SyntaxEditor
Imports <xmlns:ns="http://maven.apache.org/POM/4.0.0">
Imports TalleTro.clsConfigMethods
Imports System.Net.Sockets
Imports MindFusion.Diagramming
Imports System.ComponentModel.TypeConverter
Imports MindFusion.Diagramming.WinForms

Partial Module modManagerCommon

  ''' <summary>
  ''' Acts only when the Monitor page is showing or the default monitor view is "Workflow Log";
  ''' otherwise nothing changes.
  ''' </summary>
  Friend Sub LogInit()
    Try
      If frmMain.navMain.SelectedPage.Text = "Monitor" Or gConfiguration.DefaultMonitorView = "Workflow Log" Then
        ' Size and hash are zeroed so nothing recorded for the previous log carries over to the
        ' next read.
        gLastLogSize = 0
        gLastLogHash = 0
        frmMain.myHTML.Text = "<html><body style='margin:10px;'><p style='font-family:consolas; font-size:10pt; color:#196319;'><b>&nbsp;Loading, please wait...</b></p></body></html>"
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
          ' For a remote server, a path matching "<anything>wf<3 chars>_<name>.log" is replaced by
          ' the name the server returns for "getlogfilename", given the directory and the captured
          ' name, e.g. "C:\Logs\wfabc_Orders.log" sends "C:\Logs" and "Orders".
          If Regex.IsMatch(gLogfile, ".+wf..._.+\.log", RegexOptions.IgnoreCase) Then gLogfile = frmMain.server.Task(frmMain.serverSessionID, "getlogfilename", New String() {Path.GetDirectoryName(gLogfile), Regex.Replace(gLogfile, ".+wf..._(.+)\.log", "$1", RegexOptions.IgnoreCase)})
          frmMain.pageLogViewer.TextTitle = frmMain.lRemoteServer & "::" & gLogfile
          ' Only the remote branch sets _LogInit; both branches set _LogRefresh below.
          frmMain._LogInit = True
        Else
          If gSelectLog = "@Active Workflow Overview" Then
            frmMain.pageLogViewer.TextTitle = "Active Workflow Overview"
          Else
            frmMain.pageLogViewer.TextTitle = gLogfile
          End If
        End If
        frmMain._LogRefresh = True
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message, "LogInit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' pageIndex 0 means the ini-file page. Any other value makes the code read
  ''' navDaemons.SelectedPage, and the index is only passed on to UpdateConfigFromMaster. An empty
  ''' inifile on page 0 opens a file dialog.
  ''' </summary>
  Friend Sub SelectDaemonPage(ByVal pageIndex As Integer, Optional ByVal inifile As String = "")
    MainCursorBusy()
    Try
      RemoteRelease()

      ' Captured before anything changes, so every cancel or reject path can reselect the old page
      ' and restore dInstance.
      Dim dInstancePrev As String = dInstance
      frmMain.prevSelItem = Nothing
      Dim strConfig As String = gInfo.StartupDir & "\" & GetConfigRemote(False)

      frmMain.pageWorkflowDiagram.TextTitle = "Workflow Diagram"

      If pageIndex = 0 Then
        If inifile = "" Then
          With frmMain.OpenFileDialog
            .InitialDirectory = gLastUsedPath
            .FileName = ""
            .Filter = gInfo.ProductNameShort & " Configuration (*.ini)|*.ini|All files (*.*)|*.*"
            If .ShowDialog = DialogResult.OK Then
              gInifile = .FileName
              gLastUsedPath = Path.GetDirectoryName(gInifile)
              If CheckUpdateConfiguration("-1", gInifile, False) Then
                'configuration file OK, reload it:
                If CheckIniVersion(gInifile) Then
' Also reached by GoTo when the user accepts a wrong-version file, so both cases clear pool pages
' and reload the same way.
VERSION_OK:
                  'reinit pools & removes daemon pages:
                  frmMain.navPoolMembers.Pages.Clear()
                  frmMain.navPoolMembers.Visible = False
                  dInstance = "0"
                  Reload(False)
                  SelectPageInifile()
                  Add2RecentList(gInifile)
                Else
                  If MessageBox.Show("Configuration file is of an incorrect version!" & ControlChars.CrLf & ControlChars.CrLf & "Do you want to continue anyway?", "Wrong Version", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then GoTo VERSION_OK
                  gStartup = False
                  ' Page 0 is skipped. With dInstancePrev "3", a page starting "3", "R#3", "#03"
                  ' or "R#03" matches, and the first match is selected.
                  For intSelect As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                    If frmMain.navDaemons.Pages(intSelect).Text.StartsWith(dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("#" & dInstancePrev.PadLeft(2, "0"c)) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev.PadLeft(2, "0"c)) Then
                      'select replacement page (inactive):
                      frmMain.navDaemons.SelectedIndex = intSelect
                      Exit For
                    End If
                  Next
                  ' Restored after the loop because the reselection may pass through code that
                  ' changes dInstance.
                  dInstance = dInstancePrev
                  gStartup = True
                End If
              Else
                'inactivate current daemon page:
                gStartup = False
                ' Same reselection as the wrong-version path, used when CheckUpdateConfiguration
                ' rejects the chosen file.
                For intSelect As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                  If frmMain.navDaemons.Pages(intSelect).Text.StartsWith(dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("#" & dInstancePrev.PadLeft(2, "0"c)) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev.PadLeft(2, "0"c)) Then
                    'select replacement page (inactive):
                    frmMain.navDaemons.SelectedIndex = intSelect
                    Exit For
                  End If
                Next
                dInstance = dInstancePrev
                gStartup = True
              End If
            Else
              'user canceled selection of file - inactivate current daemon page:
              gStartup = False
              ' Same reselection again, here for a cancelled dialog.
              For intSelect As Integer = 1 To frmMain.navDaemons.Pages.Count - 1
                If frmMain.navDaemons.Pages(intSelect).Text.StartsWith(dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("#" & dInstancePrev.PadLeft(2, "0"c)) Or frmMain.navDaemons.Pages(intSelect).Text.StartsWith("R#" & dInstancePrev.PadLeft(2, "0"c)) Then
                  'select replacement page (inactive):
                  frmMain.navDaemons.SelectedIndex = intSelect
                  Exit For
                End If
              Next
              dInstance = dInstancePrev
              gStartup = True
            End If
          End With
        Else
          'already have ini file to load:
          gActivePool = Nothing
          'reinit pools & removes daemon pages:
          frmMain.navPoolMembers.Pages.Clear()
          frmMain.navPoolMembers.Visible = False
          ' A file passed in skips CheckUpdateConfiguration and the version check that the dialog
          ' path runs.
          gInifile = inifile
          dInstance = "0"
          Reload(False)
          SelectPageInifile()
          Add2RecentList(inifile)
        End If
      Else
        'a #daemon page is selected:
        gActivePool = Nothing
        'reinit pools & removes daemon pages:
        frmMain.navPoolMembers.Pages.Clear()
        frmMain.navPoolMembers.Visible = False

        Dim bPooled As Boolean = False

        ' Pool pages are tried first; the numbered-page parse below runs only when no pool name
        ' matches.
        If gPools.Count > 0 Then
          'pooling enabled:
          gConfiguration.DaemonPooling = True

          For Each pool As clsPool In gPools
            ' A pool matches when the page text starts with its varName, either bare or with an
            ' "R#" prefix.
            If (frmMain.navDaemons.SelectedPage.Text.StartsWith(pool.varName) Or frmMain.navDaemons.SelectedPage.Text.StartsWith("R#" & pool.varName)) Then
              'pool page selected:
              gActivePool = pool
              dInstance = pool.varName
              ' The pool's ini comes from the first colon-separated entry of varDaemons, e.g.
              ' "4:5:6" gives ConfigIni & "4" & ".ini".
              gInifile = strConfig & "\" & gInfo.ConfigIni & pool.varDaemons.Split(":"c)(0) & ".ini"
              ' Run before Reload so any config written from the master is on disk when it is
              ' read.
              UpdateConfigFromMaster(pageIndex, True)
              Reload(False)
              bPooled = True
              ' Pool member pages are built after Reload, once the pool's config is loaded.
              InitDaemonPagesPool()
              Exit For
            End If
          Next
        End If

        If Not bPooled Then
          'pooling not enabled or daemon page selection is not a pool:
          Select Case Integer.Parse(Right(frmMain.navDaemons.SelectedPage.Text, 2))
            Case 1 To 30
              dInstance = Integer.Parse(Right(frmMain.navDaemons.SelectedPage.Text, 2)).ToString
              gInifile = strConfig & "\" & gInfo.ConfigIni & dInstance & ".ini"
              UpdateConfigFromMaster(pageIndex, True)
              Reload(False)
          End Select
        End If
      End If

      ' Cleared on every path, so no info from the previous selection stays visible.
      If frmMain.rtWorkflowInfo IsNot Nothing Then frmMain.rtWorkflowInfo.Text = ""
      frmMain.tsSelectLog.Text = " "
      If frmMain.navMain.SelectedPage.Text = "Monitor" Then frmMain.tsSelectLog.Text = "@All.log"

      ' Queue info is refreshed only while its menu item is checked, with the timer paused while
      ' the worker is started.
      If frmMain.tsMainFileQueues.Checked Then
        'update queue info for current selection:
        frmMain.tmrQueueInfo.Enabled = False
        ' RunWorkerAsync throws while the worker is still busy, so a run is started only when the
        ' previous one has finished. Otherwise the restarted timer refreshes later.
        If Not frmMain.bwQueueInfo.IsBusy Then
          frmMain.bwQueueInfo.RunWorkerAsync()
        End If
        frmMain.tmrQueueInfo.Enabled = True
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message, "SelectDaemonPage", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      ' Runs after errors as well, so the document reset, transaction update and cursor restore
      ' always happen.
      gDocument.Reset()
      frmMain.UpdateTransactions()
      MainCursorDefault()
    End Try
  End Sub

  ''' <summary>
  ''' Acts only for a pairing member. Phase one refreshes the shared ini from the row with
  ''' strInstance '0'. Phase two refreshes the ini for dInstance when the instance is paired. Remote
  ''' connections query through the server session; local ones go through clsDatabase.
  ''' </summary>
  Friend Sub UpdateConfigFromMaster(ByVal pageIndex As Integer, Optional ByVal bReinitPages As Boolean = True)
    Dim bChanged As Boolean = False
    If gConfiguration.Pairing And gConfiguration.PairingType = "MEMBER" Then
      Dim bPaired As Boolean
      If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
        If RemoteAlive() Then
          ' An empty database string from GetDBinfo skips the shared-config check silently.
          Dim strPairDB As String = GetDBinfo(GetPresetDatabase("PAIRING", True))
          If strPairDB <> "" Then
            Dim db As DataSet = frmMain.server.QueryDatabase(frmMain.serverSessionID, strPairDB, "SELECT * FROM " & gConfiguration.PairedPartnerTable & " WHERE " & "[strServer] LIKE '::MASTER::%' AND " & "[strInstance]='0'")
            ' Exactly one master row is needed; with zero or several rows the local file is kept.
            If db.Tables(0).Rows.Count = 1 Then
              Dim strConfig As String = UnZip(db.Tables(0).Rows(0).Item("strConfig").ToString, True)
              Dim strCurConfig As String = GetDecrypted(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
              ' Compares String.GetHashCode of the unzipped master text and the decrypted local
              ' text; a different hash triggers the overwrite.
              If strConfig.GetHashCode <> strCurConfig.GetHashCode Then
                'configuration is updated:
                File.WriteAllText(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni, strConfig, Encoding.Default)
                ' The remote path always encrypts the written file. The local path below encrypts
                ' only while access control is checked.
                EncryptFile(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
                LoadPairingFromRegistry(True)
                LoadPooling(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
                bChanged = True
              End If
            End If
          End If
        Else
          ' When the remote server doesn't answer, RemoteDie is called and the shared config is
          ' left unchanged.
          RemoteDie()
        End If
      Else
        Try
          Dim ds As New clsDatabase
          If isValidDBpreset("PAIRING") Then
            If PresetOpenDatabase(gDatabasePresets("PAIRING"), ds) Then
              If ds.Query("SELECT * FROM " & gConfiguration.PairedPartnerTable & " WHERE " & "[strServer] LIKE '::MASTER::%' AND " & "[strInstance]='0'") Then
                If ds.ReadDataset.Tables(0).Rows.Count = 1 Then
                  Dim strConfig As String = UnZip(ds.ReadDataset.Tables(0).Rows(0).Item("strConfig").ToString, True)
                  Dim strCurConfig As String = GetDecrypted(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                  If strConfig.GetHashCode <> strCurConfig.GetHashCode Then
                    'config is updated:
                    File.WriteAllText(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, strConfig, Encoding.Default)
                    If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                    LoadPairingFromRegistry(True)
                    LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                    bChanged = True
                  End If
                End If
              Else
                MessageBox.Show(ds.ErrorMessage)
              End If
              ds.Close()
            End If
          End If
        Catch ex As Exception
          'can't connect to pairing partner, do nothing - use local config file
        End Try
      End If
      ' Pooling is loaded again from the config folder that matches the connection, since a
      ' changed shared config may add pooled daemons.
      If bChanged Then
        'config file is changed, reload (possible pooled daemons could be added):
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
          LoadPooling(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
        Else
          LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
        End If
      End If
      bPaired = CheckIfPaired("")
      ' Page text without "#" is treated as a pool page. If no pool name matches and pools exist,
      ' the first pool (gPools is indexed from 1) is chosen and bPaired is forced True, so its
      ' config gets checked.
      If Not frmMain.navDaemons.SelectedPage.Text.Contains("#") Then
        Dim bPooled As Boolean = False
        For Each pool As clsPool In gPools
          If frmMain.navDaemons.SelectedPage.Text.StartsWith(pool.varName) Then
            bPooled = True
            Exit For
          End If
        Next
        If Not bPooled And gPools.Count > 0 Then
          'no pool selected: take the first one:
          gInifile = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & gPools(1).varDaemons.Split(":"c)(0) & ".ini"
          dInstance = gPools(1).varName
          bPaired = True
        End If
      End If
      If bPaired Then
        'check daemon config file:
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
          If RemoteAlive() Then
            Dim strPairDB As String = GetDBinfo(GetPresetDatabase("PAIRING", True))
            If strPairDB <> "" Then
              ' dInstance is quoted with doubled single quotes, e.g. "a'b" becomes 'a''b' in the
              ' filter.
              Dim db As DataSet = frmMain.server.QueryDatabase(frmMain.serverSessionID, strPairDB, "SELECT * FROM " & gConfiguration.PairedPartnerTable & " WHERE " & "[strServer] LIKE '::MASTER::%' AND " & "[strInstance]='" & dInstance.Replace("'", "''") & "'")
              If db.Tables(0).Rows.Count = 1 Then
                Dim strConfig As String = UnZip(db.Tables(0).Rows(0).Item("strConfig").ToString, True)
                Dim strCurConfig As String = GetDecrypted(gInifile)
                If strConfig.GetHashCode <> strCurConfig.GetHashCode Then
                  'configuration is updated:
                  File.WriteAllText(gInifile, strConfig, Encoding.Default)
                  EncryptFile(gInifile)
                  LoadPairingFromRegistry(True)
                  ' The first 10 characters are the "::MASTER::" prefix, so "::MASTER:: SRV1" is
                  ' shown as "SRV1".
                  MessageBox.Show("Configuration updated from Pairing Master [" & db.Tables(0).Rows(0).Item("strServer").ToString.Substring(10, db.Tables(0).Rows(0).Item("strServer").ToString.Length - 10).Trim & "]", "Load From Master", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
              End If
            End If
          Else
            RemoteDie()
          End If
        Else
          ' Unlike phase one, each local failure here is reported to the user.
          Try
            Dim ds As New clsDatabase
            If isValidDBpreset("PAIRING") Then
              If PresetOpenDatabase(gDatabasePresets("PAIRING"), ds) Then
                If ds.Query("SELECT * FROM " & gConfiguration.PairedPartnerTable & " WHERE " & "[strServer] LIKE '::MASTER::%' AND " & "[strInstance]='" & dInstance.Replace("'", "''") & "'") Then
                  If ds.ReadDataset.Tables(0).Rows.Count = 1 Then
                    Dim strConfig As String = UnZip(ds.ReadDataset.Tables(0).Rows(0).Item("strConfig").ToString, True)
                    Dim strCurConfig As String = GetDecrypted(gInifile)
                    If strConfig.GetHashCode <> strCurConfig.GetHashCode Then
                      'config is updated:
                      File.WriteAllText(gInifile, strConfig, Encoding.Default)
                      If frmMain.mnuOptionsAccessControl.Checked Then EncryptFile(gInifile)
                      LoadPairingFromRegistry(True)
                      MessageBox.Show("Configuration updated from Pairing Master [" & ds.ReadDataset.Tables(0).Rows(0).Item("strServer").ToString.Substring(10, ds.ReadDataset.Tables(0).Rows(0).Item("strServer").ToString.Length - 10).Trim & "]", "Load From Master", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                  End If
                Else
                  MessageBox.Show("Can't update configuration from pairing database!" & ControlChars.CrLf & ControlChars.CrLf & ds.ErrorMessage, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ds.Close()
              Else
                MessageBox.Show("Can't update configuration from pairing database!" & ControlChars.CrLf & ControlChars.CrLf & "Can't open database!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
              End If
            Else
              MessageBox.Show("Can't update configuration from pairing database!", "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
          Catch ex As Exception
            MessageBox.Show("Can't update configuration from pairing database!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, "Pairing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          End Try
        End If
      End If
      ' Only a change to the shared config rebuilds the pages. A per-instance update leaves
      ' bChanged False.
      If bChanged And bReinitPages Then
        gStartup = False
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
          InitDaemonPages(frmMain.serverNumDaemons, True)
        Else
          InitDaemonPages(gInfo.NumDaemons, False)
        End If
        ' A pageIndex of -1 leaves the rebuilt selection as InitDaemonPages set it.
        If pageIndex <> -1 Then frmMain.navDaemons.SelectedIndex = pageIndex
        gStartup = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' Reads the second line of the file. "; Prod v5.2 x" reduces to "Prod v5", which is compared
  ''' with ProductName plus " v" and the first character of ProductVersion, so "5.1.0" also gives
  ''' "Prod v5" and returns True. A line that doesn't match stays whole and returns False.
  ''' </summary>
  Private Function CheckIniVersion(inifile As String) As Boolean
    Try
      Select Case Regex.Replace(File.ReadAllLines(inifile, Encoding.Default)(1), "; ([^ ]+ v.).+", "$1")
        Case gInfo.ProductName & Regex.Replace(Application.ProductVersion, "^(.).+", " v$1")
          Return True
        Case Else
          Return False
      End Select
    Catch ex As Exception
      ' Any exception, such as a missing file or one with fewer than two lines, counts as the
      ' right version.
      Return True
    End Try
  End Function

End Module
