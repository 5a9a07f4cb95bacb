' Shows an about dialog listing the loaded plugins and triggers in a single list view,
' `listPlugins`. On load it fills the trigger image list and adds one page per category to
' `navPlugins`, then shows every plugin. The page-changed handlers rebuild the list: `navMain`
' switches between plugins and triggers, and `navPlugins` filters plugins by category. The two
' refresh methods store their counts in shared fields, which the handlers then show in `lblInfo`.
Option Explicit On

Imports ComponentFactory.Krypton.Navigator
Imports ComponentOwl
Imports TalleTro.modCommonAll

Public Class frmAboutPlugins

    Private Sub frmAboutPlugins_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The busy cursor is reset in the `Finally` block, so it is restored even though any
        ' exception is swallowed.
        MainCursorBusy()
        Try
            For Each Trig As clsTrigger In gTriggers
                ' Trigger images are keyed by name here because `RefreshTriggers` looks them up by
                ' `trig.Name`, so this must run before triggers are listed.
                ilTriggers.Images.Add(Trig.Name, Trig.TriggerImageLarge)
            Next

            ' Category pages are only added while `navPlugins` holds its single starting page, so
            ' loading the form again does not add duplicate pages.
            If navPlugins.Pages.Count = 1 Then
                'Create plugin pages dynamically - based on categories...
                For Each cat As clsCategory In gCategories
                    Dim pageCat As New KryptonPage()
                    ' The page text is the category name, which `navPlugins_SelectedPageChanged`
                    ' passes back to `RefreshPlugins` as the filter.
                    pageCat.Text = cat.CategoryName
                    pageCat.ImageSmall = cat.IconSmall
                    navPlugins.Pages.Add(pageCat)
                    MainDoEvents()
                Next
            End If

            navMain.SelectedPage = pagePlugins
            navPlugins.SelectedPage = pageAll
            RefreshPlugins("All")

            lblInfo.Text = "Total Plugin Count: " + lPluginCount.ToString()
        Catch ex As Exception

        Finally
            MainCursorDefault()
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the list with plugins whose first comma-separated category equals `strCategory`, or
    ''' with every plugin when it is "All". Plugins with an empty `Command` are skipped.
    ''' </summary>
    Private Sub RefreshPlugins(strCategory As String)
        Try
            Dim lItemCount As Integer = 0
            Dim LV As BetterListView.BetterListView = listPlugins
            LV.Items.Clear()
            LV.BeginUpdate()
            For Each plug As clsPlugin In gPlugins
                ' For example, a category of "Image,Tools" is listed only under "Image".
                If (plug.Category.Split(","c)(0) = strCategory Or strCategory = "All") AndAlso plug.Command <> "" Then
                    Dim strLocation As String = "3rd party"
                    Dim strInfo As String = plug.Info
                    ' The code cuts the last seven characters, the length of ":native". This
                    ' assumes the marker ends the text, as in "Resize:native", which becomes
                    ' "Resize".
                    If strInfo.Contains(":native") Then
                        strLocation = "native"
                        strInfo = strInfo.Substring(0, strInfo.Length - 7)
                    End If
                    Dim lvItem As New BetterListView.BetterListViewItem
                    lvItem.UseItemStyleForSubItems = False
                    lvItem.TextWrapping = BetterListView.BetterListViewTextWrapping.Word
                    lvItem.FormatText = True
                    ' Plugin images come from the main form's image list, keyed by command name.
                    lvItem.Image = frmMain.ilLarge.Images(plug.Command)
                    lvItem.SubItems.Add("")
                    lvItem.SubItems.Add("")
                    ' The row colour shows registration: green when registered, salmon when not.
                    If plug.Registered Then
                        lvItem.BackColor = Color.LightGreen
                        lvItem.SubItems(1).BackColor = Color.LightGreen
                    Else
                        lvItem.BackColor = Color.Salmon
                        lvItem.SubItems(1).BackColor = Color.Salmon
                    End If
                    lvItem.Text = plug.Command & " v" & plug.Version & vbNewLine & plug.Category.Split(","c)(0)
                    lvItem.SubItems(1).Text = strInfo & vbNewLine & plug.Author
                    lvItem.SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.Word
                    lvItem.SubItems(2).Text = strLocation
                    lvItem.SubItems(2).BackColor = Color.Khaki

                    listPlugins.Items.Add(lvItem)
                    lItemCount += 1
                End If

                MainDoEvents()
            Next
            LV.EndUpdate()
            LV = Nothing
            ' Only listed plugins are counted, so after filtering the count is for the selected
            ' category.
            lPluginCount = lItemCount
            lblInfo.Text = "Total Plugin Count: " + lItemCount.ToString()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the same list view with every trigger. Internal triggers are always "native" and light
    ''' blue. External ones are coloured by registration and have a purple location cell.
    ''' </summary>
    Private Sub RefreshTriggers()
        Try
            Dim LV As BetterListView.BetterListView = listPlugins
            LV.Items.Clear()
            LV.BeginUpdate()
            ' This first item is never used, because each pass of the loop makes a new one.
            Dim lvItem As New BetterListView.BetterListViewItem

            For Each trig As clsTrigger In gTriggers
                Dim strLocation As String = "3rd party"
                Dim strInfo As String = trig.Info
                Dim strInternal As String = "Internal"
                If trig.isInternal = False Then strInternal = "External"
                If strInfo.Contains(":native") Or trig.isInternal = True Then
                    strLocation = "native"
                    If strInfo.Contains(":native") Then strInfo = strInfo.Substring(0, strInfo.Length - 7)
                End If
                lvItem = New BetterListView.BetterListViewItem
                lvItem.UseItemStyleForSubItems = False
                lvItem.TextWrapping = BetterListView.BetterListViewTextWrapping.Word
                lvItem.FormatText = True
                lvItem.Image = ilTriggers.Images(trig.Name)
                lvItem.SubItems.Add("")
                lvItem.SubItems.Add("")

                If strInternal = "Internal" Then
                    lvItem.BackColor = Color.LightBlue
                    lvItem.SubItems(1).BackColor = Color.LightBlue
                    lvItem.SubItems(2).BackColor = Color.Khaki
                Else
                    If trig.Registered Then
                        lvItem.BackColor = Color.LightGreen
                        lvItem.SubItems(1).BackColor = Color.LightGreen
                    Else
                        lvItem.BackColor = Color.Salmon
                        lvItem.SubItems(1).BackColor = Color.Salmon
                    End If
                    lvItem.SubItems(2).ForeColor = Color.White
                    lvItem.SubItems(2).BackColor = Color.Purple
                End If
                lvItem.Text = trig.Name & vbNewLine & "v" & trig.Version
                lvItem.SubItems(1).Text = trig.Author
                lvItem.SubItems(2).TextWrapping = BetterListView.BetterListViewTextWrapping.Word
                lvItem.SubItems(2).Text = strInternal & vbNewLine & strLocation
                listPlugins.Items.Add(lvItem)
                MainDoEvents()
            Next

            LV.EndUpdate()
            LV = Nothing
            ' Every trigger is listed, so the count is the size of the whole collection.
            lTriggerCount = gTriggers.Count
        Catch ex As Exception

        End Try
    End Sub

    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged
        ' Index 0 is the plugin page and index 1 is the trigger page. The label text is set after
        ' each refresh, from the count that refresh stored.
        Select Case navMain.SelectedIndex
            Case 0
                RefreshPlugins("All")
                lblInfo.Text = "Total Plugin Count: " + lPluginCount.ToString()
            Case 1
                RefreshTriggers()
                lblInfo.Text = "Total Trigger Count: " + lTriggerCount.ToString()
        End Select
    End Sub

    Private Sub navPlugins_SelectedPageChanged(sender As Object, e As EventArgs) Handles navPlugins.SelectedPageChanged
        ' Index 0 is the "All" page. Every other page was added in `Load` and carries its category
        ' name as its text.
        Select Case navPlugins.SelectedIndex
            Case 0
                RefreshPlugins("All")
            Case Else
                RefreshPlugins(navPlugins.SelectedPage.Text)
        End Select
    End Sub

    ''' <summary>
    ''' These counts are written by the refresh methods and read wherever `lblInfo` is updated.
    ''' </summary>
    Dim lPluginCount, lTriggerCount As Integer
End Class
