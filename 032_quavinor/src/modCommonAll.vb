' Holds the program-wide state shared by every part of this module: keyed VB collections for
' variables, presets, pools and workflows, registration strings, a set of settings DataTables, and
' four read-only lists that pair algorithm names with integer codes. CommonInit gives each
' settings table its columns and, for the single-record tables, one default row. It has to run
' before any code reads Rows(0) or a named column of those tables. The tables come in general,
' runtime and database sets, and each set has a Triggers twin with the same column names. Some
' twins add those columns in a different order.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports quavinor.clsManageIni
Imports System.ServiceProcess

Partial Module modCommonAll
    '***************************************************************************
    'PURPOSE    :   modCommonAll definitions for FLEXNet Agent 3 and EXPORTER
    '***************************************************************************

    'public constants

    Public Const PWIDENT As String = "_$PW$_"

    ''' <summary>
    ''' Public and mutable with a False default, so any code in the program can change it at
    ''' runtime.
    ''' </summary>
    Public IGNORE_UNHANDLED_EXCEPTION As Boolean = False

    ''' <summary>
    ''' Unlike PWIDENT above, this is a field and not a Const, so other code sees any reassignment
    ''' made after start-up.
    ''' </summary>
    Public MAINEXTRALOG As Integer = &HE0F0

    'public types, variables and objects
    Friend gVariables As New Collection
    ''' <summary>
    ''' gVariables above and the collections below are Microsoft.VisualBasic.Collection objects.
    ''' Their index access starts at 1, not 0, and adding an item under a key already present raises
    ''' an ArgumentException.
    ''' </summary>
    Friend gVariablesShared As New Collection
    Friend gPresetList As New Collection
    Friend gACRlist As New Collection
    Friend gVarGroups As New Collection
    Friend gTriggers As New Collection
    Friend gConversionTables As New Collection

    Friend gInfo As ProductInfo
    ''' <summary>
    ''' regName and the other reg strings have no initializer, so they start as Nothing rather than
    ''' an empty string. Concatenating them with &amp; yields an empty string, but calling a String
    ''' method on them before assignment throws a NullReferenceException.
    ''' </summary>
    Friend regName As String
    Friend regCompany As String
    Friend regMachineInfo As String
    Friend regExpiration As String
    Friend regType As String

    ''' <summary>
    ''' Like the reg strings, dInstance, gInifile and gLastUsedPath are Nothing until some code
    ''' assigns them.
    ''' </summary>
    Friend dInstance As String
    Friend gInifile As String
    Friend gLastUsedPath As String

    ''' <summary>
    ''' An ordinary field with a default of 75, so any code may reassign it.
    ''' </summary>
    Friend MAXDATA As Integer = 75

    ' CONSTANTS
    Friend isDaemon As Boolean = False
    ''' <summary>
    ''' isDaemon above and these fields sit under a CONSTANTS heading but are plain mutable fields.
    ''' They start as False, an empty string, 0 and an empty string, and any code may reassign them.
    ''' </summary>
    Friend gPrimaryServer As String = ""
    Friend gLastAffectedRecordsCount As Integer = 0
    Friend gLastOnlineCheckMessage As String = ""

    Friend globalRuntime As Integer = 0

    Friend gWorkflows As New Collection

    Friend gPools As New Collection
    ''' <summary>
    ''' Starts as Nothing, so code that reads it before a pool has been assigned must test for
    ''' Nothing first.
    ''' </summary>
    Friend gActivePool As clsPool = Nothing

    ''' <summary>
    ''' Built when the module is first touched, because module field initializers run once in the
    ''' module's shared constructor. This happens before CommonInit or any other member runs.
    ''' </summary>
    Friend gConfiguration As New clsConfiguration

    ' XDATASET DEFINITIONS
    ' These datasets represent the XMLData files for the bizScheduler
    Friend gSettings As New DataTable
    ''' <summary>
    ''' gSettings above and these tables are created with no columns and no rows. Until CommonInit
    ''' adds the schema, indexing Rows(0) or a column name on them throws.
    ''' </summary>
    Friend gSettingsRuntime As New DataTable
    Friend gSettingsDB As New DataTable
    Friend gSettingsTriggers As New DataTable
    Friend gSettingsTriggersRuntime As New DataTable
    Friend gSettingsTriggersDB As New DataTable
    Friend gSettingsVariables As New DataTable
    Friend gSettingsVariablesShared As New DataTable
    Friend gSettingsGroups As New DataTable
    Friend gSettingsPresetDatabases As New DataTable
    Friend gCredentials As New Collection
    Friend bRunNowRestart As String = ""

    ''' <summary>
    ''' Despite its name, this is a String field and not a function; reading it returns whatever was
    ''' last assigned.
    ''' </summary>
    Friend GetMachineID As String = ""

    ''' <summary>
    ''' Each entry has the form NAME:code. The integer after the colon is not the array position:
    ''' the first entry has code 1 at index 0. A lookup must therefore split on ':' and use the
    ''' parsed number, not the index.
    ''' </summary>
    Friend ReadOnly KEXlist() As String = {
        "DH_GROUP_EXCHANGE:1", "DH_GROUP:2", "DH_GROUP_14:3", "DH_GROUP_EXCHANGE256:4",
        "RSA1024_SHA1:5", "RSA2048_SHA256:6", "ECDH_NIST_P256:7", "ECDH_NIST_P384:8",
        "ECDH_NIST_P512:9", "ECDH_NIST_K163:10", "ECDH_NIST_P192:11", "ECDH_NIST_P224:12",
        "ECDH_NIST_K233:13", "ECDH_NIST_B233:14", "ECDH_NIST_K283:15", "ECDH_NIST_K409:16",
        "ECDH_NIST_B409:17", "ECDH_NIST_K571:18", "ECDH_CURVE25519:19", "CURVE25519:20",
        "GSS_GROUP_EXCHANGE:21", "GSS_GROUP:22", "GSS_GROUP_14:23"
    }
    ''' <summary>
    ''' Same NAME:code format. The codes start at 0 but skip 14, so from DES:15 onward the array
    ''' index is one less than the code; for example, DES:15 sits at index 14.
    ''' </summary>
    Friend ReadOnly ENClist() As String = {
        "3DES:0", "BLOWFISH:1", "TWOFISH256:2", "TWOFISH192:3", "TWOFISH128:4", "AES256:5",
        "AES192:6", "AES128:7", "SERPENT256:8", "SERPENT192:9", "SERPENT128:10", "ARCFOUR:11",
        "IDEA:12", "CAST128:13", "DES:15", "AES128_CTR:16", "AES192_CTR:17", "AES256_CTR:18",
        "3DES_CTR:19", "BLOWFISH_CTR:20", "TWOFISH128_CTR:21", "TWOFISH192_CTR:22",
        "TWOFISH256_CTR:23", "SERPENT128_CTR:24", "SERPENT192_CTR:25", "SERPENT256_CTR:26",
        "IDEA_CTR:27", "CAST128_CTR:28", "ARCFOUR128:29", "ARCFOUR256:30", "AES128_GCM:31",
        "AES256_GCM:32", "AES128_GCM_OPENSSH:33", "AES256_GCM_OPENSSH:34", "CHACHA20:35",
        "CHACHA20_OPENSSH:36"
    }
    ''' <summary>
    ''' Same NAME:code format. The codes skip 4, so from HMAC_RIPEMD160:5 onward the index is one
    ''' less than the code; that entry sits at index 4.
    ''' </summary>
    Friend ReadOnly MAClist() As String = {
        "HMAC_SHA1:0", "HMAC_SHA1_96:1", "HMAC_MD5:2", "HMAC_MD5_96:3", "HMAC_RIPEMD160:5",
        "HMAC_RIPEMD:6", "HMAC_RIPEMD_OPENSSH:7", "HMAC_SHA256:8", "HMAC_SHA256_96:9", "UMAC32:10",
        "UMAC64:11", "UMAC96:12", "UMAC128:13", "HMAC_SHA2_256:14", "HMAC_SHA2_512:15",
        "AES128_GCM:16", "AES256_GCM:17", "POLY1305:18"
    }
    ''' <summary>
    ''' Here the 21 codes run from 0 through 20 without gaps, so each index equals its code, unlike
    ''' in the other three lists.
    ''' </summary>
    Friend ReadOnly PKlist() As String = {
        "DSS:0", "RSA:1", "X509_SIGN_RSA:2", "X509_SIGN_DSS:3", "SPKI_SIGN_RSA:4",
        "SPKI_SIGN_DSS:5", "PGP_SIGN_RSA:6", "PGP_SIGN_DSS:7", "ECDSA_NIST_P256:8",
        "ECDSA_NIST_P384:9", "ECDSA_NIST_P521:10", "ECDSA_NIST_K163:11", "ECDSA_NIST_P192:12",
        "ECDSA_NIST_P224:13", "ECDSA_NIST_K233:14", "ECDSA_NIST_B233:15", "ECDSA_NIST_K283:16",
        "ECDSA_NIST_K409:17", "ECDSA_NIST_B409:18", "ECDSA_NIST_K571:19", "ECDSA_CURVE25519:20"
    }
