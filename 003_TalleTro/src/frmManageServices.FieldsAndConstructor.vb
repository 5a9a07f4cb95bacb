' Holds the form's shared state, set by field initializers, and a constructor that builds the
' designer controls; most fields start at False, 0 or empty strings.
Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    Private isUpdating As Boolean = False
    Private wfInfo As String = ""
    Private _refresh As Boolean = False
    Private _startup As Boolean = False
    Private statusChecksum As String = "init"
    Private mouseIndex As Integer = 0
    Private READ_LOGSIZE As Integer = 4096
    Private lastLogHash As Integer = 0
    Private lastLogFile As String = ""
    Private rDir As String = ""

    ''' <summary>
    ''' HTML prefix with a 2500px horizontally scrolling page, no-wrap cells and one colour class
    ''' per log level; it leaves body and table open, so text appended after it lands inside the
    ''' table.
    ''' </summary>
    Private logHeader As String = "<html><head><style> html           { width: 2500px; overflow-x: scroll; }" &
        "table          { font-family:Consolas,Courier New; font-size:9pt; color:#000000; width:100%; }" &
        "td             { white-space: nowrap; }" &
        ".logsystem     { padding:1px;background-color: #ffffff; color: #000080; }" &
        ".logok         { padding:1px;background-color: #ffffff; color: #008000; }" &
        ".logerror      { padding:1px;background-color: #8f0000; color: #ffffff; }" &
        ".logwarning    { padding:1px;background-color: #8f8f00; color: #ffffff; }" &
        ".logdebug      { padding:1px; background-color: #ffffff; color: #731f8d; }" &
        "</style></head><body style=""margin:0;""><table cellpadding='1' cellspacing='0'>"

    Private _isSizing As Boolean = False

    ''' <summary>
    ''' Field initializers run before this body, so the fields already hold their starting values
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
