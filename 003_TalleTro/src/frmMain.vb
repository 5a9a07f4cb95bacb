' Declares the main window's controls and part of its private state as a designer-generated
' partial class of a Windows Forms form, so every field here is visible to the other parts of
' frmMain. The controls are Krypton and standard WinForms items: menus, status labels, a timer,
' settings fields for a mail server, a plugin search toolbar, and a credentials grid with its
' DataTable and DataColumn objects. Alongside them sit fields for paste offsets, saved row values,
' list and diagram selection, a remote-control service reference and a palette. A user32 import
' reads the time of the last keyboard or mouse input so idle time can be measured.
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentOwl.BetterListView
Imports System.IO.Compression
Imports System.Threading
Imports System.Xml.XPath
Imports System.Security.AccessControl
Imports TheArtOfDev.HtmlRenderer
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Windows.Forms.ToolStripItemClickedEventArgs
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Workspace
Imports ComponentFactory.Krypton.Docking
Imports ComponentFactory.Krypton.Toolkit.KryptonManager
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the form designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared Friend WithEvents, so methods can attach to their events with Handles
    ''' clauses, and those handlers move to any new object assigned to the field.
    ''' </summary>
    Friend WithEvents mnuOptionsChat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMainTransactions As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly without Invoke, but a slow handler stalls the window.
    ''' </summary>
    Friend WithEvents tmrTransactions As System.Windows.Forms.Timer
    Friend WithEvents cmbDebugLogging As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel40 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents mnuFileSaveAsOld As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveSharedOld As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAutoStartServices As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pageListCredentials As ComponentFactory.Krypton.Navigator.KryptonPage
    ''' <summary>
    ''' The credentials table and the DataColumn fields below it are separate designer objects; a
    ''' column belongs to the table only once it is added to that table's Columns collection.
    ''' </summary>
    Friend WithEvents dtCredentials As System.Data.DataTable
    Friend WithEvents DataColumn18 As System.Data.DataColumn
    Friend WithEvents DataColumn19 As System.Data.DataColumn
    Friend WithEvents DataColumn20 As System.Data.DataColumn
    Friend WithEvents DataColumn21 As System.Data.DataColumn
    Friend WithEvents DataColumn22 As System.Data.DataColumn
    ''' <summary>
    ''' KryptonDataGridView is the Krypton-styled DataGridView, so it has the standard DataSource
    ''' and column model.
    ''' </summary>
    Friend WithEvents gridCredentials As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents DataColumn23 As System.Data.DataColumn
    Friend WithEvents mnuFileSaveSharedIni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KryptonLabel47 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel46 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMailServer1Timeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkMailServer1SSL As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel45 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMailServer1Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel44 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMailServer1Username As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel43 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMailServer1Port As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel42 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMailServer1Name As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel41 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel48 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkAutoTracking As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel49 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' The panel holds the ToolStrip with the plugin search box and its button below, so hiding the
    ''' panel hides the whole search bar.
    ''' </summary>
    Friend WithEvents panelPluginFind As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsPluginFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPluginDoFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumn24 As System.Data.DataColumn
    Friend WithEvents DataColumn26 As System.Data.DataColumn
    Friend WithEvents colSharedName As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents colSharedValue As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    ''' <summary>
    ''' This grid column is the stock WinForms combo box column, not a Krypton one, so it is drawn
    ''' in the system style.
    ''' </summary>
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column1 As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents varLastUpdate As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents DataColumn27 As System.Data.DataColumn
    ''' <summary>
    ''' tsRemoteConnect is typed as a ToolStripSeparator, so it draws a divider and carries no text
    ''' or click action of its own.
    ''' </summary>
    Friend WithEvents tsRemoteConnect As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdRemoteControlViewPassword As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmWorkflowsDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' These six stock grid columns hold a UNC path, drive letter, username, password, shared flag
    ''' and daemons value. A combo box column rejects a cell value that is not in its item list and
    ''' raises the grid's DataError event.
    ''' </summary>
    Friend WithEvents colUNCpath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDriveLetter As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colUsername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colShared As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDaemons As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IconThemeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TriggersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The eight trigger colour items from here on match the eight plugin colour items that follow,
    ''' one for each of the same colour choices.
    ''' </summary>
    Friend WithEvents mnuTriggerColorDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorGrey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorFlatRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorFlatGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTriggerColorFlatBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PluginsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Same colour set as the trigger menu above, in the same order, kept as separate items so each
    ''' menu holds its own checked state.
    ''' </summary>
    Friend WithEvents mnuPluginColorDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorGrey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorFlatRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorFlatGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPluginColorFlatBlue As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Declared without an As clause, so the field is Object and any member access on it is
    ''' late-bound.
    ''' </summary>
    Dim nodeDestination
    ''' <summary>
    ''' In VB.NET the As clause applies to both names, so pasteDX and pasteDY are both Integer and
    ''' start at 0.
    ''' </summary>
    Dim pasteDX, pasteDY As Integer
    ''' <summary>
    ''' Class-level Strings start as Nothing, not an empty string, until something assigns them.
    ''' </summary>
    Private rowVariableSave As String
    Private rowGroupSave As String

    ''' <summary>
    ''' Friend, so other types in the assembly can read or set the previously selected list item.
    ''' </summary>
    Friend prevSelItem As BetterListViewItem
    ''' <summary>
    ''' Typed by full namespace because MindFusion is not in the Imports list above, and it stays
    ''' Nothing until a shape is assigned.
    ''' </summary>
    Friend selectedShape As MindFusion.Diagramming.ShapeNode

    ' Timeout
    Private iTimeout As Integer

    ''' <summary>
    ''' Held as the service contract interface, so calls go through whatever proxy or object is
    ''' assigned, and the field is Nothing until then.
    ''' </summary>
    Friend server As wcfRemoteControl.IwcfRemoteControl
    ''' <summary>
    ''' Friend Integer, starting at 0 until it is assigned.
    ''' </summary>
    Friend serverNumDaemons As Integer

    'Credential connections

    'Log viewer
    Friend WithEvents myView As myWorkflowView
    ''' <summary>
    ''' Dim at class level means Private, so only frmMain's own code can reach this palette.
    ''' </summary>
    Dim myPalette As KryptonPalette

    ' Drag and drop order
    Dim lastParentItem As BetterListViewItem

    ' Threading - background task monitor and workflow status refresh

    ' Threading - log viewer and background logging update

    ' Pool related stuff
    Dim listWidth As Integer

    ' Get last user action, elapsed time for timeouts...
    <StructLayout(LayoutKind.Sequential)> Structure tagLASTINPUTINFO
        ''' <summary>
        ''' cbSize has to be set to the structure's size, 8 bytes for the two UInt32 fields, before
        ''' the call, or GetLastInputInfo fails. Sequential layout keeps the fields in the order the
        ''' native structure expects.
        ''' </summary>
        Public cbSize As UInt32
        ''' <summary>
        ''' Receives the system tick count, in milliseconds, of the last input event. For example,
        ''' 100000 read while the tick count is 160000 means 60 seconds without input, and the
        ''' UInt32 count wraps after about 49.7 days.
        ''' </summary>
        Public dwTime As UInt32
    End Structure
    ''' <summary>
    ''' ByRef passes the structure by address so the API can write dwTime back into it. On failure
    ''' it returns False, and SetLastError lets Marshal.GetLastWin32Error report the cause.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetLastInputInfo", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> Private Shared Function GetLastInputInfo(ByRef plii As tagLASTINPUTINFO) As Boolean
    End Function

End Class
