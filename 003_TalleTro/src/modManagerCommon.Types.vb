' Small data types shared across the manager: image and name properties for categories, a tracker
' that marks unsaved edits with an asterisk in the main window, property-grid holders for
' commands, triggers and comment boxes, and plain field classes for a trigger and for a user's
' rights. myDocument is the only type with behaviour. Changed or SharedChanged set its flags and
' mark frmMain's title and status label, Reset removes both marks, and isChanged reports either
' flag. Option Strict Off allows late binding and implicit conversions in this file.
Option Strict Off
Option Explicit On

Imports System.ServiceProcess
Imports System.Management
Imports GemBox.Spreadsheet
Imports ComponentOwl.BetterListView
Imports System.Xml.XPath
Imports System.Data.OleDb

Partial Module modManagerCommon

    Friend Partial Class clsCategory

        Public Property IconSmall() As System.Drawing.Image
            Get
                Return lIconSmall
            End Get
            Set(ByVal value As System.Drawing.Image)
                lIconSmall = value
            End Set
        End Property
        Public Property IconSmallClosed() As System.Drawing.Image
            Get
                Return lIconSmallClosed
            End Get
            Set(ByVal value As System.Drawing.Image)
                lIconSmallClosed = value
            End Set
        End Property
        Public Property IconLarge() As System.Drawing.Image
            Get
                Return lIconLarge
            End Get
            Set(ByVal value As System.Drawing.Image)
                lIconLarge = value
            End Set
        End Property
        Public Property CategoryName() As String
            Get
                Return lCategoryName
            End Get
            Set(ByVal Value As String)
                lCategoryName = Value
            End Set
        End Property
    End Class


    Public Class myDocument
        Private lChanged As Boolean = False
        Private lSharedChanged As Boolean = False

        ''' <summary>
        ''' Records a change only while the Save menu item is enabled, so edits made when saving is
        ''' unavailable leave the flag unset. The status label gets a bare "*" and the window title
        ''' gets " *", each only if its text does not already end in "*", so repeated calls add a
        ''' single marker. An empty text makes Substring throw; the empty Catch swallows that and
        ''' lChanged stays False.
        ''' </summary>
        Friend Sub Changed()
            Try
                If frmMain.mnuFileSave.Enabled = True Then
                    If frmMain.tsMainLabel.Text.Substring(frmMain.tsMainLabel.Text.Length - 1, 1) <> "*" Then
                        frmMain.tsMainLabel.Text += "*"
                    End If
                    If frmMain.Text.Substring(frmMain.Text.Length - 1, 1) <> "*" Then
                        frmMain.Text += " *"
                    End If
                    lChanged = True
                End If
            Catch ex As Exception

            End Try

        End Sub
        ''' <summary>
        ''' Marks the window the same way as Changed but sets the separate shared flag, so callers
        ''' can tell shared edits apart through isSharedChanged.
        ''' </summary>
        Friend Sub SharedChanged()
            Try
                If frmMain.mnuFileSave.Enabled = True Then
                    If frmMain.tsMainLabel.Text.Substring(frmMain.tsMainLabel.Text.Length - 1, 1) <> "*" Then frmMain.tsMainLabel.Text += "*"
                    If frmMain.Text.Substring(frmMain.Text.Length - 1, 1) <> "*" Then frmMain.Text += " *"
                    lSharedChanged = True
                End If
            Catch ex As Exception

            End Try

        End Sub
        ''' <summary>
        ''' Strips one character from the label but two from the title, matching the " *" that
        ''' Changed appends; for example, "Config *" becomes "Config". The Finally clears both flags
        ''' even when the text cannot be trimmed.
        ''' </summary>
        Friend Sub Reset()
            Try
                If frmMain.tsMainLabel.Text.Substring(frmMain.tsMainLabel.Text.Length - 1, 1) = "*" Then
                    frmMain.tsMainLabel.Text = frmMain.tsMainLabel.Text.Substring(0, frmMain.tsMainLabel.Text.Length - 1)
                End If
                If frmMain.Text.Substring(frmMain.Text.Length - 1, 1) = "*" Then
                    frmMain.Text = frmMain.Text.Substring(0, frmMain.Text.Length - 2)
                End If
            Catch ex As Exception
            Finally
                lChanged = False
                lSharedChanged = False
            End Try
        End Sub
        ''' <summary>
        ''' True when either a local or a shared change is pending since the last Reset.
        ''' </summary>
        Public Function isChanged() As Boolean
            If lChanged = True Or lSharedChanged = True Then
                isChanged = True
            Else
                isChanged = False
            End If
        End Function
        Friend ReadOnly Property isSharedChanged() As Boolean
            Get
                isSharedChanged = lSharedChanged
            End Get
        End Property
    End Class

    Friend Enum UserDefType
        optLocal = 1
        optShared = 2
    End Enum

    Private Enum iconType
        TriggerSmall = 1
        TriggerLarge = 3
        Other = 4
    End Enum

    Friend Class CommandProps
        ''' <summary>
        ''' The Category and Description attributes group and caption the property when the object
        ''' is shown in a property grid.
        ''' </summary>
        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The settings of the command.")> _
        Public Property Settings As String()
    End Class

    Friend Class TriggerProps
        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The settings of the trigger.")> _
        Public Property Settings As String()
    End Class

    Friend Class CommentProps
        ''' <summary>
        ''' Backing fields for the two alignment properties; Text and Color are auto-implemented.
        ''' </summary>
        Private _Horizontal As enumHorizontal
        Private _Vertical As enumVertical

        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The text of the commentbox.")> _
        Public Property Text As String()

        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The horizontal alignment of the text.")> _
        Public Property TextAlignHorizontal As enumHorizontal
            Get
                Return _Horizontal
            End Get
            Set(ByVal value As enumHorizontal)
                _Horizontal = value
            End Set
        End Property
        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The vertical alignment of the text.")> _
        Public Property TextAlignVertical As enumVertical
            Get
                Return _Vertical
            End Get
            Set(ByVal value As enumVertical)
                _Vertical = value
            End Set
        End Property

        <System.ComponentModel.Category("Properties")> _
        <System.ComponentModel.Description("The color of the commentbox.")> _
        Public Property Color As enumColor

        Friend Enum enumHorizontal
            Left
            Right
            Center
        End Enum
        Friend Enum enumVertical
            Top
            Bottom
            Center
        End Enum
        Friend Enum enumColor
            Blue
            Gray
            Green
            Red
            Yellow
        End Enum
    End Class

    ''' <summary>
    ''' ComVisible(False) keeps this class out of any COM type library, even if the assembly exposes
    ''' other types to COM.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False)>
    Friend Class clsTrigger
        Public isInternal As Boolean = False
        Public Registered As Boolean = False
        Public TriggerImageSmall As System.Drawing.Image
        Public TriggerImageLarge As System.Drawing.Image
        Public Author As String = ""
        Public Info As String = ""
        Public Version As String = ""
        Public Control As Object
        Public Name As String = ""
    End Class

    ''' <summary>
    ''' Every permission flag starts False. Administrator has no initializer but also defaults to
    ''' False, so a new instance grants nothing until its fields are set.
    ''' </summary>
    Friend Class clsUserRights
        Public Enabled As Boolean = False
        Public Password As String = ""
        Public Username As String = ""
        Public Description As String = ""
        Public ChangePassword As Boolean = False
        Public Administrator As Boolean
        Public ManageAccounts As Boolean = False
        Public SaveConfiguration As Boolean = False
        Public ManageServices As Boolean = False
        Public QueryDatabase As Boolean = False
        Public CreateWorkflows As Boolean = False
        Public DeleteWorkflows As Boolean = False
        Public EditVariables As Boolean = False
        Public ViewVariables As Boolean = False
        Public AuthorizedDaemons As String = ""
        Public AuthorizedServers As String = ""
        Public MultiInstance As Boolean = False
        Public ViewSharedVariables As Boolean = False
        Public ManageDatabases As Boolean = False
    End Class

End Module

Module modSetConnect

    Public MAINKEY As String = ""
    Public DBKEY As String = ""

    Public hidePlugins As String = "*"

End Module
