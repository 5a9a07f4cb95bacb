Partial Class frmCommandFTP
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtRenameSource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRenameSource As System.Windows.Forms.PictureBox
    Friend WithEvents picIconRename As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pageCommand As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconCommand As System.Windows.Forms.PictureBox
    Friend WithEvents gridCommands As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents chkRename As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTempfilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTempfilename As System.Windows.Forms.PictureBox
    Friend WithEvents chkGenerateTemp As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelUpload As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chkSkipExisting As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblMask As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUploadMask As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUploadMask As System.Windows.Forms.PictureBox
    Friend WithEvents chkUploadMulti As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdirUpload As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkRemoveDir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblPrecommand As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPreCommand As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPreCommand As System.Windows.Forms.PictureBox
    Friend WithEvents cmbCharSet As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lblCharSet As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents dsCommands As System.Data.DataSet
    Friend WithEvents tableCommands As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents tableVariables As System.Data.DataTable
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents colCommand As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colModifier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVariable As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents pageQuickDownload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkQuickDownloadOverwrite As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtQuickDownloadDestinationFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picQuickDownloadDestinationFile As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtQuickDownloadKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picQuickDownloadKey As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseQuickDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkQuickDownloadDeleteSource As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkQDremoveEmptyDirs As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbQDtransferMode As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel24 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
