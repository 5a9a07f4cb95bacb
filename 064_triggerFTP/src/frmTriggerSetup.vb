' Declares the controls of the frmTriggerSetup form, as one part of a designer-generated partial
' class. They include Krypton buttons and checked lists, check boxes, a charset combo box, a panel
' of stable-timer controls, a group box of sort-order radio buttons, a Dart FTP component and a
' Boolean flag.
Imports ComponentFactory.Krypton.Toolkit
Imports triggerFTP.frmMain
Imports System.Data.OleDb
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports Dart
Imports Dart.Security
Imports Dart.Security.Cryptography
Imports Microsoft.Win32
Imports nsoftware.SecureBlackbox
Imports Dart.Security.Cryptography.Asn1
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTriggerSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to these controls; assigning a new instance
    ''' to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents cmdDefaultMAC As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkMAC As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonPage6 As ComponentFactory.Krypton.Navigator.KryptonPage
    ''' <summary>
    ''' The toggle and default buttons sit beside chkPK, as cmdDefaultMAC sits beside chkMAC.
    ''' </summary>
    Friend WithEvents cmdTogglePK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdDefaultPK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkPK As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAutoAdjustCiphers As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkHotfolderTrigger As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    ''' <summary>
    ''' The stable-timer check box, label, picture and text box are grouped on this panel, so they
    ''' can be shown, hidden or enabled together through it.
    ''' </summary>
    Friend WithEvents panelStableTimer As System.Windows.Forms.Panel
    Friend WithEvents chkQuickDownloadCheckStable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblQDstable As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picQDstabletimer As System.Windows.Forms.PictureBox
    Friend WithEvents txtQDstabletimer As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblHotfolder As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel21 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbCharset As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkAutoAdjust As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    ''' <summary>
    ''' The six sort radio buttons share this group box as their container, which keeps at most one
    ''' of them checked at a time.
    ''' </summary>
    Friend WithEvents groupSortOrder As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optSortBiggestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortZA As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortAZ As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortSmallesFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortNewestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSortOldestFirst As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picEncoding As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A non-visual FTP component held as a form field; WithEvents lets its events be handled
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents Ftp1 As Dart.Ftp.Ftp

    ''' <summary>
    ''' A plain Friend field, so it starts as False and other code in the assembly can read or set
    ''' it.
    ''' </summary>
    Friend bInit As Boolean

End Class
