Imports System.ServiceProcess

<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    'Installer overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer.
    'It must be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ServiceProcessInstaller1 = New System.ServiceProcess.ServiceProcessInstaller
        Me.ServiceInstaller1 = New System.ServiceProcess.ServiceInstaller
        'ServiceProcessInstaller1
        Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstaller1.Password = Nothing
        Me.ServiceProcessInstaller1.Username = Nothing
        'ServiceInstaller1
        Me.ServiceInstaller1.Description = "Obterel Daemon #17"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #17"
        Me.ServiceInstaller1.ServiceName = "dorrivel7"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        'ProjectInstaller
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    ''' <summary>
    ''' Returns an empty string whenever the key is absent, because the lookup yields Nothing and
    ''' ToString then throws; any other failure also gives an empty string.
    ''' </summary>
    Private Function GetContextParameter(ByVal myKey As String) As String
        Dim s As String
        Try
            s = Me.Context.Parameters(myKey).ToString
            Return s
        Catch ex As Exception
            s = ""
            Return s

        End Try
    End Function

    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        Dim u As String = GetContextParameter("username")
        Dim p As String = GetContextParameter("password")
        ' The service runs under the user account only when both username and password are
        ' non-empty.
        If u <> "" And p <> "" Then
            ServiceProcessInstaller1.Account = ServiceAccount.User
            ServiceProcessInstaller1.Username = u
            ServiceProcessInstaller1.Password = p
            Exit Sub
        End If
        ' Every other case, including only one of the two being given, falls back to the local
        ' system account.
        ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