#Region "Common Module Functions"

    ''***************************************************************************
    ''PURPOSE    :   Initializes the neccessary objects and variables
    ''***************************************************************************
    Friend Sub CommonInit()
        ' The whole body sits in one Try, so the first exception stops all remaining setup. Every
        ' table after the failing step then keeps no columns or no default row. A second call
        ' fails at the very first Columns.Add with a DuplicateNameException, which the Catch logs,
        ' and the tables keep their first setup unchanged.
        Try

            ' ************************
            ' ** gSettingsPresetDatabases
            ' ************************
            ' minimal
            gSettingsPresetDatabases.MinimumCapacity = 1

            ' set the schema
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbName", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDescription", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDriver", Type.GetType("System.String")))
            ' Int16 columns hold -32768 to 32767. An Integer such as 30 is converted when it is
            ' set, and a value outside that range is rejected with an exception.
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbConnectionTimeout", Type.GetType("System.Int16")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbQueryTimeout", Type.GetType("System.Int16")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbServer", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDSN", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbUID", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbPWD", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDB", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbMDB", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbUseLogonIdentity", Type.GetType("System.Boolean")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbPersistSecurityInfo", Type.GetType("System.Boolean")))

            ' fill with defaults
            gSettingsPresetDatabases.Rows.Add(gSettingsPresetDatabases.NewRow)
            ' Rows(0) exists only because of the Rows.Add just before. A NewRow starts with DBNull
            ' in every field, so each column gets an explicit default here and readers never meet
            ' DBNull in this row.
            gSettingsPresetDatabases.Rows(0)("dbName") = ""
            gSettingsPresetDatabases.Rows(0)("dbDescription") = ""
            gSettingsPresetDatabases.Rows(0)("dbDriver") = ""
            ' Both timeouts default to 30, which fits easily in the Int16 range of these columns.
            gSettingsPresetDatabases.Rows(0)("dbConnectionTimeout") = 30
            gSettingsPresetDatabases.Rows(0)("dbQueryTimeout") = 30
            gSettingsPresetDatabases.Rows(0)("dbServer") = ""
            gSettingsPresetDatabases.Rows(0)("dbDSN") = ""
            gSettingsPresetDatabases.Rows(0)("dbUID") = ""
            gSettingsPresetDatabases.Rows(0)("dbPWD") = ""
            gSettingsPresetDatabases.Rows(0)("dbDB") = ""
            gSettingsPresetDatabases.Rows(0)("dbMDB") = ""
            ' The two Boolean defaults differ from each other: dbUseLogonIdentity starts True and
            ' dbPersistSecurityInfo starts False.
            gSettingsPresetDatabases.Rows(0)("dbUseLogonIdentity") = True
            gSettingsPresetDatabases.Rows(0)("dbPersistSecurityInfo") = False

            ' ************************
            ' ** gSettings
            ' ************************
            ' minimal
            gSettings.MinimumCapacity = 1

            ' set the schema
            gSettings.Columns.Add(New DataColumn("Instance", Type.GetType("System.String")))
            ' gSettings and gSettingsTriggers share these ten column names but add them in
            ' different orders. BackgroundLogging is second here and eighth in the twin, so code
            ' moving values between the two must match columns by name, not by ordinal.
            gSettings.Columns.Add(New DataColumn("BackgroundLogging", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("Pool", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("AllLog", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("LogDirectory", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("ACR", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("ACRlist", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("LogAll", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("AllowAddVar", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("AllowAddSharedVar", Type.GetType("System.Boolean")))

            ' fill with defaults
            gSettings.Rows.Add(gSettings.NewRow)
            ' The defaults are written in a different order than the columns were added, which is
            ' harmless because each value is addressed by column name.
            gSettings.Rows(0)("ACR") = False
            gSettings.Rows(0)("LogAll") = True
            gSettings.Rows(0)("Instance") = ""
            gSettings.Rows(0)("BackgroundLogging") = False
            gSettings.Rows(0)("Pool") = ""
            ' All.log is the only non-empty string default, and gSettingsTriggers gets the same
            ' value.
            gSettings.Rows(0)("AllLog") = "All.log"
            gSettings.Rows(0)("LogDirectory") = ""
            gSettings.Rows(0)("ACRlist") = ""
            gSettings.Rows(0)("AllowAddVar") = True
            gSettings.Rows(0)("AllowAddSharedVar") = True

            ' ************************
            ' ** gSettingsDB
            ' ************************
            ' minimal
            gSettingsDB.MinimumCapacity = 1

            ' set the schema
            gSettingsDB.Columns.Add(New DataColumn("MonitorWarning", Type.GetType("System.Boolean")))
            ' gSettingsDB and gSettingsTriggersDB add the same five columns in the same order, so
            ' their ordinals line up.
            gSettingsDB.Columns.Add(New DataColumn("MonitorError", Type.GetType("System.Boolean")))
            gSettingsDB.Columns.Add(New DataColumn("Title", Type.GetType("System.String")))
            gSettingsDB.Columns.Add(New DataColumn("LogErrors", Type.GetType("System.Boolean")))
            gSettingsDB.Columns.Add(New DataColumn("DBlogConfig", Type.GetType("System.String")))

            ' As with the other single-record tables, the row is added first so that the indexed
            ' writes below have a Rows(0) to target.
            gSettingsDB.Rows.Add(gSettingsDB.NewRow)
            gSettingsDB.Rows(0)("MonitorWarning") = False
            gSettingsDB.Rows(0)("MonitorError") = False
            gSettingsDB.Rows(0)("Title") = ""
            gSettingsDB.Rows(0)("LogErrors") = False
            gSettingsDB.Rows(0)("DBlogConfig") = ""

            ' ************************
            ' ** gSettingsRuntime
            ' ************************
            ' minimal
            gSettingsRuntime.MinimumCapacity = 1

            ' set the schema
            gSettingsRuntime.Columns.Add(New DataColumn("EnableLogging", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("AutoLog", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("PostRecordDataSet", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataSetName", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("PostRecordData", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataName", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataTableName", Type.GetType("System.String")))

            ' ErrorCounter is Int16, so it tops out at 32767. An increment written back past that
            ' value raises an overflow on assignment instead of wrapping around.
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorCounter", Type.GetType("System.Int16")))
            gSettingsRuntime.Columns.Add(New DataColumn("CollectErrors", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorList", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorMessage", Type.GetType("System.String")))

            gSettingsRuntime.Columns.Add(New DataColumn("SetupCanceled", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("SetupData", Type.GetType("System.String")))

            ' name of workflow this trigger started 
            gSettingsRuntime.Columns.Add(New DataColumn("WorkflowName", Type.GetType("System.String")))
            ' WorkflowID is stored as a String, not a number, in both runtime tables.
            gSettingsRuntime.Columns.Add(New DataColumn("WorkflowID", Type.GetType("System.String")))

            'default early binding
            gSettingsRuntime.Columns.Add(New DataColumn("DBO", Type.GetType("System.Boolean")))

            'presets list for flexnet
            gSettingsRuntime.Columns.Add(New DataColumn("PresetList", Type.GetType("System.String")))

            'logging into DB
            gSettingsRuntime.Columns.Add(New DataColumn("Log2Database", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("LogTable", Type.GetType("System.String")))

            'add only one row
            gSettingsRuntime.Rows.Add(gSettingsRuntime.NewRow)
            ' Every one of the 19 columns gets a value, so this row holds no DBNull.
            gSettingsRuntime.Rows(0)("EnableLogging") = False
            gSettingsRuntime.Rows(0)("AutoLog") = False
            gSettingsRuntime.Rows(0)("PostRecordDataSet") = False
            gSettingsRuntime.Rows(0)("RecordDataSetName") = ""
            gSettingsRuntime.Rows(0)("PostRecordData") = False
            gSettingsRuntime.Rows(0)("RecordDataName") = ""
            gSettingsRuntime.Rows(0)("RecordDataTableName") = ""

            ' The Integer 0 is converted to the Int16 type of this column when it is stored.
            gSettingsRuntime.Rows(0)("ErrorCounter") = 0
            gSettingsRuntime.Rows(0)("CollectErrors") = False
            gSettingsRuntime.Rows(0)("ErrorList") = ""
            gSettingsRuntime.Rows(0)("ErrorMessage") = ""
            gSettingsRuntime.Rows(0)("SetupCanceled") = False
            gSettingsRuntime.Rows(0)("SetupData") = ""
            gSettingsRuntime.Rows(0)("WorkflowName") = ""
            gSettingsRuntime.Rows(0)("WorkflowID") = ""
            gSettingsRuntime.Rows(0)("DBO") = False
            gSettingsRuntime.Rows(0)("PresetList") = ""
            gSettingsRuntime.Rows(0)("Log2Database") = False
            gSettingsRuntime.Rows(0)("LogTable") = ""


            ' ************************
            ' ** gSettingsVariables
            ' ************************

            ' set the schema
            gSettingsVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            ' Together with varName above, this table gets five columns. Unlike the settings
            ' tables, it gets no MinimumCapacity and no default row, so it starts with zero rows
            ' and code must check Rows.Count before reading Rows(0).
            gSettingsVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))
            gSettingsVariables.Columns.Add(New DataColumn("varReadOnly", Type.GetType("System.Boolean")))
            gSettingsVariables.Columns.Add(New DataColumn("varHidden", Type.GetType("System.Boolean")))
            gSettingsVariables.Columns.Add(New DataColumn("varGroup", Type.GetType("System.String")))

            ' ************************
            ' ** gSettingsVariablesShared
            ' ************************

            ' set the schema
            gSettingsVariablesShared.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            ' The shared-variable table repeats the same five columns in the same order as
            ' gSettingsVariables, so a row's values line up by ordinal as well as by name.
            gSettingsVariablesShared.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varReadOnly", Type.GetType("System.Boolean")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varHidden", Type.GetType("System.Boolean")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varGroup", Type.GetType("System.String")))


            ' ************************
            ' ** gSettingsGroups
            ' ************************
            gSettingsGroups.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))

            ' ************************
            ' ** gSettingsTriggers
            ' ************************
            ' minimal
            gSettingsTriggers.MinimumCapacity = 1

            ' set the schema
            gSettingsTriggers.Columns.Add(New DataColumn("Instance", Type.GetType("System.String")))
            ' Same ten names as gSettings, but in the order Instance, Pool, AllLog, LogDirectory,
            ' ACR, ACRlist, LogAll and then the rest.
            gSettingsTriggers.Columns.Add(New DataColumn("Pool", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllLog", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("LogDirectory", Type.GetType("System.String")))

            gSettingsTriggers.Columns.Add(New DataColumn("ACR", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("ACRlist", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("LogAll", Type.GetType("System.Boolean")))

            gSettingsTriggers.Columns.Add(New DataColumn("BackgroundLogging", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllowAddVar", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllowAddSharedVar", Type.GetType("System.Boolean")))

            ' fill with defaults
            gSettingsTriggers.Rows.Add(gSettingsTriggers.NewRow)
            ' These defaults are identical to those of gSettings, so both tables start out
            ' equivalent even though their column order differs.
            gSettingsTriggers.Rows(0)("ACR") = False
            gSettingsTriggers.Rows(0)("LogAll") = True
            gSettingsTriggers.Rows(0)("Instance") = ""
            gSettingsTriggers.Rows(0)("Pool") = ""
            gSettingsTriggers.Rows(0)("AllLog") = "All.log"
            gSettingsTriggers.Rows(0)("LogDirectory") = ""

            gSettingsTriggers.Rows(0)("ACRlist") = ""
            gSettingsTriggers.Rows(0)("BackgroundLogging") = False
            gSettingsTriggers.Rows(0)("AllowAddVar") = True
            gSettingsTriggers.Rows(0)("AllowAddSharedVar") = True


            ' ************************
            ' ** gSettingsTriggersRuntime
            ' ************************
            ' minimal
            gSettingsTriggersRuntime.MinimumCapacity = 1

            ' set the schema
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("EnableLogging", Type.GetType("System.Boolean")))
            ' This table ends up with the same 19 column names as gSettingsRuntime.
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("AutoLog", Type.GetType("System.Boolean")))

            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorCounter", Type.GetType("System.Int16")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("CollectErrors", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorList", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorMessage", Type.GetType("System.String")))

            gSettingsTriggersRuntime.Columns.Add(New DataColumn("SetupCanceled", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("SetupData", Type.GetType("System.String")))

            ' name of workflow this trigger started 
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("WorkflowName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("WorkflowID", Type.GetType("System.String")))

            'default early binding
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("DBO", Type.GetType("System.Boolean")))

            'presets list for flexnet
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PresetList", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("Log2Database", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("LogTable", Type.GetType("System.String")))


            ' Here the five record-data columns come last, whereas gSettingsRuntime adds them
            ' right after AutoLog. The ordinals of the two runtime tables therefore differ from
            ' the third column on.
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PostRecordDataSet", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataSetName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PostRecordData", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataTableName", Type.GetType("System.String")))

            'add only one row
            gSettingsTriggersRuntime.Rows.Add(gSettingsTriggersRuntime.NewRow)
            gSettingsTriggersRuntime.Rows(0)("EnableLogging") = False
            ' TriState.False has the value 0, and the Boolean column converts it when it is
            ' stored. The saved value is False, the same as AutoLog in gSettingsRuntime.
            gSettingsTriggersRuntime.Rows(0)("AutoLog") = TriState.False
            gSettingsTriggersRuntime.Rows(0)("ErrorCounter") = 0
            gSettingsTriggersRuntime.Rows(0)("CollectErrors") = False
            gSettingsTriggersRuntime.Rows(0)("ErrorList") = ""
            gSettingsTriggersRuntime.Rows(0)("ErrorMessage") = ""

            gSettingsTriggersRuntime.Rows(0)("SetupCanceled") = False
            gSettingsTriggersRuntime.Rows(0)("SetupData") = ""
            gSettingsTriggersRuntime.Rows(0)("WorkflowName") = ""
            gSettingsTriggersRuntime.Rows(0)("WorkflowID") = ""
            gSettingsTriggersRuntime.Rows(0)("DBO") = False
            gSettingsTriggersRuntime.Rows(0)("PresetList") = ""
            gSettingsTriggersRuntime.Rows(0)("Log2Database") = False
            gSettingsTriggersRuntime.Rows(0)("LogTable") = ""

            gSettingsTriggersRuntime.Rows(0)("PostRecordDataSet") = False
            gSettingsTriggersRuntime.Rows(0)("RecordDataSetName") = ""
            gSettingsTriggersRuntime.Rows(0)("PostRecordData") = False
            gSettingsTriggersRuntime.Rows(0)("RecordDataName") = ""
            gSettingsTriggersRuntime.Rows(0)("RecordDataTableName") = ""

            ' ************************
            ' ** gSettingsTriggersDB
            ' ************************
            ' minimal
            gSettingsTriggersDB.MinimumCapacity = 1

            ' set the schema
            gSettingsTriggersDB.Columns.Add(New DataColumn("MonitorWarning", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("MonitorError", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("Title", Type.GetType("System.String")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("LogErrors", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("DBlogConfig", Type.GetType("System.String")))

            ' The row is added before the writes, exactly as for gSettingsDB, so both database
            ' tables start with one row and identical defaults.
            gSettingsTriggersDB.Rows.Add(gSettingsTriggersDB.NewRow)
            gSettingsTriggersDB.Rows(0)("MonitorWarning") = False
            gSettingsTriggersDB.Rows(0)("MonitorError") = False
            gSettingsTriggersDB.Rows(0)("Title") = ""
            gSettingsTriggersDB.Rows(0)("LogErrors") = False
            gSettingsTriggersDB.Rows(0)("DBlogConfig") = ""

        Catch ex As Exception
            ' The exception is logged as an Error entry and not rethrown. The caller receives no
            ' signal, and later code may meet tables that lack their columns or default row.
            LogEvent(">>> ERROR in CommonInit: " & ex.Message, EventLogEntryType.Error)
        End Try

    End Sub

#End Region

End Module
