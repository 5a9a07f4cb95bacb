Imports System.ServiceProcess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD2
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' InitializeComponent sets ServiceName to "quavinor2", which must match the installer's
    ''' ServiceName.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Service_OnStart()
    End Sub

    Protected Overrides Sub OnStop()
        Service_OnStop()
    End Sub

    ''' <summary>
    ''' Called at machine shutdown only because CanShutdown is set True.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        Service_OnShutdown()
    End Sub

#Region " Component Designer generated code "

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

    <System.STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Shared Sub Main()
        ' Run hands this process to the service control manager and returns once the service
        ' stops.
        System.ServiceProcess.ServiceBase.Run(New System.ServiceProcess.ServiceBase() {New serviceFSTD2()})
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'serviceFSTD
        '
        Me.CanShutdown = True
        Me.ServiceName = "quavinor2"

    End Sub

#End Region

End Class
