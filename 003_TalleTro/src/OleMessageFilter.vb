' Installs a COM message filter on the current single-threaded apartment so that outgoing COM
' calls a busy server rejects are retried instead of failing at once. Register builds a filter and
' passes it to CoRegisterMessageFilter. Revoke removes it by registering Nothing, so the two
' bracket COM work on the same STA thread. While the filter is installed, COM calls back into the
' three private interface methods. Incoming calls are accepted, retry-later rejections are retried
' after a half-second pause, other rejections are cancelled, and pending messages get default
' processing.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

''' <summary>
''' ComImport with this GUID lets the runtime hand the managed object to COM as the native
''' interface. PreserveSig keeps each method's Integer as the raw COM return code instead of turning
''' it into exceptions.
''' </summary>
<ComImportAttribute, _
    InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown), _
    Guid("00000016-0000-0000-C000-000000000046")> _
Interface IOleMessageFilter
    <PreserveSig> _
    Function HandleInComingCall( _
            ByVal dwCallType As Integer, _
            ByVal hTaskCaller As IntPtr, _
            ByVal dwTickCount As Integer, _
            ByVal lpInterfaceInfo As IntPtr) As Integer
    <PreserveSig> _
    Function RetryRejectedCall( _
            ByVal hTaskCallee As IntPtr _
        , ByVal dwTickCount As Integer _
        , ByVal dwRejectType As Integer) As Integer
    <PreserveSig> _
    Function MessagePending( _
            ByVal hTaskCallee As IntPtr _
        , ByVal dwTickCount As Integer _
        , ByVal dwPendingType As Integer) As Integer
End Interface

''' <summary>
''' These values mirror the COM return codes. The filter methods return the matching integer
''' literals rather than these members.
''' </summary>
Enum PENDINGMSG As Integer
    PENDINGMSG_CANCELCALL = 0
    PENDINGMSG_WAITNOPROCESS = 1
    PENDINGMSG_WAITDEFPROCESS = 2
End Enum

Enum SERVERCALL As Integer
    SERVERCALL_ISHANDLED = 0
    SERVERCALL_REJECTED = 1
    SERVERCALL_RETRYLATER = 2
End Enum

Friend Class OleMessageFilter
    Implements IOleMessageFilter

    ' This code adds and IMessageFilter.
    Public Shared Sub Register()
        Dim newFilter As IOleMessageFilter = New OleMessageFilter()
        Dim oldFilter As IOleMessageFilter = Nothing
        ' CoRegisterMessageFilter only works in an STA, so any other apartment state throws before
        ' anything is registered.
        If Thread.CurrentThread.GetApartmentState = ApartmentState.STA Then
            CoRegisterMessageFilter(newFilter, oldFilter)
        Else
            Throw New COMException("Unable to register message filter because the current thread apartment state is not STA.")
        End If
    End Sub

    Public Shared Sub Revoke()
        Dim oldFilter As IOleMessageFilter = Nothing
        CoRegisterMessageFilter(Nothing, oldFilter)
    End Sub

    <DllImport("Ole32.dll")> _
    Private Shared Function CoRegisterMessageFilter( _
                ByVal newFilter As IOleMessageFilter, _
                ByRef oldFilter As IOleMessageFilter) As Integer
    End Function

    ' IOleMessageFilter functions.
    ' Handle incoming thread requests.
    Private Function HandleInComingCall(ByVal dwCallType As Integer, _
            ByVal htaskCaller As System.IntPtr, _
            ByVal dwTickCount As Integer, _
            ByVal lpInterfaceInfo As System.IntPtr) _
        As Integer Implements IOleMessageFilter.HandleInComingCall

        'Return the flag SERVERCALL_ISHANDLED.
        Return 0
    End Function

    ' Thread call was rejected, so try again.
    Private Function RetryRejectedCall(ByVal htaskCallee As IntPtr, _
            ByVal dwTickCount As Integer, _
            ByVal dwRejectType As Integer) As Integer _
        Implements IOleMessageFilter.RetryRejectedCall

        ' Reject type 2 is SERVERCALL_RETRYLATER. Sleeping 500 ms and then returning 99, which is
        ' below 100, makes COM retry at once, so the sleep spaces the retries. Any other reject
        ' type returns -1, which cancels the call so the caller sees the failure.
        If dwRejectType = 2 Then
            ' flag = SERVERCALL_RETRYLATER.
            ' Retry the thread call immediately if return >=0 & <100.
            System.Threading.Thread.Sleep(500)
            Return 99
        End If

        ' Too busy; cancel call.
        Return -1
    End Function

    Private Function MessagePending(ByVal htaskCallee As IntPtr, _
            ByVal dwTickCount As Integer, _
            ByVal dwPendingType As Integer) As Integer _
        Implements IOleMessageFilter.MessagePending

        'Return the flag PENDINGMSG_WAITDEFPROCESS.
        Return 2
    End Function
End Class
