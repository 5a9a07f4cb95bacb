Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.ServiceProcess

<RunInstaller(True)> Public Class ProjectInstaller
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
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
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
        Me.ServiceInstaller1.Description = "Obterel Daemon #04"
        Me.ServiceInstaller1.DisplayName = "Obterel Daemon #04"
        Me.ServiceInstaller1.ServiceName = "quavinor4"
        Me.ServiceInstaller1.ServicesDependedOn = New String() {"RpcSs", "LanmanWorkstation"}
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstaller1, Me.ServiceInstaller1})

    End Sub
    Friend WithEvents ServiceProcessInstaller1 As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstaller1 As System.ServiceProcess.ServiceInstaller

  ''' <summary>
  ''' A missing key gives Nothing, so ToString throws and the catch returns "". Callers therefore
  ''' cannot tell an absent parameter from an empty one.
  ''' </summary>
  Private Function GetContextParameter(myKey As String) As String
    Try
      Return Me.Context.Parameters(myKey).ToString
    Catch ex As Exception
      Return ""
    End Try
  End Function

  ''' <summary>
  ''' This runs before the child installers register the service, so the account chosen here is the
  ''' one that gets installed.
  ''' </summary>
  Protected Overrides Sub OnBeforeInstall(savedState As System.Collections.IDictionary)
    MyBase.OnBeforeInstall(savedState)
    Dim myAccUsername As String = GetContextParameter("username")
    Dim myAccPassword As String = GetContextParameter("password")

    ' Both values must be non-empty. A user name given without a password falls back to
    ' LocalSystem.
    If myAccUsername <> "" And myAccPassword <> "" Then
      Me.ServiceProcessInstaller1.Account = ServiceAccount.User
      Me.ServiceProcessInstaller1.Username = myAccUsername
      Me.ServiceProcessInstaller1.Password = myAccPassword
    Else
      Me.ServiceProcessInstaller1.Account = ServiceAccount.LocalSystem
    End If
  End Sub

  Public Sub New()
    MyBase.New()

    'This call is required by the Component Designer.
    InitializeComponent()

    'Add initialization code after the call to InitializeComponent

  End Sub

End Class
