Imports System.ServiceProcess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD5
    Inherits System.ServiceProcess.ServiceBase

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The start arguments are not passed on to the shared routine.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)

        modCommonDaemons.Service_OnStart()

    End Sub

    Protected Overrides Sub OnStop()

        modCommonDaemons.Service_OnStop()

    End Sub

    ''' <summary>
    ''' Called only because InitializeComponent sets CanShutdown to True. It hands system shutdown
    ''' to the shared routines.
    ''' </summary>
    Protected Overrides Sub OnShutdown()

        modCommonDaemons.Service_OnShutdown()

    End Sub

    'UserService overrides dispose to clean up the component list.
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

    <MTAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Shared Sub Main()
        ' Blocks until the service stops. The ServiceName set below must match the installer's
        ' ServiceName.
        ServiceBase.Run(New serviceFSTD5)
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CanShutdown = True
        Me.ServiceName = "ixtetia"
    End Sub

End Class
