Imports System.ServiceModel
Imports System.IO


''' <summary>
''' Declares the operations a remote WCF client can call on this service: starting and shutting it
''' down, logon and version checks, a general task call, database reads and bulk writes, file upload
''' and download, and editing of tracking groups, flows and steps. Most operations take a session ID
''' string as their first argument, and the database and tracking calls also take a string naming
''' the target database. File transfers use message contracts, so a Stream can form the message body
''' while key, password and path travel as headers. Results are mostly strings, with DataSet or
''' Collection where rows or lists come back.
''' </summary>
<ServiceContract()>
Public Interface IwcfRemoteControl


    <OperationContract()>
    Function Started() As Boolean

    <OperationContract()>
    Sub Shutdown()

    <OperationContract()>
    Function CanLogon() As String

    <OperationContract()>
    Function VersionOK(ByVal strComputername As String, ByVal strVersion As String) As String

    ''' <summary>
    ''' ParamArray only changes how VB callers write the call, since the compiler packs loose
    ''' trailing arguments into an array; on the wire strParams is an ordinary string array placed
    ''' after the task name.
    ''' </summary>
    <OperationContract()>
    Function Task(ByVal strSessionID As String, ByVal strTask As String, ByVal ParamArray strParams() As String) As String

    <OperationContract()>
    Sub Reset()

    <OperationContract()>
    Function SetAdminPassword(ByVal strSessionID As String, ByVal strPassword As String) As Boolean

    <OperationContract()>
    Function GetAdminPassword(ByVal strSessionID As String) As String

    <OperationContract()>
    Function QueryDatabase(ByVal strSessionID As String, ByVal strDBinfo As String, ByVal strQuery As String) As DataSet

    ''' <summary>
    ''' WCF matches these parameters by name and position, so any client proxy must send all twelve
    ''' in this exact order, with the source rows carried as a serialized DataTable.
    ''' </summary>
    <OperationContract()>
    Function Output2Database(ByVal strSessionID As String, ByVal strDBinfo As String, ByVal strData As DataTable, ByVal iRecNumStart As Integer, ByVal bCreateTable As Boolean, ByVal strDestinationTable As String, ByVal numrecColumn As String, ByVal useBrackets As Boolean, ByVal bReplaceChars As Boolean, ByVal strReplaceChars As String, ByVal strDataType As String, ByVal bTruncateTable As Boolean) As String

    <OperationContract()>
    Function LoadTables(ByVal strSessionID As String, ByVal strDBinfo As String) As DataSet

    <OperationContract()>
    Function LoadColumns(ByVal strSessionID As String, ByVal strDBinfo As String, ByVal strTable As String) As DataSet

    ''' <summary>
    ''' In a streamed WCF message the body can hold only the stream, so every other value here is a
    ''' header; flag-like values such as overwrite and auto-create are passed as strings.
    ''' </summary>
    <MessageContract()>
    Class RemoteFileInfo
        Implements IDisposable

        <MessageHeaderAttribute()> Public strKey As String
        <MessageHeaderAttribute()> Public strFilePath As String
        <MessageHeaderAttribute()> Public strOverwrite As String
        <MessageHeaderAttribute()> Public strAutoCreateDirectories As String
        <MessageHeaderAttribute()> Public strPassword As String
        <MessageHeaderAttribute()> Public strMessage As String
        <MessageBodyMember()> Public FileByteStream As Stream

        ''' <summary>
        ''' The Nothing check lets a message be disposed when no stream was ever attached, for
        ''' example on a reply that carries only strMessage.
        ''' </summary>
        Private Sub IDisposable_Dispose() Implements IDisposable.Dispose
            If FileByteStream IsNot Nothing Then
                FileByteStream.Close()
                FileByteStream.Dispose()
            End If

        End Sub

    End Class

    ''' <summary>
    ''' Takes the same key, password and path as the upload headers, so a client can ask about a
    ''' transfer without building a message contract.
    ''' </summary>
    <OperationContract()>
    Function FileTransferStatus(ByVal strKey As String, ByVal strPassword As String, ByVal strFilePath As String) As String

    <OperationContract()>
    Sub UploadFile(ByVal request As RemoteFileInfo)

    <OperationContract()>
    Function DownloadFileGetList(ByVal strKey As String, ByVal strPassword As String, ByVal strFilePath As String) As String

    ''' <summary>
    ''' WCF requires an operation that uses a message contract to take and return only message
    ''' contracts, which is why the download request is wrapped in DownloadRequest instead of plain
    ''' parameters.
    ''' </summary>
    <OperationContract()>
    Function DownloadFile(ByVal request As DownloadRequest) As RemoteFileInfo

    ''' <summary>
    ''' Unlike RemoteFileInfo, the body here is a plain filename string, while the key and password
    ''' are still sent as headers.
    ''' </summary>
    <MessageContract()>
    Class DownloadRequest
        <MessageBodyMember()> Public strFilename As String
        <MessageHeaderAttribute()> Public strKey As String
        <MessageHeaderAttribute()> Public strPassword As String
    End Class

    <OperationContract()>
    Function DownloadFileDelete(ByVal strKey As String, ByVal strPassword As String, ByVal strFilename As String) As String

    <OperationContract()>
    Function TrackingLoadGroups(ByVal strSessionID As String, ByVal dbInfo As String) As Collection

    <OperationContract()>
    Function TrackingGroupAdd(ByVal strSessionID As String, ByVal strGroup As String, ByVal strDescription As String, ByVal dbInfo As String) As String

     <OperationContract()>
    Function TrackingGroupRemove(ByVal strSessionID As String, ByVal strGroup As String, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingGroupEdit(ByVal strSessionID As String, ByVal strGroup As String, ByVal strNewName As String, ByVal strDescription As String, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingGroupInfo(ByVal strSessionID As String, ByVal strGroup As String, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingLoadFlows(ByVal strSessionID As String, ByVal strGroup As String, ByVal dbInfo As String) As Collection

    <OperationContract()>
    Function TrackingFlowAdd(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlowName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingFlowRemove(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingFlowEdit(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlowName As String, ByVal strNewName As String, ByVal strFlowDescription As String, ByVal iSteps As Integer, ByVal bEnabled As Boolean, ByVal bDeleteJobs As Boolean, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingFlowInfo(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

    ''' <summary>
    ''' Steps for a flow come back as one string, and TrackingSaveSteps takes a string in the same
    ''' role, so both ends must agree on its layout.
    ''' </summary>
    <OperationContract()>
    Function TrackingLoadSteps(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlow As String, ByVal dbInfo As String) As String

    ''' <summary>
    ''' The step is chosen by its integer number within the named group and flow, not by name as
    ''' groups and flows are.
    ''' </summary>
    <OperationContract()>
    Function TrackingStepRemove(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFlow As String, ByVal iStep As Integer, ByVal dbInfo As String) As String

    <OperationContract()>
    Function TrackingSaveSteps(ByVal strSessionID As String, ByVal strGroup As String, ByVal strFLow As String, ByVal strStepData As String, ByVal dbInfo As String) As String


End Interface
