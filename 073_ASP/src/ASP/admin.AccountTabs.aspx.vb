' Builds part of the admin page's server-side control tree: a ComponentArt MultiPage of account
' tabs, plus the user list, account buttons and info literal beside it. Each builder creates one
' control, stores it in the page field of the same name, applies the page's stylesheet skin and
' then sets its properties. Container builders call their child builders and pass the results,
' interleaved with static markup, to IParserAccessor.AddParsedSubObject, so call order is render
' order. Several controls start disabled or hidden and stay inert until their Enabled or Visible
' flag is set to True.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports ComponentArt.Web.UI
Imports System.Text.RegularExpressions
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Namespace ASP 
Partial Class admin_aspx

    Inherits Global.Admin

    ''' <summary>
    ''' Builds the layout settings panel, which holds a drop-down, a text box and a check box, each
    ''' in its own table row. The surrounding row markup comes from literal chunks. The panel is
    ''' created with Enabled False, and a web control's effective enabled state follows its parents.
    ''' So the three inputs render disabled, and the browser does not submit their values until the
    ''' panel is enabled again.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelLayout() As System.Web.UI.WebControls.Panel

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = New System.Web.UI.WebControls.Panel

        ' The control is stored in the page field before it is configured, so code that uses
        ' panelLayout reaches the same instance the tree renders.
        Me.panelLayout = __ctrl
        ' The skin is applied before the ID and Enabled assignments, so those explicit values win
        ' over anything the page's stylesheet theme sets.
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "panelLayout"

        __ctrl.Enabled = False

        ' Children added through IParserAccessor render in the order they are added, so reordering
        ' these calls reorders the HTML.
        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Static markup comes from the page's resource by offset and length. The chunks are
        ' contiguous: 35932 + 305 = 36237, which is where the process-monitor tab's first chunk
        ' starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35932, 305, True))
        ' Besides returning the drop-down, this builder call also assigns it to cmbUserIconSize.
        Dim __ctrl1 As System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbUserIconSize
        parser.AddParsedSubObject(__ctrl1)
        ' ChrW(13) and ChrW(10) add CR LF pairs, and the tab runs keep the emitted HTML indented
        ' in the same way as the surrounding markup.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		</tr>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		<tr>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        			<td>Number icons at browser (0=disabled):</td>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        			<td>"))
        Dim __ctrl2 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtUserNumIcons
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		</tr>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		<tr>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        			<td>Group icons by category:</td>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        			<td>"))
        Dim __ctrl3 As System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkUserGroupByCategory
        parser.AddParsedSubObject(__ctrl3)
        ' This literal ends the last row and the table, so the panel's rendered element wraps the
        ' whole table.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		</tr>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "			        		</table>" + Global.Microsoft.VisualBasic.ChrW(13) + Global.Microsoft.VisualBasic.ChrW(10) + "					"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the outer configuration panel: the global-layout check box, followed by the nested
    ''' layout panel. Both panels start disabled. Because enabled state is inherited, enabling
    ''' panelLayout alone still leaves its inputs disabled while this outer panel stays disabled.
    ''' The DebuggerNonUserCode attribute on every builder here makes the debugger step over it when
    ''' Just My Code is on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelLayoutConfiguration() As System.Web.UI.WebControls.Panel

        Dim __ctrl As System.Web.UI.WebControls.Panel

        __ctrl = New System.Web.UI.WebControls.Panel

        Me.panelLayoutConfiguration = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "panelLayoutConfiguration"

        __ctrl.Enabled = False

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("			        	"))
        ' This check box is a direct child of the outer panel, so only the outer panel's Enabled
        ' flag governs it, not panelLayout's.
        Dim __ctrl1 As System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkUserUseGlobalLayout
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</br></br>"))
        ' The nested call assigns panelLayout and builds its three inputs, so the whole layout
        ' block ends up inside this panel's element.
        Dim __ctrl2 As System.Web.UI.WebControls.Panel = Me.__BuildControlpanelLayout
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("	"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the process-monitor tab page. It holds a server list box and its clear button, then
    ''' the entire layout configuration block, framed by three resource chunks. Everything in this
    ''' block is therefore rendered, and posted back, as part of this PageView.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltabProcesMonitor() As ComponentArt.Web.UI.PageView

        Dim __ctrl As ComponentArt.Web.UI.PageView

        __ctrl = New ComponentArt.Web.UI.PageView

        Me.tabProcesMonitor = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "tabProcesMonitor"

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The three chunks here are back to back: 36237 + 1003 = 37240, and 37240 + 280 = 37520.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36237, 1003, True))
        Dim __ctrl1 As System.Web.UI.WebControls.ListBox = Me.__BuildControllistProcesMonitorServers
        parser.AddParsedSubObject(__ctrl1)
        ' This literal closes the cell holding the list, so the clear button that follows sits
        ' outside that cell.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>"))
        Dim __ctrl2 As System.Web.UI.WebControls.Button = Me.__BuildControlcmdClearProcesMonitorServers
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37240, 280, True))
        Dim __ctrl3 As System.Web.UI.WebControls.Panel = Me.__BuildControlpanelLayoutConfiguration
        parser.AddParsedSubObject(__ctrl3)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37520, 354, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' AutoPostBack makes every change of selection submit the form immediately. Multiple lets
    ''' several rows be selected with Ctrl or Shift. SelectedIndex reports only the lowest selected
    ''' row, so reading all selections means walking Items and checking each item's Selected flag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllistAccountLoggingServers() As System.Web.UI.WebControls.ListBox

        Dim __ctrl As System.Web.UI.WebControls.ListBox

        __ctrl = New System.Web.UI.WebControls.ListBox

        Me.listAccountLoggingServers = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "listAccountLoggingServers"

        __ctrl.AutoPostBack = True

        __ctrl.Width = New System.Web.UI.WebControls.Unit(400, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.Height = New System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple

        Return __ctrl
    End Function

    ''' <summary>
    ''' CausesValidation is left at its default of True, so any validators on the page run before
    ''' this button's click posts back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdClearLoggingServers() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdClearLoggingServers = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdClearLoggingServers"

        __ctrl.Text = "Clear List"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the logging tab: the server list and its clear button between two resource chunks.
    ''' The first chunk starts where the process-monitor tab's last one ended (37520 + 354 = 37874),
    ''' and the second follows at 37874 + 809 = 38683.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltabLogging() As ComponentArt.Web.UI.PageView

        Dim __ctrl As ComponentArt.Web.UI.PageView

        __ctrl = New ComponentArt.Web.UI.PageView

        Me.tabLogging = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "tabLogging"

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37874, 809, True))
        Dim __ctrl1 As System.Web.UI.WebControls.ListBox = Me.__BuildControllistAccountLoggingServers
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>"))
        Dim __ctrl2 As System.Web.UI.WebControls.Button = Me.__BuildControlcmdClearLoggingServers
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38683, 437, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' This home-directory box is 300 pixels wide like the other file-manager text boxes. No
    ''' MaxLength or validator is attached here, so any string the user types is posted as is.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtFMhomedirectory() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtFMhomedirectory = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtFMhomedirectory"

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' This is a plain single-line box; its Text posts back and is restored from the posted form on
    ''' each round trip.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtFMusername() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtFMusername = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtFMusername"

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Password mode makes the browser mask the typed characters. A TextBox in this mode also does
    ''' not write its Text into the rendered value attribute, so after any postback the field comes
    ''' back empty unless the user types the password again.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtFMpassword() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtFMpassword = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtFMpassword"

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password

        Return __ctrl
    End Function

    ''' <summary>
    ''' This single-line box carries no format constraint; whatever is typed is posted unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtFMuploaddirectory() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtFMuploaddirectory = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtFMuploaddirectory"

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' This box holds the allowed file types as one free-text line; the control itself imposes no
    ''' separator or syntax.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtFMallowedFiletypes() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtFMallowedFiletypes = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtFMallowedFiletypes"

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Text and Value are identical, so SelectedValue is the display string including its unit. For
    ''' example, "1 MB" yields 1 only after the leading number is split off the text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As System.Web.UI.WebControls.ListItem

        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "1 MB"

        __ctrl.Value = "1 MB"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Second size option; its value "2 MB" follows the same number-space-unit pattern as the
    ''' others.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As System.Web.UI.WebControls.ListItem

        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "2 MB"

        __ctrl.Value = "2 MB"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Third size option, "5 MB".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39() As System.Web.UI.WebControls.ListItem

        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "5 MB"

        __ctrl.Value = "5 MB"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fourth size option, "10 MB". A two-digit number means any parser must read up to the space,
    ''' not a single character.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As System.Web.UI.WebControls.ListItem

        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "10 MB"

        __ctrl.Value = "10 MB"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Largest size option, "20 MB", added last.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41() As System.Web.UI.WebControls.ListItem

        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "20 MB"

        __ctrl.Value = "20 MB"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the size list in ascending order: 1, 2, 5, 10, 20. No item is marked Selected, and a
    ''' DropDownList with no selection shows and posts its first item, so 1 MB is the effective
    ''' default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control36(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim listitem As System.Web.UI.WebControls.ListItem

        listitem = Me.__BuildControl__control37

        __ctrl.Add(listitem)

        listitem = Me.__BuildControl__control38

        __ctrl.Add(listitem)

        listitem = Me.__BuildControl__control39

        __ctrl.Add(listitem)

        listitem = Me.__BuildControl__control40

        __ctrl.Add(listitem)

        listitem = Me.__BuildControl__control41

        __ctrl.Add(listitem)
    End Sub

    ''' <summary>
    ''' The items are filled in before the drop-down joins the tree. That way a posted value such as
    ''' "5 MB" can be matched against the five entries when postback data is loaded.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbFMmaxsize() As System.Web.UI.WebControls.DropDownList

        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = New System.Web.UI.WebControls.DropDownList

        Me.cmbFMmaxsize = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "cmbFMmaxsize"

        Me.__BuildControl__control36(__ctrl.Items)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Upload permission check box; its Checked state posts back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkFMallowUpload() As System.Web.UI.WebControls.CheckBox

        Dim __ctrl As System.Web.UI.WebControls.CheckBox

        __ctrl = New System.Web.UI.WebControls.CheckBox

        Me.chkFMallowUpload = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "chkFMallowUpload"

        __ctrl.Text = "Allow upload"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Download-link check box; it is built the same way as the upload one, with its own label
    ''' text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkFMallowDownload() As System.Web.UI.WebControls.CheckBox

        Dim __ctrl As System.Web.UI.WebControls.CheckBox

        __ctrl = New System.Web.UI.WebControls.CheckBox

        Me.chkFMallowDownload = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "chkFMallowDownload"

        __ctrl.Text = "Show download links"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the file-manager tab: five text boxes, the size drop-down and two check boxes, each
    ''' placed between resource chunks. The chunks run back to back, with each offset equal to the
    ''' previous offset plus its length (39120 + 1076 = 40196, 40196 + 632 = 40828). The run ends at
    ''' 44650 + 354 = 45004, where the links tab begins.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltabFileManager() As ComponentArt.Web.UI.PageView

        Dim __ctrl As ComponentArt.Web.UI.PageView

        __ctrl = New ComponentArt.Web.UI.PageView

        Me.tabFileManager = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "tabFileManager"

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39120, 1076, True))
        Dim __ctrl1 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtFMhomedirectory
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40196, 632, True))
        Dim __ctrl2 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtFMusername
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40828, 632, True))
        Dim __ctrl3 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtFMpassword
        parser.AddParsedSubObject(__ctrl3)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41460, 701, True))
        Dim __ctrl4 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtFMuploaddirectory
        parser.AddParsedSubObject(__ctrl4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42161, 709, True))
        Dim __ctrl5 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtFMallowedFiletypes
        parser.AddParsedSubObject(__ctrl5)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42870, 736, True))
        Dim __ctrl6 As System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbFMmaxsize
        parser.AddParsedSubObject(__ctrl6)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43606, 552, True))
        Dim __ctrl7 As System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkFMallowUpload
        parser.AddParsedSubObject(__ctrl7)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44158, 492, True))
        Dim __ctrl8 As System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkFMallowDownload
        parser.AddParsedSubObject(__ctrl8)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(44650, 354, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a multiline text area of 25 rows at 500 pixels wide. With Wrap False, long lines
    ''' scroll sideways instead of breaking, so each typed line stays one visual line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtLinks() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtLinks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtLinks"

        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine

        __ctrl.Rows = 25

        __ctrl.Wrap = False

        __ctrl.Width = New System.Web.UI.WebControls.Unit(500, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the links tab: the single text area between two chunks, at 45004 (940 long) and 45944
    ''' (921 long). Those chunks end at 46865, where the next tab's markup starts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltabLinks() As ComponentArt.Web.UI.PageView

        Dim __ctrl As ComponentArt.Web.UI.PageView

        __ctrl = New ComponentArt.Web.UI.PageView

        Me.tabLinks = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "tabLinks"

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45004, 940, True))
        Dim __ctrl1 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtLinks
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45944, 921, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Visible False means this label emits no markup at all. It still exists on the server and
    ''' still takes part in view state, so setting Visible to True later renders it with its current
    ''' Text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblPaymentAnalyze() As System.Web.UI.WebControls.Label

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        Me.lblPaymentAnalyze = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "lblPaymentAnalyze"

        __ctrl.Text = "Payment Analyze: "

        __ctrl.Visible = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' This second hidden label follows the same rule: nothing is rendered until Visible becomes
    ''' True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblPaymentAnalyzeCompanies() As System.Web.UI.WebControls.Label

        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        Me.lblPaymentAnalyzeCompanies = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "lblPaymentAnalyzeCompanies"

        __ctrl.Text = "Payment analyze company list"

        __ctrl.Visible = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' Configured like the logging-server list (AutoPostBack, multiple selection, 400 by 450
    ''' pixels) but hidden. While it is hidden, no select element is sent, so it cannot post a
    ''' selection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllistPaymentAnalyze() As System.Web.UI.WebControls.ListBox

        Dim __ctrl As System.Web.UI.WebControls.ListBox

        __ctrl = New System.Web.UI.WebControls.ListBox

        Me.listPaymentAnalyze = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "listPaymentAnalyze"

        __ctrl.AutoPostBack = True

        __ctrl.Width = New System.Web.UI.WebControls.Unit(400, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.Height = New System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple

        __ctrl.Visible = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' A hidden button is not rendered, so the browser has nothing to click and no click event can
    ''' arrive from it until Visible is set to True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdClearPaymentAnalyze() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdClearPaymentAnalyze = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdClearPaymentAnalyze"

        __ctrl.Text = "Clear List"

        __ctrl.Visible = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a 25-row multiline box without wrapping, narrower than the links box at 300 pixels,
    ''' and hidden like the rest of this tab's controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtPaymentAnalyzeCompanies() As System.Web.UI.WebControls.TextBox

        Dim __ctrl As System.Web.UI.WebControls.TextBox

        __ctrl = New System.Web.UI.WebControls.TextBox

        Me.txtPaymentAnalyzeCompanies = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "txtPaymentAnalyzeCompanies"

        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine

        __ctrl.Rows = 25

        __ctrl.Wrap = False

        __ctrl.Width = New System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.Visible = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the tab whose five server controls all start hidden, so only its static chunks render
    ''' until their Visible flags are set. The chunks run contiguously from 46865 to 47947 + 360 =
    ''' 48307.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltabPA() As ComponentArt.Web.UI.PageView

        Dim __ctrl As ComponentArt.Web.UI.PageView

        __ctrl = New ComponentArt.Web.UI.PageView

        Me.tabPA = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "tabPA"

        Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46865, 420, True))
        Dim __ctrl1 As System.Web.UI.WebControls.Label = Me.__BuildControllblPaymentAnalyze
        parser.AddParsedSubObject(__ctrl1)
        ' This literal closes the cell of the first label, so the second label lands in the next
        ' cell of the same row.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>"))
        Dim __ctrl2 As System.Web.UI.WebControls.Label = Me.__BuildControllblPaymentAnalyzeCompanies
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47285, 362, True))
        Dim __ctrl3 As System.Web.UI.WebControls.ListBox = Me.__BuildControllistPaymentAnalyze
        parser.AddParsedSubObject(__ctrl3)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>"))
        Dim __ctrl4 As System.Web.UI.WebControls.Button = Me.__BuildControlcmdClearPaymentAnalyze
        parser.AddParsedSubObject(__ctrl4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47647, 300, True))
        Dim __ctrl5 As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtPaymentAnalyzeCompanies
        parser.AddParsedSubObject(__ctrl5)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47947, 360, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds nine tab pages in a fixed order. A page's position here becomes its index in PageViews,
    ''' so inserting or moving a line shifts the index of every page after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control32(ByVal __ctrl As ComponentArt.Web.UI.PageViewCollection)

        Dim pageview As ComponentArt.Web.UI.PageView

        pageview = Me.__BuildControltabAccountProperties

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabTracking

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabTickets

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabMonitor

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabProcesMonitor

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabLogging

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabFileManager

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabLinks

        __ctrl.Add(pageview)

        pageview = Me.__BuildControltabPA

        __ctrl.Add(pageview)
    End Sub

    ''' <summary>
    ''' The MultiPage gets its pages through the PageViews collection rather than
    ''' AddParsedSubObject, so no literal markup sits between the pages.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlmultiPageAccountTabs() As ComponentArt.Web.UI.MultiPage

        Dim __ctrl As ComponentArt.Web.UI.MultiPage

        __ctrl = New ComponentArt.Web.UI.MultiPage

        Me.multiPageAccountTabs = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "multiPageAccountTabs"

        __ctrl.CssClass = "MultiPage"

        ' Pages are added after the skin and CssClass are set, so each page's builder runs while
        ' its parent is already configured.
        Me.__BuildControl__control32(__ctrl.PageViews)

        Return __ctrl
    End Function

    ''' <summary>
    ''' The user list keeps the default single selection. With AutoPostBack, each click on a user
    ''' submits the form with exactly that one item selected.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllistUsers() As System.Web.UI.WebControls.ListBox

        Dim __ctrl As System.Web.UI.WebControls.ListBox

        __ctrl = New System.Web.UI.WebControls.ListBox

        Me.listUsers = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "listUsers"

        __ctrl.AutoPostBack = True

        __ctrl.Width = New System.Web.UI.WebControls.Unit(350, System.Web.UI.WebControls.UnitType.Pixel)

        __ctrl.Height = New System.Web.UI.WebControls.Unit(500, System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    ''' <summary>
    ''' The onclick script runs doNew before the postback, and a false return cancels the click in
    ''' the browser. CausesValidation False keeps page validators from blocking the add. Enabled is
    ''' set explicitly after the skin, so a skin cannot leave this button disabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdAccountNew() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdAccountNew = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdAccountNew"

        __ctrl.Enabled = True

        __ctrl.Text = "Add"

        __ctrl.Attributes.Add("onclick", "return doNew();")

        __ctrl.CausesValidation = False

        Return __ctrl
    End Function

    ''' <summary>
    ''' Delete starts disabled, so it renders with the disabled attribute and cannot post back until
    ''' Enabled is set to True. Unlike Add, it keeps validation on. It shares the same doNew client
    ''' check as Add.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdAccountRemove() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdAccountRemove = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdAccountRemove"

        __ctrl.Enabled = False

        __ctrl.Text = "Delete"

        __ctrl.Attributes.Add("onclick", "return doNew();")

        Return __ctrl
    End Function

    ''' <summary>
    ''' Save follows the same pattern as Delete: disabled at first, validation on, and guarded by
    ''' doNew on the client.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdAccountSave() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdAccountSave = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdAccountSave"

        __ctrl.Enabled = False

        __ctrl.Text = "Save"

        __ctrl.Attributes.Add("onclick", "return doNew();")

        Return __ctrl
    End Function

    ''' <summary>
    ''' Here the onclick attribute is added before Text is set. The order of these assignments does
    ''' not change the rendered button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdAccountChangePassword() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdAccountChangePassword = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdAccountChangePassword"

        __ctrl.Enabled = False

        __ctrl.Attributes.Add("onclick", "return doNew();")

        __ctrl.Text = "Change password"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Unlock is hidden rather than disabled, so it emits no markup. The onclick script attached
    ''' here only takes effect once Visible is turned on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmdAccountUnlock() As System.Web.UI.WebControls.Button

        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        Me.cmdAccountUnlock = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.CssClass = "ButtonGray"

        __ctrl.ID = "cmdAccountUnlock"

        __ctrl.Text = "Unlock"

        __ctrl.Visible = False

        __ctrl.Attributes.Add("onclick", "return doNew();")

        Return __ctrl
    End Function

    ''' <summary>
    ''' The trailing spaces are part of the label text. HTML collapses them to a single space
    ''' between the label and whatever follows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkEnable() As System.Web.UI.WebControls.CheckBox

        Dim __ctrl As System.Web.UI.WebControls.CheckBox

        __ctrl = New System.Web.UI.WebControls.CheckBox

        Me.chkEnable = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "chkEnable"

        __ctrl.Text = "Enable account.   "

        Return __ctrl
    End Function

    ''' <summary>
    ''' No skin is applied to this Literal. It renders its Text with no wrapping element and, in its
    ''' default mode, without HTML encoding, so whatever string is assigned at run time is emitted
    ''' as markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllitAccountInfo() As System.Web.UI.WebControls.Literal

        Dim __ctrl As System.Web.UI.WebControls.Literal

        __ctrl = New System.Web.UI.WebControls.Literal

        Me.litAccountInfo = __ctrl

        __ctrl.ID = "litAccountInfo"

        Return __ctrl
    End Function

End Class
End Namespace
