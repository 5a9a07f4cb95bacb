' Keeps the hotfolder trigger settings of the selected workflow as one MASTER_SEP_5-delimited
' string, and checks whether the current instance or the daemons of the active pool are paired. It
' also maps the pool diagram on frmMain.diaPool to and from gPools. SaveDiagramPools reads pool
' and daemon nodes into clsPool objects, LoadDiagramPools clears the diagram and rebuilds it from
' them, and ArrangeDiagramPools runs a tree layout around that save/load cycle. Small helpers
' switch the wait cursor and install the web service certificate into the current user's store.
' Shared state lives in globals: gPools, gSelectedWorkflow, gConfiguration, gActivePool and
' gDocument.
Option Strict Off
Option Explicit On

Imports System.Security
Imports System.Linq
Imports System.Management
Imports System.ServiceProcess
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Export
Imports MindFusion.Diagramming.Layout
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports TalleTro.Encryption
Imports TalleTro.WebServices.WebServices
Imports System.Data.OleDb
Imports System.Collections.ObjectModel
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports TalleTro.modCommonAll
Imports TalleTro.WebServices.ConfigurationSync
Imports System.ComponentModel
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Data.SqlClient

Partial Module modManagerCommon

#Region "Triggers/Hotfolders"

    ''' <summary>
    ''' Returns True only when pairing is on and the daemons concerned are flagged in
    ''' gConfiguration.PairedDaemons, a string with one character per daemon where daemon n is at
    ''' position n-1. An active pool takes precedence over sInstance; an empty sInstance falls back
    ''' to dInstance.
    ''' </summary>
    Friend Function CheckIfPaired(Optional sInstance As String = "") As Boolean

        Dim bRet As Boolean
        Dim sPoolDaemons As String()

        bRet = False

        Try

            If sInstance = "" Then
                sInstance = dInstance
            End If

            If gConfiguration.Pairing Then
                If gActivePool IsNot Nothing Then
                    bRet = True
                    ' varDaemons ends with ":", so the last element is empty and is skipped below.
                    ' Example: PairedDaemons "101" with daemons "1:3:" checks positions 0 and 2,
                    ' finds no "0" and leaves True, while "1:2:" hits "0" at position 1 and
                    ' returns False.
                    sPoolDaemons = gActivePool.varDaemons.Split(":")
                    For Each daemon As String In sPoolDaemons
                        If daemon <> "" Then
                            If gConfiguration.PairedDaemons.Substring(Integer.Parse(daemon) - 1, 1) = "0" Then
                                bRet = False
                                Exit For
                            End If
                        End If
                    Next
                Else
                    ' Without an active pool, only the character of this instance counts and it
                    ' must be exactly "1". A non-numeric instance makes Integer.Parse throw, and
                    ' the catch leaves False.
                    bRet = (gConfiguration.PairedDaemons.Substring(Integer.Parse(sInstance) - 1, 1) = "1")
                End If
            End If

        Catch ex As Exception
            'NOP
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Writes the hotfolder fields in a fixed order, indices 0 to 25, that SetHotfolderProperties
    ''' reads back by position. Booleans become "1"/"0" and enums become their names. Every field is
    ''' followed by MASTER_SEP_5 except the last. If an exception occurs, the part built so far is
    ''' returned.
    ''' </summary>
    Private Function GetHotfolderProperties(lWorkflow As clsWorkflow) As String

        Dim sRet As String

        sRet = ""

        Try

            sRet = lWorkflow.ScanDirectory & MASTER_SEP_5
            If lWorkflow.IncludeSubdir Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.StableTimer.ToString & MASTER_SEP_5
            If lWorkflow.SingleFileHandling Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            If lWorkflow.ProcessLockedFiles Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            If lWorkflow.IncludeHiddenFiles Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            If lWorkflow.UseArchiveBit Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If

            ' This field and the RejectedOption and FileSortOrder fields are written only for the
            ' enum values listed.
            If lWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn Then
                sRet &= "ArchiveBitOn" & MASTER_SEP_5
            ElseIf lWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff Then
                sRet &= "ArchiveBitOff" & MASTER_SEP_5
            End If

            If lWorkflow.DirectoryTrigger Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.DOSfilter & MASTER_SEP_5
            If lWorkflow.RejectedOption = enumRejectedOption.Skip Then
                sRet &= "Skip" & MASTER_SEP_5
            ElseIf lWorkflow.RejectedOption = enumRejectedOption.Move Then
                sRet &= "Move" & MASTER_SEP_5
            ElseIf lWorkflow.RejectedOption = enumRejectedOption.Remove Then
                sRet &= "Remove" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.RejectedDirectory & MASTER_SEP_5
            If lWorkflow.FileSortOrder = enumFileOrder.OldestFirst Then
                sRet &= "OldestFirst" & MASTER_SEP_5
            ElseIf lWorkflow.FileSortOrder = enumFileOrder.NewestFirst Then
                sRet &= "NewestFirst" & MASTER_SEP_5
            ElseIf lWorkflow.FileSortOrder = enumFileOrder.SmallestFirst Then
                sRet &= "SmallestFirst" & MASTER_SEP_5
            ElseIf lWorkflow.FileSortOrder = enumFileOrder.BiggestFirst Then
                sRet &= "BiggestFirst" & MASTER_SEP_5
            ElseIf lWorkflow.FileSortOrder = enumFileOrder.FilenameAZ Then
                sRet &= "FilenameAZ" & MASTER_SEP_5
            ElseIf lWorkflow.FileSortOrder = enumFileOrder.FilenameZA Then
                sRet &= "FilenameZA" & MASTER_SEP_5
            End If
            If lWorkflow.AutoTouch Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.InputFilter & MASTER_SEP_5
            sRet &= lWorkflow.RejectFilter & MASTER_SEP_5
            If lWorkflow.UseTimestamp Then
                sRet &= "1" & MASTER_SEP_5
            Else
                sRet &= "0" & MASTER_SEP_5
            End If
            ' Any value other than ModificationDate is written as "CreationDate", and below, any
            ' option other than Exact or Before is written as "After".
            If lWorkflow.TimestampType = enumTimestamp.ModificationDate Then
                sRet &= "ModificationDate" & MASTER_SEP_5
            Else
                sRet &= "CreationDate" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.Timestamp & MASTER_SEP_5
            If lWorkflow.TimestampOption = enumTimestampOption.Exact Then
                sRet &= "Exact" & MASTER_SEP_5
            ElseIf lWorkflow.TimestampOption = enumTimestampOption.Before Then
                sRet &= "Before" & MASTER_SEP_5
            Else
                sRet &= "After" & MASTER_SEP_5
            End If
            sRet &= lWorkflow.HotFolderType & MASTER_SEP_5
            sRet &= lWorkflow.RecordsetHandle & MASTER_SEP_5
            sRet &= lWorkflow.RecordsetHotfolderColumn & MASTER_SEP_5
            sRet &= lWorkflow.QueryHandle & MASTER_SEP_5
            sRet &= lWorkflow.QueryHotfolderQuery & MASTER_SEP_5
            sRet &= lWorkflow.QueryHotfolderColumn

        Catch ex As Exception
            'NOP
        End Try

        Return sRet

    End Function

    ''' <summary>
    ''' Parses the string from GetHotfolderProperties into gSelectedWorkflow. With Option Strict
    ''' Off, the "1"/"0" and numeric text convert implicitly. If a conversion throws, the catch
    ''' stops the loading, so fields before it stay assigned and later ones keep their old values.
    ''' </summary>
    Friend Sub SetHotfolderProperties(triggerProperties As String)

        Dim Args As String()

        Try

            ' CompareMethod.Text makes the separator match regardless of letter case.
            Args = Split(triggerProperties, MASTER_SEP_5, -1, CompareMethod.Text)
            ' Pads the array to 31 slots so that a shorter string does not throw on the higher
            ' indices. Missing slots hold Nothing.
            ReDim Preserve Args(30)

            gSelectedWorkflow.ScanDirectory = Args(0)
            gSelectedWorkflow.IncludeSubdir = Args(1)
            gSelectedWorkflow.StableTimer = Args(2)
            gSelectedWorkflow.SingleFileHandling = Args(3)
            gSelectedWorkflow.ProcessLockedFiles = Args(4)
            gSelectedWorkflow.IncludeHiddenFiles = Args(5)
            gSelectedWorkflow.UseArchiveBit = Args(6)
            ' Any text other than "ArchiveBitOn" selects ArchiveBitOff.
            If Args(7) = "ArchiveBitOn" Then
                gSelectedWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
            Else
                gSelectedWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
            End If
            gSelectedWorkflow.DirectoryTrigger = Args(8)
            gSelectedWorkflow.DOSfilter = Args(9)
            ' Unrecognised text leaves RejectedOption unchanged, and the same holds for
            ' FileSortOrder below.
            If Args(10) = "Skip" Then
                gSelectedWorkflow.RejectedOption = enumRejectedOption.Skip
            ElseIf Args(10) = "Move" Then
                gSelectedWorkflow.RejectedOption = enumRejectedOption.Move
            ElseIf Args(10) = "Remove" Then
                gSelectedWorkflow.RejectedOption = enumRejectedOption.Remove
            End If
            gSelectedWorkflow.RejectedDirectory = Args(11)
            If Args(12) = "OldestFirst" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.OldestFirst
            ElseIf Args(12) = "NewestFirst" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.NewestFirst
            ElseIf Args(12) = "SmallestFirst" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.SmallestFirst
            ElseIf Args(12) = "BiggestFirst" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.BiggestFirst
            ElseIf Args(12) = "FilenameAZ" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.FilenameAZ
            ElseIf Args(12) = "FilenameZA" Then
                gSelectedWorkflow.FileSortOrder = enumFileOrder.FilenameZA
            End If
            gSelectedWorkflow.AutoTouch = Args(13)
            gSelectedWorkflow.InputFilter = Args(14)
            gSelectedWorkflow.RejectFilter = Args(15)
            gSelectedWorkflow.UseTimestamp = Args(16)
            ' As in GetHotfolderProperties, unknown text selects CreationDate here and After for
            ' Args(19).
            If Args(17) = "ModificationDate" Then
                gSelectedWorkflow.TimestampType = enumTimestamp.ModificationDate
            Else
                gSelectedWorkflow.TimestampType = enumTimestamp.CreationDate
            End If
            gSelectedWorkflow.Timestamp = Args(18)
            If Args(19) = "Exact" Then
                gSelectedWorkflow.TimestampOption = enumTimestampOption.Exact
            ElseIf Args(19) = "Before" Then
                gSelectedWorkflow.TimestampOption = enumTimestampOption.Before
            Else
                gSelectedWorkflow.TimestampOption = enumTimestampOption.After
            End If
            gSelectedWorkflow.HotFolderType = Args(20)
            gSelectedWorkflow.RecordsetHandle = Args(21)
            gSelectedWorkflow.RecordsetHotfolderColumn = Args(22)
            gSelectedWorkflow.QueryHandle = Args(23)
            gSelectedWorkflow.QueryHotfolderQuery = Args(24)
            gSelectedWorkflow.QueryHotfolderColumn = Args(25)

        Catch ex As Exception
            'NOP
        End Try

    End Sub

#End Region

#Region "Control Center Functions"

    ''' <summary>
    ''' Lays the pool diagram out as a cascading left-to-right tree from nRoot while keeping the
    ''' root in place. The second Arrange runs on the diagram that SaveDiagramPools and
    ''' LoadDiagramPools rebuilt, after daemons have been re-sorted and re-linked. The result is
    ''' stored in gPools and the document is marked changed.
    ''' </summary>
    Friend Sub ArrangeDiagramPools(nRoot As DiagramNode)

        Try

            Dim layout As New TreeLayout

            layout.Root = nRoot
            layout.KeepRootPosition = True
            layout.Type = TreeLayoutType.Cascading
            layout.Direction = TreeLayoutDirections.LeftToRight
            layout.LinkStyle = TreeLayoutLinkType.Straight
            layout.LevelDistance = 10
            layout.Arrange(frmMain.diaPool)
            ' Saving sorts each pool's daemons by number and loading recreates the nodes in that
            ' order, so the layout is applied again to the rebuilt nodes.
            SaveDiagramPools()
            LoadDiagramPools()
            layout.Arrange(frmMain.diaPool)
            SaveDiagramPools()
            LoadDiagramPools()
            gDocument.Changed()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Arrange Diagram Pools", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the wait cursor for the whole application and, explicitly, on the active form.
    ''' MainCursorDefault undoes both. Failures are ignored so that cursor handling never interrupts
    ''' the caller.
    ''' </summary>
    Friend Sub MainCursorBusy()

        Try

            Application.UseWaitCursor = True
            Dim activeform As Form = Form.ActiveForm

            If activeform IsNot Nothing Then
                activeform.UseWaitCursor = True
                activeform.Cursor = Cursors.WaitCursor
            End If

        Catch ex As Exception
            'NOP
        End Try

    End Sub

    Friend Sub MainCursorDefault()

        Try

            Application.UseWaitCursor = False
            Dim activeform As Form = Form.ActiveForm
            If activeform IsNot Nothing Then
                activeform.UseWaitCursor = False
                activeform.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            'NOP
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds gPools from scratch out of the diagram's "pool" nodes. The previous collection is
    ''' discarded first, so an exception partway leaves only the pools read so far. Every node is
    ''' cast to IconNode by the For Each, and a different node type throws and is reported.
    ''' </summary>
    Public Sub SaveDiagramPools()

        Dim lPool As clsPool

        Try

            gPools = New Collection

            For Each diaNode As IconNode In frmMain.diaPool.Nodes
                If diaNode.Command = "pool" Then
                    lPool = New clsPool
                    lPool.varName = diaNode.Label
                    ' For pool nodes, CommandData and Param1 are the values LoadDiagramPools sets,
                    ' "0" and "1"/"0" for autostart.
                    lPool.varClean = diaNode.CommandData
                    lPool.varRootPosition = diaNode.Bounds.X.ToString & ":" & diaNode.Bounds.Y.ToString
                    lPool.varAutoStart = diaNode.Param1
                    ' Daemons are collected from both link directions. LoadDiagramPools only
                    ' creates pool-to-daemon links, and daemon nodes refuse outgoing links. Each
                    ' daemon appends "n:" to varDaemons, "X:Y#" to varDaemonPositions and
                    ' "label]#[" to varDaemonLabels, keeping the three lists index-aligned.
                    For Each diaLink As DiagramLink In diaNode.OutgoingLinks
                        Dim diaDaemon As IconNode = diaLink.Destination
                        lPool.varDaemons &= diaDaemon.CommandIndex.ToString & ":"
                        lPool.varDaemonPositions &= diaDaemon.Bounds.X.ToString & ":" & diaDaemon.Bounds.Y.ToString & "#"
                        lPool.varDaemonLabels &= diaDaemon.CommandData & "]#["
                    Next
                    For Each diaLink As DiagramLink In diaNode.IncomingLinks
                        Dim diaDaemon As IconNode = diaLink.Origin
                        lPool.varDaemons &= diaDaemon.CommandIndex.ToString & ":"
                        lPool.varDaemonPositions &= diaDaemon.Bounds.X.ToString & ":" & diaDaemon.Bounds.Y.ToString & "#"
                        lPool.varDaemonLabels &= diaDaemon.CommandData & "]#["
                    Next
                    ' The hidden ComboBox does the sorting. Padding to two digits makes text order
                    ' match numeric order for numbers up to 99, so "10:2:" becomes "2:10:".
                    ' Integer.Parse then removes the padding.
                    ' Each item also carries the link-order index so that positions and labels
                    ' follow their daemon.
                    Dim combo As New ComboBox
                    Dim sDaemons As String = lPool.varDaemons
                    Dim sDaemon As String()
                    sDaemon = sDaemons.Split(":")
                    Dim sPositions As String() = Split(lPool.varDaemonPositions, "#")
                    Dim sLabels As String() = Split(lPool.varDaemonLabels, "]#[", -1, CompareMethod.Text)
                    Dim i As Integer = 0
                    ' i counts only non-empty daemon numbers, so it is the index into sPositions
                    ' and sLabels. Example: daemons "10:2:" with positions "a#b#" give items
                    ' "10:0" and "02:1". They sort to "02:1" then "10:0", which yields positions
                    ' "b#a#".
                    For Each d As String In sDaemon
                        If d <> "" Then
                            combo.Items.Add(d.PadLeft(2, "0") & ":" & i.ToString)
                            i += 1
                        End If
                    Next
                    combo.Sorted = True
                    ' The three lists are cleared and rebuilt in sorted order from the arrays
                    ' split above.
                    lPool.varDaemons = ""
                    lPool.varDaemonPositions = ""
                    lPool.varDaemonLabels = ""
                    For s = 0 To combo.Items.Count - 1
                        Dim sItem As String() = combo.Items.Item(s).ToString.Split(":")
                        lPool.varDaemons &= Integer.Parse(sItem(0)).ToString & ":"
                        lPool.varDaemonPositions &= sPositions(Integer.Parse(sItem(1))) & "#"
                        lPool.varDaemonLabels &= sLabels(Integer.Parse(sItem(1))) & "]#["
                    Next
                    ' The initialized flag travels through the diagram as text colour.
                    ' LoadDiagramPools paints black for initialized pools and red otherwise.
                    If diaNode.TextColor = ColorTranslator.ToHtml(Color.Black) Then
                        lPool.varInitialized = True
                    End If
                    gPools.Add(lPool)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SaveDiagramPools", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True if the certificate with thumbprint gInfo.CertificateKEY is already in the
    ''' current user's personal store or was just added. Any exception is shown and gives False.
    ''' </summary>
    Friend Function InstallCertificate() As Boolean

        Try

            Dim certstore = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            certstore.Open(OpenFlags.ReadOnly)
            ' validOnly is False, so a certificate that fails chain validation still counts as
            ' present.
            Dim certificatecollection As X509Certificate2Collection = certstore.Certificates.Find(X509FindType.FindByThumbprint, gInfo.CertificateKEY, False)
            certstore.Close()

            If certificatecollection.Count = 0 Then
                Dim x509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                Dim cert As X509Certificate2 = Nothing
                Try
                    x509Store.Open(OpenFlags.ReadWrite)
                    ' Loads Tools\webservice.key with gInfo.CertificatePW. PersistKeySet keeps the
                    ' private key stored after this object is reset in the Finally block.
                    cert = New X509Certificate2(Application.StartupPath & "\Tools\webservice.key", gInfo.CertificatePW, X509KeyStorageFlags.PersistKeySet)
                    x509Store.Add(cert)
                Finally
                    If cert IsNot Nothing Then cert.Reset()
                    x509Store.Close()
                End Try
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Install Certificate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Clears the diagram and recreates one pool node per clsPool, plus a linked daemon node per
    ''' entry of varDaemons. On an exception, the diagram stays as far as it was built and the
    ''' message is shown.
    ''' </summary>
    Public Sub LoadDiagramPools()

        Dim x As Integer

        Try
            frmMain.diaPool.ClearAll()
            x = 1

            For Each lPool As clsPool In gPools
                Dim oNode As New IconNode(frmMain.diaPool)
                oNode.Label = lPool.varName
                If lPool.varInitialized Then
                    oNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                Else
                    oNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                End If
                oNode.ToolTip = ""
                oNode.CommandData = "0"
                oNode.Command = "pool"
                ' Pool nodes are numbered from 1 in gPools order. The pool's varClean is not
                ' restored; CommandData is always reset to "0".
                oNode.CommandIndex = x
                x += 1
                If lPool.varAutoStart Then
                    oNode.Param1 = "1"
                    oNode.Icon = frmMain.ilPool.Images("poolautostart")
                Else
                    oNode.Param1 = "0"
                    oNode.Icon = frmMain.ilPool.Images("pool")
                End If
                oNode.HandlesStyle = HandlesStyle.HatchHandles2
                oNode.AllowIncomingLinks = False
                oNode.AllowOutgoingLinks = True
                ' The node is added to the diagram before it is moved to the saved "X:Y" root
                ' position.
                frmMain.diaPool.Nodes.Add(oNode)
                oNode.Move(Single.Parse(lPool.varRootPosition.Split(":")(0)), Single.Parse(lPool.varRootPosition.Split(":")(1)))
                Dim y As Integer = 0
                Dim lDaemons As String = lPool.varDaemons
                ' y counts only non-empty daemon numbers, matching the index order
                ' SaveDiagramPools used for labels and positions.
                For Each Daemon As String In lDaemons.Split(":")
                    If Daemon <> "" Then
                        Dim dNode As New IconNode(frmMain.diaPool)
                        ' With no custom label the node shows e.g. "Daemon #05". Otherwise
                        ' CommandData keeps the custom text and the label becomes "(Daemon #05)"
                        ' followed by it on a new line.
                        If Split(lPool.varDaemonLabels, "]#[", -1, CompareMethod.Text)(y) = "" Then
                            dNode.Label = "Daemon #" & Daemon.ToString.PadLeft(2, "0")
                        Else
                            dNode.CommandData = Split(lPool.varDaemonLabels, "]#[", -1, CompareMethod.Text)(y)
                            dNode.Label = "(Daemon #" & Daemon.ToString.PadLeft(2, "0") & ")" & vbNewLine & dNode.CommandData
                        End If
                        If lPool.varInitialized Then
                            dNode.TextColor = ColorTranslator.ToHtml(Color.Black)
                        Else
                            dNode.TextColor = ColorTranslator.ToHtml(Color.Red)
                        End If
                        dNode.CommandIndex = Integer.Parse(Daemon)
                        dNode.ToolTip = ""
                        dNode.Command = "daemon"
                        dNode.Icon = frmMain.ilPool.Images("daemon")
                        dNode.HandlesStyle = HandlesStyle.HatchHandles2
                        dNode.AllowIncomingLinks = True
                        dNode.AllowOutgoingLinks = False
                        frmMain.diaPool.Nodes.Add(dNode)
                        dNode.Move(Single.Parse(lPool.varDaemonPositions.Split("#")(y).Split(":")(0)), Single.Parse(lPool.varDaemonPositions.Split("#")(y).Split(":")(1)))
                        ' Creates the pool-to-daemon link that SaveDiagramPools follows through
                        ' OutgoingLinks.
                        frmMain.diaPool.Factory.CreateDiagramLink(oNode, dNode)
                        y += 1
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadDiagramPools", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Module
