' Builds the server-side control tree for the admin page. Each builder method creates one control,
' applies the page skin, sets its properties and returns it. Parent builders append child
' builders' results and literal HTML in order through IParserAccessor, so the call order fixes the
' rendered order. The page shows a delayed "Loading" indicator, a splitter layout, a tab strip and
' a modal message dialog with a drop shadow. It also builds a password form whose validators share
' one validation group and report through callouts. Shared fields hold the string resource and
' file dependencies, filled once by the first instance constructed.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ComponentArt.Web.UI

Namespace ASP
Partial Public Class admin_aspx
    Inherits Global.Admin

    ''' <summary>
    ''' Shared by every instance of the page class. Only the first constructor run does the resource
    ''' and dependency setup; later instances skip it.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds what ReadStringResource returned during that first setup.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the four dependency paths listed in the constructor.
    ''' </summary>
    Private Shared __fileDependencies As Object

    Public Sub New()
        ' Set on every instance before the shared setup runs, since the path is per instance and
        ' is not part of the once-only block.
        Me.AppRelativeVirtualPath = "~/admin.aspx"
        If Not admin_aspx.__initialized Then
            admin_aspx.__stringResource = Me.ReadStringResource()
            ' VB array bounds are upper bounds, so dependencies(3) holds four slots, indices 0 to
            ' 3, one for each path assigned below.
            Dim dependencies(3) As String
            dependencies(0) = "~/admin.aspx"
            dependencies(1) = "~/dependency1"
            dependencies(2) = "~/dependency2"
            dependencies(3) = "~/dependency3"
            admin_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared fields are filled. If ReadStringResource or
            ' GetWrappedFileDependencies throws, the flag stays False and the next instance tries
            ' again.
            admin_aspx.__initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_* handlers by name, so any page event
    ''' handlers must be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Progress image inside Panel3. The relative URL is resolved against the page's location.
    ''' </summary>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.Image
        Dim image As New System.Web.UI.WebControls.Image()
        ' The skin is applied before the properties below are set, so explicit values here
        ' override skin values. Every builder in the class follows this order.
        image.ApplyStyleSheetSkin(Me)
        image.ID = "Image7"
        image.ImageUrl = "images/progress.gif"
        __BuildControl__control5 = image
    End Function

    ''' <summary>
    ''' Centered box containing a line break, the progress image and bold "Loading ..." text, in
    ''' that order.
    ''' </summary>
    Private Function __BuildControl__control4() As System.Web.UI.WebControls.Panel
        Dim panel As New System.Web.UI.WebControls.Panel()
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "Panel3"
        panel.Attributes("style") = "text-align:center;"

        ' AddParsedSubObject appends each child after the previous one, so the order of these
        ' calls is the on-screen order.
        Dim parser As IParserAccessor = CType(panel, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("<br/>"))
        Dim __ctrl1 As System.Web.UI.Control = __BuildControl__control5()
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;&nbsp;<font face=""Verdana"" size=""2""><b>Loading ...</b></font>"))
        __BuildControl__control4 = panel
    End Function

    ''' <summary>
    ''' Full-width, full-height wrapper holding Panel3. The whitespace literals on either side only
    ''' reproduce the markup's line breaks.
    ''' </summary>
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.Panel
        Dim panel As New System.Web.UI.WebControls.Panel()
        panel.TemplateControl = Me
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "panelMain"
        panel.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        panel.Height = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        panel.CssClass = "PanelMain"

        Dim parser As IParserAccessor = CType(panel, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCr & vbLf & "            "))
        Dim __ctrl2 As System.Web.UI.Control = __BuildControl__control4()
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(New LiteralControl(vbCr & vbLf & "        "))
        __BuildControl__control3 = panel
    End Function

    ''' <summary>
    ''' Template body for the progress indicator. It receives the container created by the
    ''' UpdateProgress and adds a fresh panelMain tree to it. Because every builder makes new
    ''' controls, each instantiation gets its own copies.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCr & vbLf & "        "))
        Dim __ctrl3 As System.Web.UI.Control = __BuildControl__control3()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCr & vbLf & "    "))
    End Sub

    ''' <summary>
    ''' Stores the UpdateProgress in the page's updateProgressMain field before configuring it, so
    ''' page code can reach it by that field.
    ''' </summary>
    Private Function __BuildControlupdateProgressMain() As System.Web.UI.UpdateProgress
        Dim __ctrl As New System.Web.UI.UpdateProgress()
        Me.updateProgressMain = __ctrl
        __ctrl.TemplateControl = Me
        ' Wrapping the method in a CompiledTemplateBuilder defers building the loading markup
        ' until the template is instantiated into its container.
        __ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "updateProgressMain"
        ' DisplayAfter is in milliseconds. An async postback finishing in under 750 ms never shows
        ' the indicator, while one taking 2 s shows it from 0.75 s until completion.
        __ctrl.DisplayAfter = 750
        Return __ctrl
    End Function

    ''' <summary>
    ''' Single pane that fills the width and does not scroll. PaneContentId names the content block
    ''' it displays by ID.
    ''' </summary>
    Private Function __BuildControl__control10() As ComponentArt.Web.UI.SplitterPane
        Dim __ctrl As New ComponentArt.Web.UI.SplitterPane()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.PaneContentId = "PaneContent"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.CssClass = "SplitterPane"
        __ctrl.AllowScrolling = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the collection passed in by the caller instead of returning a new one, because the
    ''' pane group owns its Panes collection.
    ''' </summary>
    Private Sub __BuildControl__control9(ByVal __ctrl As ComponentArt.Web.UI.SplitterPaneCollection)
        Dim __ctrl1 As ComponentArt.Web.UI.SplitterPane = __BuildControl__control10()
        __ctrl.Add(__ctrl1)
    End Sub

    ''' <summary>
    ''' Horizontal pane group with collapse and expand images for normal and hover states.
    ''' </summary>
    Private Function __BuildControl__control8() As ComponentArt.Web.UI.SplitterPaneGroup
        Dim __ctrl As New ComponentArt.Web.UI.SplitterPaneGroup()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Orientation = ComponentArt.Web.UI.SplitterOrientation.Horizontal
        __ctrl.SplitterBarCollapseImageUrl = "images/sb/cb-left.gif"
        __ctrl.SplitterBarCollapseHoverImageUrl = "images/sb/cb-left-hover.gif"
        __ctrl.SplitterBarExpandImageUrl = "images/sb/cb-right.gif"
        __ctrl.SplitterBarExpandHoverImageUrl = "images/sb/cb-right-hover.gif"
        ' The splitter properties are Short, hence the conversions. The collapse image width of 5
        ' equals the bar width set below.
        __ctrl.SplitterBarCollapseImageWidth = CType(5,Short)
        __ctrl.SplitterBarCollapseImageHeight = CType(116,Short)
        __ctrl.SplitterBarCssClass = "SplitterBarV"
        __ctrl.SplitterBarCollapsedCssClass = "SplitterBarVCollapsed"
        __ctrl.SplitterBarActiveCssClass = "SplitterBarVActive"
        __ctrl.SplitterBarWidth = CType(5,Short)
        ' The panes are added only after the group's bar settings are in place.
        __BuildControl__control9(__ctrl.Panes)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Layout whose panes come from the group built by __BuildControl__control8.
    ''' </summary>
    Private Function __BuildControl__control7() As ComponentArt.Web.UI.SplitterLayout
        Dim __ctrl As New ComponentArt.Web.UI.SplitterLayout()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Panes = __BuildControl__control8()
        Return __ctrl
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As ComponentArt.Web.UI.SplitterLayoutCollection)
        Dim __ctrl1 As ComponentArt.Web.UI.SplitterLayout = __BuildControl__control7()
        ' The returned index is stored but not read afterwards.
        Dim __index As Integer = __ctrl.Add(__ctrl1)
    End Sub

    ''' <summary>
    ''' Caption label for the message dialog. It starts as "Caption" and is exposed through the
    ''' lblMessageCaption field so code can replace the text.
    ''' </summary>
    Private Function __BuildControllblMessageCaption() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        Me.lblMessageCaption = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblMessageCaption"
        __ctrl.Text = "Caption"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Drag handle for the message popup. Its content is a resource literal, the caption label and
    ''' closing markup.
    ''' </summary>
    Private Function __BuildControlpanelMessageDrag() As System.Web.UI.WebControls.Panel
        Dim __ctrl As New System.Web.UI.WebControls.Panel()
        Me.panelMessageDrag = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panelMessageDrag"

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The arguments are an offset and a length into the page's string resource; this slice
        ' starts at 0 and is 374 long.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 374, True))
        Dim __ctrl1 As System.Web.UI.Control = __BuildControllblMessageCaption()
        parser.AddParsedSubObject(__ctrl1)
        ' Closes table cells and rows opened in markup emitted by panelMessage and the resource
        ' slice above. The HTML is only well formed when these pieces render together in this
        ' order.
        parser.AddParsedSubObject(New LiteralControl("<br/><br/></td></tr></table></td></tr>"))
        Return __ctrl
    End Function

    Private Function __BuildControllblMessageMessage() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        Me.lblMessageMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblMessageMessage"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    Private Function __BuildControlimgMessage() As System.Web.UI.WebControls.Image
        Dim __ctrl As New System.Web.UI.WebControls.Image()
        Me.imgMessage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgMessage"
        __ctrl.ImageUrl = "images/button.png"
        Return __ctrl
    End Function

    Private Function __BuildControlButtonOK() As System.Web.UI.WebControls.Button
        Dim __ctrl As New System.Web.UI.WebControls.Button()
        Me.ButtonOK = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "ButtonOK"
        __ctrl.Text = "Continue"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(96, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Body of the modal dialog. Inline display:none keeps it hidden until the modal extender shows
    ''' it.
    ''' </summary>
    Private Function __BuildControlpanelMessage() As System.Web.UI.WebControls.Panel
        Dim __ctrl As New System.Web.UI.WebControls.Panel()
        Me.panelMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "panelMessage"
        __ctrl.Attributes("style") = "display:none;"
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(2, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderColor = System.Drawing.Color.Gray

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Opens the white outer table with 15px padding and the inner table that the following
        ' pieces continue.
        parser.AddParsedSubObject(New LiteralControl("<table cellpadding=""0"" cellspacing=""0"" style=""background-color:White;padding:15px;"">" & vbCr & vbLf & "            <tr>" & vbCr & vbLf & "                <td>" & vbCr & vbLf & "                    <table cellpadding=""0"" cellspacing=""0"">"))
        Dim __ctrl1 As System.Web.UI.Control = __BuildControlpanelMessageDrag()
        parser.AddParsedSubObject(__ctrl1)
        ' The resource slices are contiguous: 0 + 374 = 374, 374 + 903 = 1277 where the next slice
        ' starts, and 1277 + 936 = 2213 where the last starts. Changing one length shifts every
        ' later offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(374, 903, True))
        Dim __ctrl2 As System.Web.UI.Control = __BuildControllblMessageMessage()
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1277, 936, True))
        Dim __ctrl3 As System.Web.UI.Control = __BuildControlimgMessage()
        parser.AddParsedSubObject(__ctrl3)
        ' Closes the inner table before the two line breaks and the OK button.
        parser.AddParsedSubObject(New LiteralControl("</table>" & vbCr & vbLf & "                    <br/><br/>"))
        Dim __ctrl4 As System.Web.UI.Control = __BuildControlButtonOK()
        parser.AddParsedSubObject(__ctrl4)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2213, 454, True))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Hidden button that serves as the popup extender's target; display:none keeps it off screen.
    ''' </summary>
    Private Function __BuildControlButtonMessage() As System.Web.UI.WebControls.Button
        Dim __ctrl As New System.Web.UI.WebControls.Button()
        Me.ButtonMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "ButtonMessage"
        __ctrl.Text = "Message"
        __ctrl.Attributes("style") = "display:none;"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Connects the dialog pieces by ID. Activating ButtonMessage shows panelMessage over a
    ''' ModalBackground layer, panelMessageDrag drags it, and ButtonOK closes it. The IDs are plain
    ''' strings resolved when the page runs, so renaming any of these controls requires updating
    ''' them here.
    ''' </summary>
    Private Function __BuildControlButtonMessage_ModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim __ctrl As New AjaxControlToolkit.ModalPopupExtender()
        Me.ButtonMessage_ModalPopupExtender = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ButtonMessage_ModalPopupExtender"
        __ctrl.BackgroundCssClass = "ModalBackground"
        __ctrl.PopupControlID = "panelMessage"
        __ctrl.TargetControlID = "ButtonMessage"
        __ctrl.PopupDragHandleControlID = "panelMessageDrag"
        __ctrl.CancelControlID = "ButtonOK"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds a shadow behind panelMessage at half opacity; the ! suffix makes 0.5 a Single literal.
    ''' </summary>
    Private Function __BuildControlDropShadowExtender6() As AjaxControlToolkit.DropShadowExtender
        Dim __ctrl As New AjaxControlToolkit.DropShadowExtender()
        Me.DropShadowExtender6 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "DropShadowExtender6"
        __ctrl.TargetControlID = "panelMessage"
        __ctrl.Opacity = 0.5!
        Return __ctrl
    End Function

    ''' <summary>
    ''' Version label that starts empty; its text is filled in elsewhere through the lblMainVersion
    ''' field.
    ''' </summary>
    Private Function __BuildControllblMainVersion() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        Me.lblMainVersion = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblMainVersion"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Tab strip tied to the multipage with ID mpMain. With CausesValidation False, switching tabs
    ''' does not fire validators such as the NewPassword group.
    ''' </summary>
    Private Function __BuildControltabMain() As ComponentArt.Web.UI.TabStrip
        Dim __ctrl As New ComponentArt.Web.UI.TabStrip()
        Me.tabMain = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tabMain"
        __ctrl.AutoTheming = True
        __ctrl.MultiPageId = "mpMain"
        __ctrl.CausesValidation = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label text "Password:" tied to txtNewPassword, so it renders as an HTML label for that box
    ''' and clicking it focuses the box.
    ''' </summary>
    Private Function __BuildControl__control15() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label31"
        __ctrl.AssociatedControlID = "txtNewPassword"

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Password:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Password-mode box, which does not write its value back into the page after a postback, so it
    ''' renders empty again.
    ''' </summary>
    Private Function __BuildControl__control16() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As New System.Web.UI.WebControls.TextBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtNewPassword"
        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fails when txtNewPassword is empty or whitespace. Display None suppresses the inline "*", so
    ''' the ErrorMessage reaches the user only through the callout targeting this validator.
    ''' </summary>
    Private Function __BuildControl__control17() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As New System.Web.UI.WebControls.RequiredFieldValidator()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RequiredFieldValidator3"
        __ctrl.ControlToValidate = "txtNewPassword"
        __ctrl.ErrorMessage = "* Password Required"
        __ctrl.ToolTip = "* Password Required"
        __ctrl.ValidationGroup = "NewPassword"
        __ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.None

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("*"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Shows RequiredFieldValidator3's message as a popup beside the invalid field, found by the
    ''' validator's ID.
    ''' </summary>
    Private Function __BuildControl__control18() As AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New AjaxControlToolkit.ValidatorCalloutExtender()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender3"
        __ctrl.TargetControlID = "RequiredFieldValidator3"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label text "Confirm Password:" with AssociatedControlID txtOldPassword, so clicking it
    ''' focuses txtOldPassword.
    ''' </summary>
    Private Function __BuildControl__control19() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label22"
        __ctrl.AssociatedControlID = "txtOldPassword"

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Confirm Password:"))
        Return __ctrl
    End Function

    Private Function __BuildControl__control20() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As New System.Web.UI.WebControls.TextBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtConfirmPassword"
        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same required check as above, applied to txtConfirmPassword in the NewPassword group.
    ''' </summary>
    Private Function __BuildControl__control21() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As New System.Web.UI.WebControls.RequiredFieldValidator()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RequiredFieldValidator4"
        __ctrl.ControlToValidate = "txtConfirmPassword"
        __ctrl.ErrorMessage = "* Confirm Password Required"
        __ctrl.ToolTip = "* Confirm Password Required"
        __ctrl.ValidationGroup = "NewPassword"
        __ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.None

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("*"))
        Return __ctrl
    End Function

    Private Function __BuildControl__control22() As AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New AjaxControlToolkit.ValidatorCalloutExtender()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender4"
        __ctrl.TargetControlID = "RequiredFieldValidator4"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label text "New Password:" with AssociatedControlID txtConfirmPassword.
    ''' </summary>
    Private Function __BuildControl__control23() As System.Web.UI.WebControls.Label
        Dim __ctrl As New System.Web.UI.WebControls.Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label37"
        __ctrl.AssociatedControlID = "txtConfirmPassword"

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("New Password:"))
        Return __ctrl
    End Function

    Private Function __BuildControl__control24() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As New System.Web.UI.WebControls.TextBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtOldPassword"
        __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        Return __ctrl
    End Function

    ''' <summary>
    ''' Required check for txtOldPassword. Together with validators 3 and 4 it means all three boxes
    ''' must be filled for the group to pass.
    ''' </summary>
    Private Function __BuildControl__control25() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim __ctrl As New System.Web.UI.WebControls.RequiredFieldValidator()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RequiredFieldValidator5"
        __ctrl.ControlToValidate = "txtOldPassword"
        __ctrl.ErrorMessage = "* Old Password Required"
        __ctrl.ToolTip = "* Old Password Required"
        __ctrl.ValidationGroup = "NewPassword"
        __ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.None

        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("*"))
        Return __ctrl
    End Function

    Private Function __BuildControl__control26() As AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New AjaxControlToolkit.ValidatorCalloutExtender()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender5"
        __ctrl.TargetControlID = "RequiredFieldValidator5"
        Return __ctrl
    End Function

    ''' <summary>
    ''' With view state off, any text set on this literal is not kept across postbacks and must be
    ''' set again on each request that needs it.
    ''' </summary>
    Private Function __BuildControl__control27() As System.Web.UI.WebControls.Literal
        Dim __ctrl As New System.Web.UI.WebControls.Literal()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Literal1"
        __ctrl.EnableViewState = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Uses the default Equal operator with String comparison: it passes when txtConfirmPassword
    ''' equals txtOldPassword. An empty ControlToValidate counts as valid, so the empty case is left
    ''' to RequiredFieldValidator4.
    ''' </summary>
    Private Function __BuildControl__control28() As System.Web.UI.WebControls.CompareValidator
        Dim __ctrl As New System.Web.UI.WebControls.CompareValidator()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "CompareValidator2"
        __ctrl.ControlToCompare = "txtOldPassword"
        __ctrl.ControlToValidate = "txtConfirmPassword"
        __ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.None
        __ctrl.ErrorMessage = "* Passwords do not match"
        __ctrl.ValidationGroup = "NewPassword"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Callout for CompareValidator2, since that validator's Display None hides its own output.
    ''' </summary>
    Private Function __BuildControl__control29() As AjaxControlToolkit.ValidatorCalloutExtender
        Dim __ctrl As New AjaxControlToolkit.ValidatorCalloutExtender()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ValidatorCalloutExtender7"
        __ctrl.TargetControlID = "CompareValidator2"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Clicking this button validates only the NewPassword group, which is the three required
    ''' checks and the comparison. CommandName "ChangePassword" is passed with the button's Command
    ''' event.
    ''' </summary>
    Private Function __BuildControl__control30() As System.Web.UI.WebControls.Button
        Dim __ctrl As New System.Web.UI.WebControls.Button()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "Button"
        __ctrl.ID = "buttonChangePassword"
        __ctrl.CommandName = "ChangePassword"
        __ctrl.Text = "Set Password"
        __ctrl.ValidationGroup = "NewPassword"
        Return __ctrl
    End Function

End Class
End Namespace
