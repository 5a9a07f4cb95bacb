' Builds the global trigger catalogue and the icons the main form shows for it, and keeps the
' recent-files list and its menu in step with a stored setting. LoadTriggers clears the image
' lists, registers the built-in triggers, then entries from bundled plugin classes and from DLLs
' found in a Triggers folder under the startup directory, sorts gTriggers by name and finally
' themes each trigger's icons through GetItemImage, which chains icon_adjust, icon_grayscale and
' icon_colorize on GdPicture images. The recent list lives in gRecentList: LoadRecentList reads it
' from a "::"-joined setting, Add2RecentList appends and trims it, and SaveRecentList writes it
' back. UpdateRecentList rebuilds the Open Recent menu, whose items are handled by
' myRecentList_Click.
Imports System.IO
Imports GdPicture14

Partial Module modManagerCommon
#Region "private structs"

#Region "public enums"

#End Region

#End Region

    ''' <summary>
    ''' Rebuilds gTriggers from scratch on each call. Every Add is keyed by trigger name, so a
    ''' second trigger with an existing name makes Collection.Add throw. Control then jumps to the
    ''' Catch, which skips the remaining plugins and all icon registration and shows an error box.
    ''' </summary>
    Friend Sub LoadTriggers()
        ' Set only inside the DLL scan, so the error box can name the file being processed when a
        ' failure happens. It stays empty for failures that occur before the folder scan.
        Dim myMsg As String = ""
        Try
            Dim myTrigger As New clsTrigger
            gTriggers = New Collection
            ' All three lists are emptied before refilling, so a repeated call does not keep
            ' entries from the previous run.
            frmMain.ilTriggers.Images.Clear()
            frmMain.ilSmall.Images.Clear()
            frmMain.ilLarge.Images.Clear()

            'Store the images of the different items
            frmMain.ilLarge.Images.Add("library", frmLib.picPluginLibraryLarge.Image)
            frmMain.ilSmall.Images.Add("library", frmLib.picPluginLibrarySmall.Image)
            frmMain.ilLarge.Images.Add("start", frmLib.picWorkflowStartLarge.Image)
            frmMain.ilSmall.Images.Add("start", frmLib.picWorkflowStartSmall.Image)
            frmMain.ilLarge.Images.Add("missing", frmLib.picMissingLarge.Image)
            frmMain.ilSmall.Images.Add("missing", frmLib.picMissingSmall.Image)
            ' The "triggers" image goes only into the small list; there is no large counterpart.
            frmMain.ilSmall.Images.Add("triggers", frmLib.picTriggers.Image)
            'Add internal triggers
            myTrigger = New clsTrigger
            ' Built-in triggers are always marked Registered and report the application's own
            ' version. Unlike the plugin entries below, they are added whatever
            ' HideUnregisteredPlugins says.
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger Hotfolder:native"
            ' The name doubles as the collection key and, later, as part of the image key, e.g.
            ' "Hotfolder" becomes "trigger_Hotfolder".
            myTrigger.Name = "Hotfolder"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerHotfolder.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerHotfolderSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger EventLog:native"
            myTrigger.Name = "EventLog"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerEventLogLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerEventLogSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger JobTicket:native"
            myTrigger.Name = "JobTicket"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerJobTicketLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerJobTicketSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger OnCondition:native"
            myTrigger.Name = "OnCondition"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerOnConditionLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerOnConditionSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger Process:native"
            myTrigger.Name = "Process"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerProcessLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerProcessSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger S3 Hotfolder:native"
            myTrigger.Name = "S3 Hotfolder"
            myTrigger.Registered = True
            ' This is the only built-in trigger whose icons come from frmTriggerS3 instead of
            ' frmLib.
            myTrigger.TriggerImageLarge = frmTriggerS3.picLarge.Image
            myTrigger.TriggerImageSmall = frmTriggerS3.picSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger Syslog:native"
            myTrigger.Name = "Syslog"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerSyslogLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerSyslogSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)

            myTrigger = New clsTrigger
            myTrigger.isInternal = True
            myTrigger.Author = "Melvomex Products AB"
            myTrigger.Info = "Trigger Workflow:native"
            myTrigger.Name = "Workflow"
            myTrigger.Registered = True
            myTrigger.TriggerImageLarge = frmLib.picTriggerWorkflowLarge.Image
            myTrigger.TriggerImageSmall = frmLib.picTriggerWorkflowSmall.Image
            myTrigger.Version = Application.ProductVersion
            gTriggers.Add(myTrigger, myTrigger.Name)


            If Not gStartup Then
                frmSplash.lblInit.Text = ".....loading triggers [external]"
                frmSplash.lblInit.Refresh()
            End If

            ' Each bundled plugin class follows the same pattern: create it, call Init, and copy
            ' its properties into a fresh clsTrigger. The Using block disposes the plugin object
            ' afterwards, so the catalogue entry keeps the values read from it but not the object
            ' itself.
            Using myActiveDirectoryTrigger As New triggerActiveDirectory.comClass
                myActiveDirectoryTrigger.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                ' The condition reduces to "hiding is off, or the plugin reports Registered". For
                ' example, with HideUnregisteredPlugins True and Registered False, the plugin is
                ' skipped entirely.
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And myActiveDirectoryTrigger.Registered) Then
                    myTrigger.Registered = myActiveDirectoryTrigger.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = myActiveDirectoryTrigger.Version
                    myTrigger.Info = myActiveDirectoryTrigger.Info
                    myTrigger.Author = myActiveDirectoryTrigger.Author
                    myTrigger.Name = myActiveDirectoryTrigger.Name
                    myTrigger.TriggerImageSmall = myActiveDirectoryTrigger.TriggerImageSmall
                    myTrigger.TriggerImageLarge = myActiveDirectoryTrigger.TriggerImageLarge
                    gTriggers.Add(myTrigger, myTrigger.Name)
                End If
            End Using

            Using mx As New triggerFTP.comClass
                mx.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And mx.Registered) Then
                    myTrigger.Registered = mx.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = mx.Version
                    myTrigger.Info = mx.Info
                    myTrigger.Author = mx.Author
                    myTrigger.Name = mx.Name
                    myTrigger.TriggerImageSmall = mx.TriggerImageSmall
                    myTrigger.TriggerImageLarge = mx.TriggerImageLarge

                    ' The FTP plugin may report several trigger names in one Name string,
                    ' separated by MASTER_SEP_M, and each non-empty piece becomes its own entry.
                    ' For example, "A", separator, "B", separator gives entries A and B; the
                    ' trailing empty piece is skipped. All entries share one version, info,
                    ' author, registration and icon pair.
                    If myTrigger.Name.Contains(MASTER_SEP_M) Then
                        Dim triggersplit() As String = Split(myTrigger.Name, MASTER_SEP_M, -1, CompareMethod.Text)
                        For Each trig As String In triggersplit
                            If trig <> "" Then
                                Dim addtrig As New clsTrigger
                                addtrig.isInternal = False
                                addtrig.Registered = myTrigger.Registered
                                addtrig.Version = myTrigger.Version
                                addtrig.Info = myTrigger.Info
                                addtrig.Author = myTrigger.Author
                                addtrig.Name = trig
                                addtrig.TriggerImageSmall = myTrigger.TriggerImageSmall
                                addtrig.TriggerImageLarge = myTrigger.TriggerImageLarge
                                gTriggers.Add(addtrig, addtrig.Name)
                            End If
                        Next
                    Else
                        gTriggers.Add(myTrigger, myTrigger.Name)
                    End If
                End If
            End Using


            Using myMailTrigger As New triggerMailOnServer.comClass
                myMailTrigger.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And myMailTrigger.Registered) Then
                    myTrigger.Registered = myMailTrigger.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = myMailTrigger.Version
                    myTrigger.Info = myMailTrigger.Info
                    myTrigger.Author = myMailTrigger.Author
                    myTrigger.Name = myMailTrigger.Name
                    myTrigger.TriggerImageSmall = myMailTrigger.TriggerImageSmall
                    myTrigger.TriggerImageLarge = myMailTrigger.TriggerImageLarge
                    gTriggers.Add(myTrigger, myTrigger.Name)
                End If
            End Using

            Using myQueryTrigger As New triggerQuery.comClass
                myQueryTrigger.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And myQueryTrigger.Registered) Then
                    myTrigger.Registered = myQueryTrigger.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = myQueryTrigger.Version
                    myTrigger.Info = myQueryTrigger.Info
                    myTrigger.Author = myQueryTrigger.Author
                    myTrigger.Name = myQueryTrigger.Name
                    myTrigger.TriggerImageSmall = myQueryTrigger.TriggerImageSmall
                    myTrigger.TriggerImageLarge = myQueryTrigger.TriggerImageLarge
                    gTriggers.Add(myTrigger, myTrigger.Name)
                End If
            End Using

            Using myRSSTrigger As New triggerRSSfeed.comClass
                myRSSTrigger.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And myRSSTrigger.Registered) Then
                    myTrigger.Registered = myRSSTrigger.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = myRSSTrigger.Version
                    myTrigger.Info = myRSSTrigger.Info
                    myTrigger.Author = myRSSTrigger.Author
                    myTrigger.Name = myRSSTrigger.Name
                    myTrigger.TriggerImageSmall = myRSSTrigger.TriggerImageSmall
                    myTrigger.TriggerImageLarge = myRSSTrigger.TriggerImageLarge
                    gTriggers.Add(myTrigger, myTrigger.Name)
                End If
            End Using

            Using myAwsGlacierTrigger As New triggerAwsGlacier.comClass
                myAwsGlacierTrigger.Init()
                myTrigger = New clsTrigger
                myTrigger.isInternal = False
                If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And myAwsGlacierTrigger.Registered) Then
                    myTrigger.Registered = myAwsGlacierTrigger.Registered
                    If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                    myTrigger.Version = myAwsGlacierTrigger.Version
                    myTrigger.Info = myAwsGlacierTrigger.Info
                    myTrigger.Author = myAwsGlacierTrigger.Author
                    myTrigger.Name = myAwsGlacierTrigger.Name
                    myTrigger.TriggerImageSmall = myAwsGlacierTrigger.TriggerImageSmall
                    myTrigger.TriggerImageLarge = myAwsGlacierTrigger.TriggerImageLarge
                    gTriggers.Add(myTrigger, myTrigger.Name)
                End If
            End Using

            'add new trigger
            Dim regTrigger() As String
            ' Only top-level files matching TriggerPrefix followed by "*.dll" are considered. Each
            ' file's base name plus ".comClass" is passed to CreateObject, so a file <name>.dll
            ' loads the object registered as <name>.comClass.
            If DirectoryExists(gInfo.StartupDir & "\Triggers") Then
                regTrigger = Directory.GetFiles(gInfo.StartupDir & "\Triggers", gInfo.TriggerPrefix & "*.dll", SearchOption.TopDirectoryOnly)
                For Each s As String In regTrigger
                    myMsg = s
                    myTrigger = New clsTrigger
                    myTrigger.isInternal = False
                    ' The created object stays in Control, unlike the bundled plugins, which are
                    ' disposed. If nothing is registered under that name, CreateObject throws and
                    ' the whole load ends in the Catch with myMsg holding this path.
                    myTrigger.Control = CreateObject(Path.GetFileNameWithoutExtension(s) & ".comClass")
                    If Not gConfiguration.HideUnregisteredPlugins Or (gConfiguration.HideUnregisteredPlugins And CType(myTrigger.Control, triggerActiveDirectory.comClass).Registered) Then
                        CType(myTrigger.Control, triggerActiveDirectory.comClass).Init()
                        myTrigger.Registered = CType(myTrigger.Control, triggerActiveDirectory.comClass).Registered
                        If (regName = "" And regCompany = "") Then myTrigger.Registered = True
                        myTrigger.Version = CType(myTrigger.Control, triggerActiveDirectory.comClass).Version
                        myTrigger.Info = CType(myTrigger.Control, triggerActiveDirectory.comClass).Info
                        myTrigger.Author = CType(myTrigger.Control, triggerActiveDirectory.comClass).Author
                        myTrigger.Name = CType(myTrigger.Control, triggerActiveDirectory.comClass).Name
                        myTrigger.TriggerImageSmall = CType(myTrigger.Control, triggerActiveDirectory.comClass).TriggerImageSmall
                        myTrigger.TriggerImageLarge = CType(myTrigger.Control, triggerActiveDirectory.comClass).TriggerImageLarge
                        gTriggers.Add(myTrigger, myTrigger.Name)
                    End If
                Next
            End If

            ' Sorting happens before the icon loop, so the image lists are filled in the same name
            ' order as gTriggers.
            SortCollection(gTriggers, "Name", True, "Name")
            frmProperties.Dispose()


            ' For each trigger, both icons are replaced by their themed versions and stored under
            ' "trigger_" plus the name. The small icon goes to ilSmall and the large one to
            ' ilTriggers, not ilLarge.
            For Each tg As clsTrigger In gTriggers
                tg.TriggerImageSmall = GetItemImage(gConfiguration.IconThemeTriggers, tg.TriggerImageSmall, iconType.TriggerSmall)
                tg.TriggerImageLarge = GetItemImage(gConfiguration.IconThemeTriggers, tg.TriggerImageLarge, iconType.TriggerLarge)
                frmMain.ilSmall.Images.Add("trigger_" & tg.Name, tg.TriggerImageSmall)
                frmMain.ilTriggers.Images.Add("trigger_" & tg.Name, tg.TriggerImageLarge)
            Next


        Catch ex As Exception
            MessageBox.Show(frmSplash, "ERROR in LoadTriggers: (" & myMsg & ")" & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a theme name to red, green and blue offsets plus a flat flag, then hands the image to
    ''' icon_adjust. An unrecognised theme, including an empty one, returns the default image
    ''' untouched, and so does any exception. Example: "FLATBLUE" turns the icon gray, then applies
    ''' R -50, G -50, B +80.
    ''' </summary>
    Private Function GetItemImage(theme As String, defaultimage As Image, myicontype As iconType) As Image
        Try
            Dim gdpicturelic As New LicenseManager
            ' The license is registered on every call and ahead of the theme switch, so it also
            ' runs for themes that end up returning the default image.
            gdpicturelic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            Dim iR, iG, iB As Integer
            Dim iFlat As Boolean = False
            Dim retimage As Image = defaultimage

            Select Case theme
                Case "GREY"
                    ' GREY uses zero offsets with the flat flag, so the icon is grayed and then
                    ' passed through a colorize step with no offset.
                    iR = 0 : iG = 0 : iB = 0 : iFlat = True
                Case "RED"
                    iR = 80 : iG = -50 : iB = -50
                Case "FLATRED"
                    iR = 80 : iG = -50 : iB = -50 : iFlat = True
                Case "BLUE"
                    iR = -50 : iG = -50 : iB = 80
                Case "FLATBLUE"
                    iR = -50 : iG = -50 : iB = 80 : iFlat = True
                Case "GREEN"
                    iR = -50 : iG = 50 : iB = -50
                Case "FLATGREEN"
                    iR = -50 : iG = 50 : iB = -50 : iFlat = True
                Case "ORANGE"
                    ' ORANGE and FLATORANGE differ in more than the flat flag: red is +160 here
                    ' and +175 in the flat version, while blue is -255 in both.
                    iR = 160 : iG = 50 : iB = -255
                Case "FLATORANGE"
                    iR = 175 : iG = 50 : iB = -255 : iFlat = True
                Case Else
                    Return defaultimage
            End Select
            retimage = icon_adjust(retimage, iR, iG, iB, iFlat)
            Return retimage
        Catch ex As Exception
            Return defaultimage
        End Try
    End Function

    ''' <summary>
    ''' When flat is set, grayscale runs before colorize, so the offsets tint a gray image rather
    ''' than shift the icon's original colours. Each helper returns its own input on failure, so a
    ''' failed step passes the previous image through unchanged.
    ''' </summary>
    Private Function icon_adjust(sourceimage As Image, r As Integer, g As Integer, b As Integer, flat As Boolean) As Image
        Try
            Dim workingimage As Image = sourceimage
            If flat Then
                workingimage = icon_grayscale(workingimage)
            End If
            workingimage = icon_colorize(workingimage, r, g, b)
            Return workingimage
        Catch ex As Exception
            Return sourceimage
        End Try
    End Function

    ''' <summary>
    ''' Copies the image into a Bitmap, loads it into GdPicture, applies FxGrayscale and round-trips
    ''' the result through an in-memory PNG. It returns the input image if any step throws.
    ''' </summary>
    Private Function icon_grayscale(img As Image) As Image
        Dim id As Integer
        Dim myImaging As New GdPictureImaging
        Try
            ' The temporary Bitmap is disposed as soon as the GdPicture image id has been
            ' obtained.
            Using bmp As New Bitmap(img)
                id = myImaging.CreateGdPictureImageFromBitmap(bmp)
            End Using
            myImaging.FxGrayscale(id)

            Using ms As New System.IO.MemoryStream()
                myImaging.SaveAsStream(id, ms, GdPicture14.DocumentFormat.DocumentFormatPNG, 0)
                ms.Position = 0
                Using tmp As Image = Image.FromStream(ms)
                    ' Image.FromStream needs its stream to stay open, but the MemoryStream is
                    ' disposed when this block ends. Returning a new Bitmap built from tmp gives
                    ' the caller an image that does not depend on that stream.
                    Return New Bitmap(tmp)
                End Using
            End Using
        Catch ex As Exception
            Return img
        Finally
            ' Runs on both the success and failure paths so the GdPicture image is released. If
            ' creation failed, id still holds its default of 0.
            myImaging.ReleaseGdPictureImage(id)
        End Try
    End Function

    ''' <summary>
    ''' Same load, process, PNG round-trip and release sequence as icon_grayscale, but applies
    ''' AdjustRGB with the given offsets instead of a grayscale effect.
    ''' </summary>
    Private Function icon_colorize(img As Image, R As Integer, G As Integer, B As Integer) As Image
        Dim id As Integer
        Dim myImaging As New GdPictureImaging
        Try

            Using bmp As New Bitmap(img)
                id = myImaging.CreateGdPictureImageFromBitmap(bmp)
            End Using
            myImaging.AdjustRGB(id, R, G, B)

            Using ms As New System.IO.MemoryStream()
                myImaging.SaveAsStream(id, ms, GdPicture14.DocumentFormat.DocumentFormatPNG, 0)
                ms.Position = 0
                Using tmp As Image = Image.FromStream(ms)
                    Return New Bitmap(tmp)
                End Using
            End Using
        Catch ex As Exception
            Return img
        Finally
            myImaging.ReleaseGdPictureImage(id)
        End Try
    End Function

    ''' <summary>
    ''' Reads the "RecentList" value from the product's Config settings section and splits it on
    ''' "::". Empty pieces, repeats and files that no longer exist are dropped. Example: "a::b::a::"
    ''' keeps a and b. Errors are swallowed silently, in which case the menu is not rebuilt.
    ''' </summary>
    Friend Sub LoadRecentList()
        Try
            gRecentList = New Collection
            Dim myItems As String = ""
            Dim mRecents() As String = Split(GetSetting(gInfo.ProductNameShort, "Config", "RecentList", ""), "::", -1, CompareMethod.Text)
            For Each item As String In mRecents
                ' The repeat test looks for the item followed by "::" inside the joined string of
                ' items already kept, and the comparison is case-sensitive.
                If (item <> "" AndAlso Not myItems.Contains(item & "::")) AndAlso FileExists(item) Then
                    gRecentList.Add(item)
                    myItems &= item & "::"
                End If
            Next

            UpdateRecentList()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes every item followed by "::", so a and b are stored as "a::b::". LoadRecentList
    ''' ignores the trailing empty piece when it reads the value back.
    ''' </summary>
    Friend Sub SaveRecentList()
        Try
            Dim mList As String = ""
            For Each item As String In gRecentList
                mList &= item & "::"
            Next
            SaveSetting(gInfo.ProductNameShort, "Config", "RecentList", mList)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates are detected case-insensitively, and a name already present keeps its existing
    ''' position. A new name is appended at the end, so the last item counts as newest. After that,
    ''' missing files are pruned and the list is cut to 10.
    ''' </summary>
    Friend Sub Add2RecentList(strFilename As String)
        Dim i As Integer
        Try
            For Each item As String In gRecentList
                If strFilename.ToUpper = item.ToUpper Then GoTo AlreadyInList
            Next
            gRecentList.Add(strFilename)
