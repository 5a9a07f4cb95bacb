Imports System.ServiceProcess

<System.ComponentModel.RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ServiceProcessInstaller1 = New System.ServiceProcess.ServiceProcessInstaller()
        Me.ServiceInstaller1 = New System.ServiceProcess.ServiceInstaller()
        '
        'ServiceProcessInstaller1
        '
        Me.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstaller1.Password = Nothing
        Me.ServiceProcessInstaller1.Username = Nothing
        '
        'ServiceInstaller1
        '
        Me.ServiceInstaller1.Description = "Obterel Daemon #08"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #08"
        Me.ServiceInstaller1.ServiceName = "quavinor8"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub
    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    Private Function GetContextParameter(myKey As String) As String
        Try
            ' A missing key makes the lookup return Nothing, so ToString throws and the catch
            ' returns an empty string; callers treat "" as not supplied.
            GetContextParameter = Me.Context.Parameters(myKey).ToString()
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    ''' <summary>
    ''' Runs before the service is registered, so the account chosen here replaces the LocalSystem
    ''' default set in InitializeComponent.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        Dim myUser, myPass As String

        myUser = GetContextParameter("username")
        myPass = GetContextParameter("password")

        ' The account switches only when both values are non-empty; a username without a password,
        ' or the reverse, installs under LocalSystem.
        If myUser <> "" And myPass <> "" Then
            ' use the user account
            ServiceProcessInstaller1.Account = ServiceAccount.User
            ServiceProcessInstaller1.Username = myUser
            ServiceProcessInstaller1.Password = myPass
        Else
            ' default to no-user
            ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
        End If

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
