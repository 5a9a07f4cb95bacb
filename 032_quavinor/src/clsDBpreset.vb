''' <summary>
''' Holds one named database connection setting. The *Org fields keep the raw text, and
''' GetPresetDatabase runs each one through CommandInterpreter into its plain counterpart (dbServer,
''' dbDSN and so on) before PresetOpenDatabase copies the values onto a driver object.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsDBpreset

    Public isShared As Boolean = True
    Public dbName As String = ""
    Public dbDescription As String = ""
    Public dbDriver As modDatabaseObjects.DatabaseDriver = modDatabaseObjects.DatabaseDriver.dbNotConfigured
    Public dbServer As String = ""
    Public dbServerOrg As String = ""
    Public dbMDB As String = ""
    Public dbMDBOrg As String = ""
    Public dbDSN As String = ""
    Public dbDSNOrg As String = ""
    Public dbUID As String = ""
    Public dbUIDOrg As String = ""
    Public dbPWD As String = ""
    Public dbPWDOrg As String = ""
    Public dbDB As String = ""
    Public dbDBOrg As String = ""
    ''' <summary>
    ''' Both timeouts are passed unchanged to the driver object's ConnectionTimeout and QueryTimeout
    ''' in PresetOpenDatabase.
    ''' </summary>
    Public dbConnectionTimeout As Integer = 30
    Public dbQueryTimeout As Integer = 300
    Public dbType As String = ""
    ''' <summary>
    ''' PresetOpenDatabase also uses this flag as HorizontalOutput when the driver is dbXML.
    ''' </summary>
    Public dbUseLogonIdentity As Boolean
    Public dbPersistSecurityInfo As Boolean
    Public dbTrustedConnection As Boolean
    Public isUsed As Boolean = False

End Class
