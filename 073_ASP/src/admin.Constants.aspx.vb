' Names the admin pieces read and no file of them declares: the pieces of a ticket variable record
' (as admin.TicketAndVariableEdit reads them back), the security groups and the default process category.
Partial Public Class Admin

    Private Const cSeparator As String = vbCrLf
    Private Const cFieldSeparator As String = "<#*ht*#>"
    Private Const cFieldSeparatorInternal As String = "<->"
    Private Const cMultilineSeparator As String = "~"
    Private Const cMissingValue As String = ""
    Private Const cTrue As String = "1"
    Private Const cFalse As String = "0"
    Private Const cUnchanged As String = "NO_MAX"
    Private Const cClear As String = "set_blank"
    Private Const cReset As String = "reset"
    Private Const cReload As String = "1"
    Private Const cFieldTypeTextbox As String = "textbox"
    Private Const cFieldTypeListbox As String = "listbox"
    Private Const cFieldTypePulldownList As String = "dropdown"
    Private Const cFieldTypeLabel As String = "lable"
    Private Const cFieldTypeCheckboxList As String = "checkboxlist"
    Private Const cFieldTypeFileUpload As String = "fileupload"
    Private Const cFieldTypeTextArea As String = "textarea"
    Private Const cDefault_Variable_Width As String = "%"
    Private Const cDefault_Checkbox_Columns As String = "1"
    Private Const cDefault_Date_Format As String = "NONE"

End Class

Namespace SharedFunctions_PrivilegeManagement
    Friend Module PrivilegeManagement
        Friend Const WRS_GROUP_SYSADMIN As String = "SuperAdmin"
        Friend Const WRS_GROUP_ADMIN As String = "Admin"
    End Module
End Namespace

Namespace SharedFunctions_ProcessMonitorCfg
    Friend Class ProcessCategoryValues
        Friend Const NOT_CATEGORIZED As String = "Default"
    End Class
End Namespace
