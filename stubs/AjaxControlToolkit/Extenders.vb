' Stand-in for the AjaxControlToolkit extenders (served by no registry): server-side controls over the standard WebForms controls.
Imports System.Collections.Generic
Imports System.Web.UI

''' <summary>Base of the extenders: an ExtenderControl naming the control it extends (TargetControlID); it renders
''' nothing of its own and registers no browser-side behaviour.</summary>
Public MustInherit Class ExtenderControlBase
    Inherits ExtenderControl

    Protected Overrides Function GetScriptDescriptors(ByVal targetControl As Control) As IEnumerable(Of ScriptDescriptor)
        Return New ScriptDescriptor() {}
    End Function

    Protected Overrides Function GetScriptReferences() As IEnumerable(Of ScriptReference)
        Return New ScriptReference() {}
    End Function

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
    End Sub

    Public Property BehaviorID As String
        Get
            Dim s As String = CStr(ViewState("BehaviorID"))
            If String.IsNullOrEmpty(s) Then Return ClientID
            Return s
        End Get
        Set(ByVal value As String)
            ViewState("BehaviorID") = value
        End Set
    End Property

    ''' <summary>Finds a control by ID in the naming containers from this control up to the page.</summary>
    Protected Function FindTarget(ByVal id As String) As Control
        If String.IsNullOrEmpty(id) Then Return Nothing
        Dim container As Control = NamingContainer
        While container IsNot Nothing
            Dim found As Control = container.FindControl(id)
            If found IsNot Nothing Then Return found
            container = container.NamingContainer
        End While
        Return Nothing
    End Function

End Class

''' <summary>Modal popup: the popup control is shown after Show() and hidden otherwise.</summary>
Public Class ModalPopupExtender
    Inherits ExtenderControlBase

    Public Property PopupControlID As String
        Get
            Return CStr(ViewState("PopupControlID"))
        End Get
        Set(ByVal value As String)
            ViewState("PopupControlID") = value
        End Set
    End Property

    Public Property BackgroundCssClass As String
        Get
            Return CStr(ViewState("BackgroundCssClass"))
        End Get
        Set(ByVal value As String)
            ViewState("BackgroundCssClass") = value
        End Set
    End Property

    ''' <summary>Buttons that close the popup and the part it is dragged by: browser-side only.</summary>
    Public Property CancelControlID As String
    Public Property PopupDragHandleControlID As String

    Private mShown As Boolean

    Public Sub Show()
        mShown = True
    End Sub

    Public Sub Hide()
        mShown = False
    End Sub

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim popup As WebControls.WebControl = TryCast(FindTarget(PopupControlID), WebControls.WebControl)
        If popup IsNot Nothing Then popup.Style("display") = If(mShown, "block", "none")
    End Sub

End Class

''' <summary>Drop shadow: a visual effect only.</summary>
Public Class DropShadowExtender
    Inherits ExtenderControlBase

    Public Property Opacity As Single

End Class

''' <summary>Validator callout: the validator's own message is shown in its place.</summary>
Public Class ValidatorCalloutExtender
    Inherits ExtenderControlBase
End Class

Public Enum CalendarPosition
    BottomLeft
    BottomRight
    TopLeft
    TopRight
    Right
    Left
End Enum

''' <summary>Calendar popup: the target text box keeps the date typed in the given format.</summary>
Public Class CalendarExtender
    Inherits ExtenderControlBase

    Public Property Format As String = "d"
    Public Property FirstDayOfWeek As WebControls.FirstDayOfWeek = WebControls.FirstDayOfWeek.Default
    Public Property PopupPosition As CalendarPosition = CalendarPosition.BottomLeft
    Public Property PopupButtonID As String

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim box As WebControls.TextBox = TryCast(FindTarget(TargetControlID), WebControls.TextBox)
        If box IsNot Nothing Then box.ToolTip = Format
    End Sub

End Class
