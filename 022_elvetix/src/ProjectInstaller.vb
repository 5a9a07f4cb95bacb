Imports System.ComponentModel
Imports System.Configuration.Install

<RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' Any failure, including a key not passed on the command line, yields an empty string instead
    ''' of an exception.
    ''' </summary>
    Private Function GetContextParameter(ByVal myKey As String) As String
        Try
            GetContextParameter = Context.Parameters(myKey).ToString
        Catch ex As Exception
            GetContextParameter = ""
        End Try
    End Function

    ''' <summary>
    ''' Runs before the child installers install, so the account chosen here is the one they
    ''' register.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)
        ' Specify Windows logon account if username & password is present
        Dim myUsername, myPassword As String
        myUsername = GetContextParameter("username")
        myPassword = GetContextParameter("password")
        ' Both values must be non-empty; a username without a password falls back to LocalSystem.
        If Not myUsername = "" And Not myPassword = "" Then
            ' Username and Password are used only when Account is User.
            Me.ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            Me.ServiceProcessInstaller1.Username = myUsername
            Me.ServiceProcessInstaller1.Password = myPassword
        Else
            Me.ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #13"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #13"
        Me.ServiceInstaller1.ServiceName = "elvetix"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller
End Class
