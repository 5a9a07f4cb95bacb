Imports pluginCore.cStringFunc
Imports triggerMailOnServer
Imports pluginCore
Imports System.Threading.Thread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class serviceFSTD11
    Inherits System.ServiceProcess.ServiceBase

    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Fügen Sie hier Code ein, um das Starten Ihres Diensts durchzuführen. Die Methode muss festlegen, wann der Dienst funktioniert.
        Service_OnStart()

    End Sub

    Protected Overrides Sub OnStop()
        ' Fügen Sie hier Code für Bereinigungen vor dem Beenden ein, die zum Verlust von Daten führen könnten.
        Service_OnStop()

    End Sub

    ''' <summary>
    ''' Called only when CanShutdown is True. On system shutdown OnStop is not called, so shutdown
    ''' cleanup must go through here.
    ''' </summary>
    Protected Overrides Sub OnShutdown()
        Service_OnShutdown()
    End Sub

    'UserService überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    ' Hier ist die Haupteinstiegsposition für den Prozess.
    <STAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' Innerhalb einer Klasse können mehrere Dienste ausgeführt werden.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New serviceFSTD11()}

        ' Blocks until every service in the array has stopped, and works only when the Service
        ' Control Manager starts the process, not from a console.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Wird vom Komponenten-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' 
        ' serviceFSTD
        ' 
        Me.CanShutdown = True
        Me.ServiceName = "dorrivel1"

    End Sub
End Class
