' Holds the designer-side half of a dialog form: it declares the form's controls and its disposal
' logic. The controls fall into groups named for navigator pages covering the server login, the
' source folder and file pattern, connection options, a proxy and security, with OK and Cancel
' buttons alongside. Every control is a Friend WithEvents field, so the form's other partial half
' can attach handlers through Handles clauses and read the entered values. Dispose releases the
' components container before handing over to the base form.
Imports ArxOne.Ftp
Imports ArxOne.Ftp.ProxySocket
Imports MindFusion.Common
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports System.Security.Cryptography
Imports ComponentFactory.Krypton.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommandFTPlist
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' None of these fields has an initializer, so each one is Nothing until assigned. Because they
    ''' are declared WithEvents, assigning a new instance later moves any Handles-clause event
    ''' handlers onto that instance.
    ''' </summary>
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageFTPserver As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' The port is held as free text, like the timeout and proxy port entries, so the code that
    ''' reads it has to convert the text to a number itself.
    ''' </summary>
    Friend WithEvents txtPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPort As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHostname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picHostname As System.Windows.Forms.PictureBox
    Friend WithEvents pageSource As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSearchPattern As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSearchPattern As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents pageOptions As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageProxy As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkSecurePassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents chkPassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblProxyPassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyPassword As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyUsername As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyPort As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyPort As System.Windows.Forms.PictureBox
    Friend WithEvents lblProxyHost As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtProxyHost As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picProxyHost As System.Windows.Forms.PictureBox
    Friend WithEvents cmbProxyType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' A Windows Forms ErrorProvider shows an error icon beside a control once SetError is called
    ''' for that control with non-empty text. Calling it again with empty text removes the icon.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents pageSecurity As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents panelSecurity As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdSelectCertificate As ComponentFactory.Krypton.Toolkit.KryptonButton

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A disposing value of True comes from an explicit Dispose call, while False comes from
        ' the finalizer, where other managed objects may already have been finalized. The
        ' container is therefore disposed only in the first case. The Nothing check covers a form
        ' whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, so the base Form always releases its window handle and child
        ' controls even when the container was skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
