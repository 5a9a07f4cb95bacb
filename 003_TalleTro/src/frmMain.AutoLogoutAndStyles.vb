' Watches for user inactivity and loads extra menu styles from a file. The auto-logout timer asks
' Windows for the time of the last input and works out how many whole minutes the user has been
' idle. When that reaches INACTIVITY_LOGOUT, it pauses the log and status timers, shows a
' ten-second warning, and checks the idle time again. It then either resets gDocument and closes
' the form, or resumes the timers. The styles code fills a submenu from styles.dat, and each
' entry's click applies that style by name.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports ComponentFactory.Krypton.Toolkit
Imports System.ServiceModel
Imports MindFusion.Diagramming.WinForms
Imports System.Text
Imports System.Drawing
Imports MindFusion.Diagramming

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub tmrAutoLogout_Tick(sender As Object, e As EventArgs) Handles tmrAutoLogout.Tick
        Try
            'if user inactivity INACTIVITY_LOGOUT (check every frmMain.tmrAutoLogout.Interval)
            Dim lastinputinfo As tagLASTINPUTINFO = New tagLASTINPUTINFO
            ' cbSize must hold the structure size before GetLastInputInfo is called; the call then
            ' fills dwTime with the tick count of the last keyboard or mouse input.
            lastinputinfo.cbSize = CType(Marshal.SizeOf(lastinputinfo), UInteger)
            lastinputinfo.dwTime = 0
            If GetLastInputInfo(lastinputinfo) Then
                Dim systimenow As Int32 = Environment.TickCount
                Dim idletime As Int32 = systimenow - lastinputinfo.dwTime
                ' Idle time is in milliseconds, so dividing by 60000 and truncating with Int gives
                ' whole minutes: 899999 ms counts as 14 and 900000 ms as 15.
                If Int(idletime / 1000 / 60) >= INACTIVITY_LOGOUT Then
                    'inactivity...
                    tmrAutoLogout.Enabled = False
                    tmrLogRefresh.Enabled = False
                    tmrStatusRefresh.Enabled = False
                    ' Saved so the queue timer returns to the state it had before the warning.
                    Dim queueTimerEnabled As Boolean = tmrQueueInfo.Enabled

                    frmMessage.lbMessage.Text = "Inactivity shutdown in 10 seconds..."
                    frmMessage.Show()
                    frmMessage.Refresh()
                    ' Sleep blocks the UI thread for the whole warning; the Refresh above lets the
                    ' message paint first.
                    Thread.Sleep(10000)
                    frmMessage.Close()

                    ' The idle time is read again, so any input during the warning cancels the
                    ' logout.
                    lastinputinfo = New tagLASTINPUTINFO
                    lastinputinfo.cbSize = CType(Marshal.SizeOf(lastinputinfo), UInteger)
                    lastinputinfo.dwTime = 0
                    If GetLastInputInfo(lastinputinfo) Then
                        systimenow = Environment.TickCount
                        idletime = systimenow - lastinputinfo.dwTime
                    End If

                    If Int(idletime / 1000 / 60) >= INACTIVITY_LOGOUT Then
                        gDocument.Reset()
                        Me.Close()
                    Else
                        tmrAutoLogout.Enabled = True
                        tmrLogRefresh.Enabled = True
                        tmrStatusRefresh.Enabled = True
                        tmrQueueInfo.Enabled = queueTimerEnabled
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "MOVE Files/Folders"

#End Region


#Region "STYLES"

    Private Sub LoadMoreStyles()

        Try
            Dim ctl As ToolStripMenuItem
            If FileExists(Application.StartupPath & "\styles.dat") Then
                ' The file text is unzipped and split into records on ":::#:::"; the text before
                ' the first ":::@:::" in each record is the style name.
                Dim ctl2 As String() = Split(UnZip(File.ReadAllText(Application.StartupPath & "\styles.dat", System.Text.Encoding.Default), False), ":::#:::")
                For i As Integer = 0 To ctl2.Length - 1
                    Dim ctl3 As String = ctl2(i)
                    ' Records with an empty name, such as one left after a trailing separator, are
                    ' skipped.
                    If Split(ctl3, ":::@:::")(0) <> "" Then
                        ctl = New System.Windows.Forms.ToolStripMenuItem(Split(ctl3, ":::@:::")(0))
                        mnuStyleMore.DropDownItems.Add(ctl)
                        AddHandler ctl.Click, AddressOf myStyle_Click
                    End If
                Next
            Else
                ' Without the file, the extra styles submenu is hidden.
                mnuStyleMore.Visible = False
            End If

        Catch ex As Exception
        Finally
        End Try

    End Sub

    Private Sub myStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The menu item's caption is the style name passed to SetMainStyle.
        SetMainStyle(DirectCast(sender, ToolStripMenuItem).Text)

    End Sub

#End Region

End Class
