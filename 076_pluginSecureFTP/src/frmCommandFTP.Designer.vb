<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageFTPserver As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSource As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDestination As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageOptions As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSecurity As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageProxy As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHostname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picHostname As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSearchPattern As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSearchPattern As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationFolder As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationFolder As System.Windows.Forms.PictureBox
    Friend WithEvents chkKeepDirs As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkAutoDelete As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRetries As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRetries As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents chkPassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbTransferMode As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblTransferMode As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkIgnoreName As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIgnoreCA As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbSecurity As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navOverwrite As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents optOverwriteOverwrite As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optOverwriteSkip As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbProxyType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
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
    Friend WithEvents chkProcesAllFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblThrottle2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblThrottle As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtThrottle As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picThrottle As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseLogfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtLogfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picLogfile As System.Windows.Forms.PictureBox
    Friend WithEvents chkCreateLogfile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblStableTime As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStableTime As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picStableTime As System.Windows.Forms.PictureBox
    Friend WithEvents chkCheckStableTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecure As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSelectCertificate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtCertificate As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPort As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPort As System.Windows.Forms.PictureBox
    Friend WithEvents panelSecurity As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents pageSourceUpload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdBrowseSourceUpload As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourceUpload As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSourceUpload As System.Windows.Forms.PictureBox
    Friend WithEvents pageDestinationUpload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationUpload As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationUpload As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecureUpload As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkCreateDirUpload As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel21 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationFilename As System.Windows.Forms.PictureBox
    Friend WithEvents chkSecurePassive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pageRename As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel22 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRenameDestination As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRenameDestination As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel23 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRenameSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRenameSource As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconRename As System.Windows.Forms.PictureBox
    Friend WithEvents chkRename As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTempfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTempfile As System.Windows.Forms.PictureBox
    Friend WithEvents chkGenerateFilename As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkRemoveDir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbCharSet As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optCurrentUser As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbSecurityProtocol As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEncryptData As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSkipExisting As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