AlreadyInList:
            ' Removing an item shifts the Collection's 1-based indices, so each removal restarts
            ' the scan from index 1 via Continue Do. Exit Do is reached only after a full pass
            ' finds no missing file.
            Do
                For i = 1 To gRecentList.Count
                    If FileExists(gRecentList(i).ToString) = False Then
                        gRecentList.Remove(i)
                        Continue Do
                    End If
                Next
                Exit Do
            Loop
            ' Index 1 holds the oldest entry. For example, with 10 items, adding one gives 11, and
            ' the first item is dropped.
            Do While gRecentList.Count > 10
                gRecentList.Remove(1)
            Loop
            UpdateRecentList()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears and refills the Open Recent submenu, walking from Count down to 1 so the newest entry
    ''' appears at the top. The submenu is hidden when the list is empty. Every rebuild creates new
    ''' items and attaches the click handler to each.
    ''' </summary>
    Friend Sub UpdateRecentList()
        Try
            Dim myMenuItm As New ToolStripMenuItem
            frmMain.mnuFileOpenRecent.DropDownItems.Clear()
            If gRecentList.Count > 0 Then
                For i = gRecentList.Count To 1 Step -1
                    myMenuItm = New ToolStripMenuItem(gRecentList(i).ToString)
                    frmMain.mnuFileOpenRecent.DropDownItems.Add(myMenuItm)
                    AddHandler myMenuItm.Click, AddressOf myRecentList_Click
                Next
                frmMain.mnuFileOpenRecent.Visible = True
            Else
                frmMain.mnuFileOpenRecent.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The clicked item's text is used as the file path. If that file no longer exists, the click
    ''' does nothing and the item stays in the menu. Otherwise the file becomes gInifile, dInstance
    ''' is reset to "0", and the reload and page-selection calls run in the order shown.
    ''' </summary>
    Public Sub myRecentList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If FileExists(CType(sender, ToolStripMenuItem).Text) Then
            gInifile = CType(sender, ToolStripMenuItem).Text
            RemoteRelease()
            dInstance = "0"
            Reload(False)
            SelectPageInifile()
        End If
    End Sub


End Module
