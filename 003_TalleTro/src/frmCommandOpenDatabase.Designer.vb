<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandOpenDatabase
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
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents picHandle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents navDatabase As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageDatabaseODBC As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDatabaseSQLserver As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDatabaseOracle As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDatabaseMDB As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtODBCdatabase As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtODBCpassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtODBCusername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbDSN As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkSQLserverPersist As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSQLserverUseLogon As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLpassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLusername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLcatalog As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSQLserver As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkMicrosoftOracleODBC As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblOraclePassword As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOraclePassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblOracleUsername As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOracleUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOracleDatasource As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picODBCdatabase As System.Windows.Forms.PictureBox
    Friend WithEvents picODBCpassword As System.Windows.Forms.PictureBox
    Friend WithEvents picODBCusername As System.Windows.Forms.PictureBox
    Friend WithEvents picODBCdsn As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseMDB As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMDB As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSQLpassword As System.Windows.Forms.PictureBox
    Friend WithEvents picSQLusername As System.Windows.Forms.PictureBox
    Friend WithEvents picSQLdatabase As System.Windows.Forms.PictureBox
    Friend WithEvents picSQLserver As System.Windows.Forms.PictureBox
    Friend WithEvents picOraclePassword As System.Windows.Forms.PictureBox
    Friend WithEvents picOracleUsername As System.Windows.Forms.PictureBox
    Friend WithEvents picOracleDatasource As System.Windows.Forms.PictureBox
    Friend WithEvents picMDB As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtQueryTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtConnectionTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDescription As System.Windows.Forms.PictureBox
    Friend WithEvents panelOptions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picQueryTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents picConnectionTimeout As System.Windows.Forms.PictureBox
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageMain As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageOther As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picOther As System.Windows.Forms.PictureBox
    Friend WithEvents lbl2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOther As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkOracleTrusted As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pageDatabaseText As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbTextSchemaEntry As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picSchemaFolder As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseTextfile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSchemaFolder As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdSchemaProperties As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pageDatabaseXML As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picXML As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseXML As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtXML As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents pageDatabaseMySQL As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picMysqlPassword As System.Windows.Forms.PictureBox
    Friend WithEvents picMysqlUsername As System.Windows.Forms.PictureBox
    Friend WithEvents picMysqlDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents picMysqlServer As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMysqlPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel21 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMysqlUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel22 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMysqlDatabase As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel23 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMysqlServer As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents pageDatabaseOLEDB As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picOLEDBconnectstring As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel24 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOLEDBconnectstring As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel25 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkOracleODP As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkXMLhorizontal As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents DataSet1 As DataSet
    Friend WithEvents tblRows As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
End Class
