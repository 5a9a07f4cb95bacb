Imports ComponentOwl.BetterListView
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.ComponentModel

Imports ObterelClient.Scheduler
Imports System.Xml.Serialization
Imports ComponentFactory.Krypton.Toolkit
Imports System.Threading
Imports System.Runtime.CompilerServices
Imports ObterelClient.Rendering


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Container-held components are released only on an explicit Dispose, not from
        ' finalization; components stays Nothing when the form holds none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs even when disposing is False, so the base form can release its window handle and
        ' controls on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields stay Nothing until assigned. Once a control is stored in one, any
    ''' Handles clause in the class that names that field is attached to it. Assigning a different
    ''' instance moves those handlers to the new object, so a control replaced at run time keeps its
    ''' events wired.
    ''' </summary>
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuStartAll As ToolStripMenuItem
    Friend WithEvents mnuStopAll As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuRestartAll As ToolStripMenuItem
    Friend WithEvents cmdClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    ''' <summary>
    ''' A ContextMenuStrip opens only when a control's ContextMenuStrip property points at it or
    ''' when its Show method is called. The ToolStripMenuItem fields after it raise Click through
    ''' WithEvents in the same way as the main menu items.
    ''' </summary>
    Friend WithEvents cmServices As ContextMenuStrip
    Friend WithEvents mnuServiceStart As ToolStripMenuItem
    Friend WithEvents mnuServiceStop As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuServiceRestart As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuServiceChangeDescription As ToolStripMenuItem
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its
    ''' handlers may touch controls without Invoke. A long-running handler freezes the form and
    ''' delays further ticks.
    ''' </summary>
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As StatusStrip
    ''' <summary>
    ''' Text assigned to this label shows in the StatusStrip along the bottom edge of the form.
    ''' </summary>
    Friend WithEvents stLabel As ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsRefresh As ToolStripButton
    Friend WithEvents imList As ImageList
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents mnuOptionsClose As ToolStripMenuItem
    ''' <summary>
    ''' Like tmrTimeout, this timer ticks only while Enabled is True and the form's message loop is
    ''' running. Interval is in milliseconds, so a value of 1000 gives about one tick per second.
    ''' </summary>
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tblMain As TableLayoutPanel
    Friend WithEvents list2 As myWorkflowView
    Friend WithEvents BetterListViewColumnHeader3 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader4 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents list3 As myWorkflowView
    Friend WithEvents BetterListViewColumnHeader5 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader6 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents list1 As myWorkflowView
    Friend WithEvents BetterListViewColumnHeader1 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader2 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents mnuHideDisabled As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents splitMain As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    ''' <summary>
    ''' HtmlPanel renders the HTML markup assigned to its Text property, so content shown here is
    ''' built as markup rather than added as child controls.
    ''' </summary>
    Friend WithEvents myHTML As TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel
    Friend WithEvents tsLogging As ToolStripButton
    Friend WithEvents myHeader As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents mnuStopAllDaemonsIdle As ToolStripMenuItem
    Friend WithEvents mnuServiceStopWhenIdle As ToolStripMenuItem
    Friend WithEvents mnuServiceRestartIdle As ToolStripMenuItem
    Friend WithEvents mnuRestartAllIdle As ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares Private fields; until assigned they hold False, 0 or Nothing.
    ''' </summary>
    Dim bQuiet As Boolean

End Class
