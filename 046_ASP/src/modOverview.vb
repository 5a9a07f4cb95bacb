' Names the overview page reads and no file of it declares: session keys, page texts, the licence
' registry names and the SQL pieces of the tracking tables (WEB_GROUPS, WEB_FLOWS).
Friend Module modOverview

    Friend Const APP_ID As Integer = 0
    Friend Const APP_LICENSE As Integer = 1
    Friend Const APP_AUTHENTICATION As Integer = 2
    Friend Const APP_ROLE As Integer = 3
    Friend Const APP_INTERVAL As Integer = 4
    Friend Const APP_MESSAGE_ERROR As Integer = 5
    Friend Const APP_MESSAGE_INFORMATION As Integer = 6

    Friend ReadOnly APPLICATIONTEXT As String() = {
        "Overview",
        "The service does not appear to be licensed. Please contact technical support.",
        "You are not currently authenticated. Please log in.",
        "You are not authorized to see this page.",
        "Refresh",
        "images/StatusAnnotations_Critical_32_contrast-white.png",
        "images/StatusAnnotations_Complete_and_ok_32_contrast-white.png"}

    Friend Const PAGE_ERROR As String = "Error.aspx"
    Friend Const SESS_LICENSE As String = "CheckLicense"
    Friend Const SESS_ERROR As String = "ErrorMessage"
    Friend Const SESS_ROLE As String = "Role"
    Friend Const SESS_DOMAIN As String = "Super Admin"
    Friend Const DAEMON_ADMIN As String = "1"
    Friend Const SESS_TARGET As String = "username"
    Friend Const SESS_SERVERS As String = "SERVERS_LIST"
    Friend Const SESS_TRIGGER As String = "TriggerHours"
    Friend Const UNREACHABLE As String = "UNREACHABLE"

    Friend Const DIVIDER As String = ":"
    Friend Const chSQLtex As String = "'"
    Friend Const chPARENTHESIS2 As String = ")"
    Friend Const chZERO As String = "0"
    Friend Const TIMEFORMAT As String = "yyyyMMdd"

    Friend Const REGISTRY_ROOT As String = "HKEY_LOCAL_MACHINE\SOFTWARE\"
    Friend Const REGISTRY_COMPANY As String = "\"
    Friend Const REGISTRY_DAEMON As String = "\"
    Friend Const COMMAND_DAEMON As String = "Daemon"
    Friend Const COMMAND_KEY As String = "Key"
    Friend Const COMMAND_EXPIRE As String = "Expire"
    Friend Const COMMAND_LICENSE As String = "License"

    Friend Const DSN_MAIN As String = "WEBDB"
    Friend Const QUERY_GROUPS As String = "SELECT * FROM WEB_GROUPS ORDER BY colName"
    Friend Const QUERY_GROUP_DAEMON As String = "@System Tracking"
    Friend Const QUERY_SERVERS As String = "SELECT colServer FROM WEB_FLOWS WHERE colGroup='"
    Friend Const COMMAND_MAININFO As String = "SELECT * FROM WEB_FLOWS WHERE colGroup='"
    Friend Const MAININFO_GROUP As String = "colName"
    Friend Const MAININFO_DOMAINS As String = "colDomains"
    Friend Const MAININFO_SERVERNAME As String = "colServer"
    Friend Const COMMAND_SORT As String = "'"
    Friend Const COMMAND_SORT2 As String = "'"
    Friend Const COMMAND_SORT3 As String = " ORDER BY colServer, colName"
    Friend Const COMMAND_SERVER As String = " AND colServer='"
    Friend Const COMMAND_IN As String = " AND colServer IN ("
    Friend Const COMMAND_SPACE As String = " "
    Friend Const COMMAND_COMMA As String = " , "
    Friend Const COMMAND_FALSE As String = " AND 1=0"
    Friend Const COMMAND_GROUP As String = " GROUP BY colServer"

    Friend Const NAME_SERVER_ALL As String = "(all servers)"
    Friend Const NAME_GROUP As String = "Group"
    Friend Const NAME_SERVER As String = "Server"
    Friend Const NAME_TARGET As String = "Daemon"
    Friend Const NAME_OVERVIEW As String = "Overview"

End Module
