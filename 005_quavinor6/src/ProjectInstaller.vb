Imports System.Configuration.Install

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
        Me.ServiceInstaller1.Description = "Obterel Daemon #06"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #06"
        Me.ServiceInstaller1.ServiceName = "quavinor6"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub

    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

    ' ==============================================================
    'Here are the functions to use receiving a parameter from the commandline to the service installer.
    Private Function GetContextParameter(ByVal myKey As String) As String
        Dim sValue As String
        Try
            ' A key missing from the command line gives Nothing here, and ToString then throws, so
            ' any absent parameter comes back as an empty string.
            sValue = Context.Parameters.Item(myKey).ToString
        Catch ex As Exception
            sValue = ""
        End Try
        Return sValue
    End Function

    ''' <summary>
    ''' This runs before the service is registered, so the account chosen here replaces the
    ''' LocalSystem default set in InitializeComponent.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        Dim sUsername As String = GetContextParameter("username")
        Dim sPassword As String = GetContextParameter("password")

        ' Both values must be non-empty to use the user account. A username without a password, or
        ' the reverse, falls back to LocalSystem.
        If (sUsername <> "" And sPassword <> "") Then
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.User
            ServiceProcessInstaller1.Username = sUsername
            ServiceProcessInstaller1.Password = sPassword
        Else
            ServiceProcessInstaller1.Account = ServiceProcess.ServiceAccount.LocalSystem
        End If

    End Sub
    ' ==============================================================

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

End Class
