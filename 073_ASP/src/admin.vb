' Declares the server controls of an administration page as WithEvents fields, so that handlers
' elsewhere in the partial class can attach to their events with Handles clauses. The controls
' form option panels for check box lists, text areas and file uploads, a ticket list with its
' variables, and modal dialogs for adding, removing and renaming PMserver entries. Each dialog
' combines a panel, OK and Cancel buttons, a DropShadowExtender and a ModalPopupExtender. Option
' Strict Off allows late binding and implicit narrowing conversions, so type errors in those
' conversions surface only at run time.
Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports ComponentArt.Web.UI

Partial Public Class Admin
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' The Text property is a string, so any count taken from it must be converted to a number;
    ''' under Option Strict Off an implicit conversion compiles, but non-numeric text throws
    ''' InvalidCastException.
    ''' </summary>
    Protected WithEvents txtCheckBoxMaxCheckedCount As System.Web.UI.WebControls.TextBox
    Protected WithEvents chkCheckBoxHideCheckallButtons As System.Web.UI.WebControls.CheckBox
    ''' <summary>
    ''' A Panel renders its child controls only while its Visible property is True, so each of these
    ''' panels shows or hides one group of settings as a unit.
    ''' </summary>
    Protected WithEvents panelCheckboxList As System.Web.UI.WebControls.Panel
    Protected WithEvents txtTextareaCols As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTextareaRows As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTextAreaText As System.Web.UI.WebControls.TextBox
    Protected WithEvents panelTextarea As System.Web.UI.WebControls.Panel
    Protected WithEvents chkFileUploadAllowMulti As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkFileUploadZIP As System.Web.UI.WebControls.CheckBox
    Protected WithEvents panelFileUpload As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' These two buttons, the panel, the shadow extender and the modal popup make up one dialog;
    ''' the ModalPopupExtender shows its target panel above a blocking background until a control
    ''' configured as its OK or Cancel control is pressed.
    ''' </summary>
    Protected WithEvents cmdVariableAddOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariableAddCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelVariableAdd As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender11 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupVariableAdd As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' This panel is declared separately from panelVariableRemove, the panel that holds the OK and
    ''' Cancel buttons.
    ''' </summary>
    Protected WithEvents panelVariableRemoveDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents cmdVariableRemoveOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariableRemoveCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelVariableRemove As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender12 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupVariableRemove As AjaxControlToolkit.ModalPopupExtender
    ''' <summary>
    ''' SelectedIndex is -1 when no ticket is selected, and the ticket buttons and check boxes below
    ''' have only this list to identify a ticket.
    ''' </summary>
    Protected WithEvents lbTickets As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdTicketAdd As System.Web.UI.WebControls.Button
    Protected WithEvents cmdTicketRemove As System.Web.UI.WebControls.Button
    Protected WithEvents cmdTicketEdit As System.Web.UI.WebControls.Button
    Protected WithEvents cmdTicketRename As System.Web.UI.WebControls.Button
    Protected WithEvents cmdTicketCopy As System.Web.UI.WebControls.Button
    Protected WithEvents chkTicketEnabled As System.Web.UI.WebControls.CheckBox
    Protected WithEvents chkTicketInteractive As System.Web.UI.WebControls.CheckBox
    ''' <summary>
    ''' The order of items in the Items collection is the order in which the browser shows the
    ''' variables.
    ''' </summary>
    Protected WithEvents lbVariables As System.Web.UI.WebControls.ListBox
    Protected WithEvents cmdVariableAdd As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariableRemove As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariableEdit As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariableSort As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariablesMoveUP As System.Web.UI.WebControls.Button
    Protected WithEvents cmdVariablesMoveDOWN As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' An UpdatePanel makes a partial postback, so only the markup inside it is sent back and
    ''' redrawn.
    ''' </summary>
    Protected WithEvents UpdatePanelTickets As System.Web.UI.UpdatePanel
    Protected WithEvents TicketManagement As ComponentArt.Web.UI.PageView
    Protected WithEvents panelNewProcesMonitorServerDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents txtPMserverNewName As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A Button's CausesValidation defaults to True, so this validator can block any button in the
    ''' same validation group, including a Cancel button, until the name field has text.
    ''' </summary>
    Protected WithEvents RequiredFieldValidator12 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender22 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents txtPMserverNewDescription As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator13 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender24 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents cmbPMserverType As System.Web.UI.WebControls.DropDownList
    Protected WithEvents imgCategory As System.Web.UI.WebControls.Image
    Protected WithEvents cmdPMserverNewOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdPMserverNewCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelNewProcesMonitorServer As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender13 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupAddProcesMonitorServer As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panelPMserverRemoveDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents cmdPMserverRemoveOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdPMserverRemoveCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelPMserverRemove As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender14 As AjaxControlToolkit.DropShadowExtender
    ''' <summary>
    ''' Despite the Hide prefix in its name, this is a ModalPopupExtender of the same kind as the
    ''' other dialogs use.
    ''' </summary>
    Protected WithEvents HideModalPopupRemovePMserver As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panelPMserverRenameDrag As System.Web.UI.WebControls.Panel
    Protected WithEvents txtPMserverNameRename As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator15 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents ValidatorCalloutExtender25 As AjaxControlToolkit.ValidatorCalloutExtender
    Protected WithEvents cmdPMserverRenameOK As System.Web.UI.WebControls.Button
    Protected WithEvents cmdPMserverRenameCancel As System.Web.UI.WebControls.Button
    Protected WithEvents panelPMserverRename As System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender15 As AjaxControlToolkit.DropShadowExtender
    Protected WithEvents ModalPopupPMserverRename As AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents panel4 As System.Web.UI.WebControls.Panel

End Class
