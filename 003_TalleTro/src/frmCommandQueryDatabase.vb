' A designer-generated partial form class that holds a database query dialog's controls and a few
' private fields for its state. Dispose releases the designer's component container before the
' base form is disposed. The controls include Krypton buttons, labels, combo boxes and navigators,
' two SyntaxEditor text areas, a preview data grid with its own tool strip, four context menus
' that each hold one menu item, a status strip, split containers and XML/JSON check boxes. Four
' private fields at the end are declared here but not used in this file; they start out empty.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports GdPicture


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommandQueryDatabase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips disposal when components was never created, which leaves it Nothing.
        ' When disposing is False the call comes from the finalizer, and managed objects such as
        ' the container must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's child controls and window handle are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets methods that use Handles clauses attach to their
    ''' events. Assigning a new control to one of these fields moves those handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmbFunctions As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageQuery As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pagePreview As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picQuery As System.Windows.Forms.PictureBox
    Friend WithEvents txtQuery As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents gridPreview As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    ''' <summary>
    ''' An ErrorProvider shows an error icon next to a control only after SetError is called with a
    ''' non-empty message for that control.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbQueries As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents tsPreview As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdGetDatabaseInfo As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sbInfo As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Each context menu here is paired with the one menu item declared right after it, so the four
    ''' menus follow a matching pattern.
    ''' </summary>
    Friend WithEvents cmStatements As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddToQueryStatements As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTables As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddToQueryTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddToQueryColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmFunctions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddToQueryFunctions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsQuery As System.Windows.Forms.ToolStrip
    Friend WithEvents tsQueryUppercase As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsQueryLowercase As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPreviewRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPreviewMoveToFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPreviewMoveToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsPreviewInfo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblDestination As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDestination As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDestination As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents navInteractive As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    ''' <summary>
    ''' This second SyntaxEditor is a separate instance from txtQuery, so text typed in one does not
    ''' appear in the other.
    ''' </summary>
    Friend WithEvents txtInteractive As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents cmdRunQuery As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picSave2Handle As PictureBox
    Friend WithEvents chkSave2Handle As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtSave2Handle As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents splitBatch As SplitContainer
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents lblFunctionDescription As Label
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents chkXML As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkJSON As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

    ''' <summary>
    ''' This is a Visual Basic Collection, so its indexes start at 1, not 0. It stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private FunctionDescription As Collection
    ''' <summary>
    ''' These two String fields start as Nothing rather than an empty string. Any code that reads
    ''' them before they are set must allow for that.
    ''' </summary>
    Private lQuery As String
    Private lastQuery As String

    ''' <summary>
    ''' This holds a single clsDBpreset reference for the form and starts as Nothing until it is
    ''' assigned.
    ''' </summary>
    Private lPreset As clsDBpreset

End Class
