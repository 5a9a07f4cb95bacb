#Region "Imports"
Imports System
Imports System.Security
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports pluginSecureFTP.clsMarsUI
Imports ComponentFactory.Krypton.Toolkit
Imports System.Runtime.Serialization.Formatters.Binary
Imports nsoftware.SecureBlackbox
Imports sbSftp = nsoftware.SecureBlackbox.Sftp
Imports sbSsh = nsoftware.SecureBlackbox.Ssh
#End Region


Partial Friend Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control is read or changed, so setup code belongs
    ''' after that call and not above it.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
