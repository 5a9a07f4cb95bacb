' Keeps the process-wide state that workflow and trigger code share: lookup lists that pair
' algorithm names with numeric codes, global Collections for variables, workflows, pools, triggers
' and credentials, and a set of DataTables that each hold one row of settings. CommonInit gives
' those settings tables their columns and a default row, so it has to run before anything reads
' Rows(0) from them. It also has to run only once: a second call throws on the first column that
' already exists, which is logged, and every table stays as it was. The workflow and trigger
' tables come in matching pairs with the same columns and defaults, differing only in column
' order.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports TalleTro.clsFile
Imports TalleTro.clsApplication
Imports TalleTro.clsTools_Date
Imports TalleTro.clsWindows
Imports System.IO.Compression
Imports System.Threading

Partial Module modCommonAll
    ''' <summary>
    ''' The marker contains dollar signs, which are anchors in the regular expressions this module
    ''' imports, so it must go through Regex.Escape before it is used inside a pattern.
    ''' </summary>
    Public Const PWIDENT As String = "_$PW$_"

    ''' <summary>
    ''' These strings have no initializer and stay Nothing until assigned. VB's = and &amp; treat
    ''' Nothing like an empty string, but a member call such as .Length or .Trim on an unassigned
    ''' one throws a NullReferenceException.
    ''' </summary>
    Friend gInfo As ProductInfo, regName As String, regCompany As String, regMachineInfo As String, regExpiration As String, regType As String
    ''' <summary>
    ''' Also Nothing until set. This differs from gPrimaryServer and the other string fields further
    ''' down, which start as an empty string.
    ''' </summary>
    Friend dInstance As String, gInifile As String, gLastUsedPath As String

    Public IGNORE_UNHANDLED_EXCEPTION As Boolean = False

    Public MAINEXTRALOG As Integer = 57584

    ''' <summary>
    ''' These are Microsoft.VisualBasic.Collection objects. Indexes start at 1, not 0, and string
    ''' keys are case-insensitive and must be unique, so adding a key that is already present throws
    ''' instead of replacing the entry.
    ''' </summary>
    Friend gVariables As New Collection 'All declared variables (all types, with value now)
    Friend gVariablesShared As New Collection 'All declared shared variables (all types, with value now)
    Friend gPresetList As New Collection 'All defined preset dbs
    Friend gACRlist As New Collection 'ACR - for auto discover
    Friend gVarGroups As New Collection 'vars in groups stack.. first item is the last to be closed when group end happened
    Friend gTriggers As New Collection 'Holds the defined triggers for the workflow
    Friend gConversionTables As New Collection

    ''' <summary>
    ''' This is a field rather than a Const, so the limit can be changed while the program runs, and
    ''' anything that compares lengths against it sees the current value.
    ''' </summary>
    Friend MAXDATA As Integer = 75 'tmp max var value length: 75

    Friend isDaemon As Boolean = False
    Friend gPrimaryServer As String = ""
    Friend gLastAffectedRecordsCount As Integer = 0 'SQL querys: if recordset is empty/or not found

    Friend gLastOnlineCheckMessage As String = ""

    Friend globalRuntime As Integer = 0

    Friend gWorkflows As New Collection 'All workflows in one place, for cleanup and executing, calling them, and for importing them from FS
    Friend gPools As New Collection    'Pools for grouping worflows! (every wf belongs to a pool, poolless wfs belong to generic pool)
    ''' <summary>
    ''' Nothing until a pool is chosen, so every read must check for Nothing before using a member
    ''' of clsPool.
    ''' </summary>
    Friend gActivePool As clsPool = Nothing

    ''' <summary>
    ''' Created once when the module is first touched and shared by every caller. Assigning a new
    ''' clsConfiguration here changes the configuration for all readers at once.
    ''' </summary>
    Friend gConfiguration As New clsConfiguration 'Configuration for the current Instance - whatever it is, workflow or trigger

    ''' <summary>
    ''' Each table below starts with no columns and no rows. CommonInit builds them, and the
    ''' settings tables then hold exactly one row, read as Rows(0).
    ''' </summary>
    Friend gSettings As New DataTable 'Settings
    Friend gSettingsRuntime As New DataTable 'Runtime settings
    Friend gSettingsDB As New DataTable 'monitor-db-erros
    Friend gSettingsTriggers As New DataTable 'Trigger Settings
    Friend gSettingsTriggersRuntime As New DataTable 'Runtime settings
    Friend gSettingsTriggersDB As New DataTable 'monitor-db-erros
    Friend gSettingsVariables As New DataTable 'Variables
    Friend gSettingsVariablesShared As New DataTable 'Variables
    Friend gSettingsGroups As New DataTable 'Groups of Variables
    Friend gSettingsPresetDatabases As New DataTable 'Supreset-dbs

    Friend gCredentials As New Collection

    Friend bRunNowRestart As String = ""
    Friend GetMachineID As String = ""

    ''' <summary>
    ''' Each entry has the form NAME:code, and the code is the text after the colon, not the array
    ''' position. Here codes run from 1 to 23, so index 0, DH_GROUP_EXCHANGE, carries code 1. A
    ''' lookup must split on the colon rather than use the index. ReadOnly fixes only the array
    ''' reference; its elements can still be overwritten.
    ''' </summary>
    Friend ReadOnly KEXlist() As String =
{
        "DH_GROUP_EXCHANGE:1",
        "DH_GROUP:2",
        "DH_GROUP_14:3",
        "DH_GROUP_EXCHANGE256:4",
        "RSA1024_SHA1:5",
        "RSA2048_SHA256:6",
        "ECDH_NIST_P256:7",
        "ECDH_NIST_P384:8",
        "ECDH_NIST_P512:9",
        "ECDH_NIST_K163:10",
        "ECDH_NIST_P192:11",
        "ECDH_NIST_P224:12",
        "ECDH_NIST_K233:13",
        "ECDH_NIST_B233:14",
        "ECDH_NIST_K283:15",
        "ECDH_NIST_K409:16",
        "ECDH_NIST_B409:17",
        "ECDH_NIST_K571:18",
        "ECDH_CURVE25519:19",
        "CURVE25519:20",
        "GSS_GROUP_EXCHANGE:21",
        "GSS_GROUP:22",
        "GSS_GROUP_14:23"
    }

    ''' <summary>
    ''' Codes follow the positions up to CAST128:13, then 14 is skipped. DES:15 sits at index 14,
    ''' and every later code is one above its index, up to CHACHA20_OPENSSH:36 at index 35. The name
    ''' AES128_GCM also appears in MAClist with a different code, so a name has to be resolved in
    ''' the list it belongs to.
    ''' </summary>
    Friend ReadOnly ENClist() As String =
{
        "3DES:0",
        "BLOWFISH:1",
        "TWOFISH256:2",
        "TWOFISH192:3",
        "TWOFISH128:4",
        "AES256:5",
        "AES192:6",
        "AES128:7",
        "SERPENT256:8",
        "SERPENT192:9",
        "SERPENT128:10",
        "ARCFOUR:11",
        "IDEA:12",
        "CAST128:13",
        "DES:15",
        "AES128_CTR:16",
        "AES192_CTR:17",
        "AES256_CTR:18",
        "3DES_CTR:19",
        "BLOWFISH_CTR:20",
        "TWOFISH128_CTR:21",
        "TWOFISH192_CTR:22",
        "TWOFISH256_CTR:23",
        "SERPENT128_CTR:24",
        "SERPENT192_CTR:25",
        "SERPENT256_CTR:26",
        "IDEA_CTR:27",
        "CAST128_CTR:28",
        "ARCFOUR128:29",
        "ARCFOUR256:30",
        "AES128_GCM:31",
        "AES256_GCM:32",
        "AES128_GCM_OPENSSH:33",
        "AES256_GCM_OPENSSH:34",
        "CHACHA20:35",
        "CHACHA20_OPENSSH:36"
    }

    ''' <summary>
    ''' Code 4 is absent, so HMAC_RIPEMD160:5 sits at index 4 and the rest stay one ahead, ending
    ''' with POLY1305:18 at index 17. For example, AES128_GCM gives 16 here but 31 in ENClist.
    ''' </summary>
    Friend ReadOnly MAClist() As String =
{
        "HMAC_SHA1:0",
        "HMAC_SHA1_96:1",
        "HMAC_MD5:2",
        "HMAC_MD5_96:3",
        "HMAC_RIPEMD160:5",
        "HMAC_RIPEMD:6",
        "HMAC_RIPEMD_OPENSSH:7",
        "HMAC_SHA256:8",
        "HMAC_SHA256_96:9",
        "UMAC32:10",
        "UMAC64:11",
        "UMAC96:12",
        "UMAC128:13",
        "HMAC_SHA2_256:14",
        "HMAC_SHA2_512:15",
        "AES128_GCM:16",
        "AES256_GCM:17",
        "POLY1305:18"
    }

    ''' <summary>
    ''' This is the only list whose codes equal their positions (0 to 20 across 21 entries). Parsing
    ''' the text after the colon still keeps lookups uniform with the other three lists.
    ''' </summary>
    Friend ReadOnly PKlist() As String =
{
        "DSS:0",
        "RSA:1",
        "X509_SIGN_RSA:2",
        "X509_SIGN_DSS:3",
        "SPKI_SIGN_RSA:4",
        "SPKI_SIGN_DSS:5",
        "PGP_SIGN_RSA:6",
        "PGP_SIGN_DSS:7",
        "ECDSA_NIST_P256:8",
        "ECDSA_NIST_P384:9",
        "ECDSA_NIST_P521:10",
        "ECDSA_NIST_K163:11",
        "ECDSA_NIST_P192:12",
        "ECDSA_NIST_P224:13",
        "ECDSA_NIST_K233:14",
        "ECDSA_NIST_B233:15",
        "ECDSA_NIST_K283:16",
        "ECDSA_NIST_K409:17",
        "ECDSA_NIST_B409:18",
        "ECDSA_NIST_K571:19",
        "ECDSA_CURVE25519:20"
}

    ''' <summary>
    ''' Builds the columns and the default row of every settings table in a fixed order: preset
    ''' databases, workflow settings, monitor, runtime, variables, groups, then the trigger trio.
    ''' Callers read Rows(0) of these tables afterwards, so this must complete before they do. A
    ''' failure partway leaves the earlier tables built and the later ones without columns or rows.
    ''' </summary>
    Friend Sub CommonInit()
        Try
            'Load data to data tables

            gSettingsPresetDatabases.MinimumCapacity = 1
            ' Column types are resolved by their full CLR names through Type.GetType. The types
            ' chosen here decide what later assignments accept: a value is converted to the column
            ' type when stored, and one that cannot be converted throws.
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbName", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDescription", Type.GetType("System.String")))
            gSettingsPresetDatabases.Columns.Add(New DataColumn("dbDriver", Type.GetType("System.String")))
            ' The timeouts are Int16 columns, so any value stored later must lie between -32768
            ' and 32767. The default of 30 fits easily, but a timeout of 40000 would fail on
            ' assignment.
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
            ' NewRow only creates a detached row shaped by the columns above. Adding it to Rows
            ' first is what makes Rows(0) valid for the assignments that follow. Every column is
            ' then given a value, so no field of this default row is DBNull and readers can cast
            ' its fields directly.
            gSettingsPresetDatabases.Rows.Add(gSettingsPresetDatabases.NewRow)
            gSettingsPresetDatabases.Rows(0)("dbName") = ""
            gSettingsPresetDatabases.Rows(0)("dbDescription") = ""
            gSettingsPresetDatabases.Rows(0)("dbDriver") = ""
            gSettingsPresetDatabases.Rows(0)("dbConnectionTimeout") = 30
            gSettingsPresetDatabases.Rows(0)("dbQueryTimeout") = 30
            gSettingsPresetDatabases.Rows(0)("dbServer") = ""
            gSettingsPresetDatabases.Rows(0)("dbDSN") = ""
            gSettingsPresetDatabases.Rows(0)("dbUID") = ""
            gSettingsPresetDatabases.Rows(0)("dbPWD") = ""
            gSettingsPresetDatabases.Rows(0)("dbDB") = ""
            gSettingsPresetDatabases.Rows(0)("dbMDB") = ""
            ' The default row starts with the logon-identity flag on and persisting security info
            ' off, while the user, password and database fields are empty strings rather than
            ' DBNull.
            gSettingsPresetDatabases.Rows(0)("dbUseLogonIdentity") = True
            gSettingsPresetDatabases.Rows(0)("dbPersistSecurityInfo") = False


            gSettings.MinimumCapacity = 1
            ' Same pattern as the preset table: define every column first, then add the single
            ' row. Columns added after the row already exists would leave that row holding DBNull
            ' for them until assigned.
            gSettings.Columns.Add(New DataColumn("Instance", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("BackgroundLogging", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("Pool", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("AllLog", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("LogDirectory", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("ACR", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("ACRlist", Type.GetType("System.String")))
            gSettings.Columns.Add(New DataColumn("LogAll", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("AllowAddVar", Type.GetType("System.Boolean")))
            gSettings.Columns.Add(New DataColumn("AllowAddSharedVar", Type.GetType("System.Boolean")))
            ' All ten columns are assigned below, though not in the order they were defined.
            ' Assignment order does not matter, because each value is set by column name.
            gSettings.Rows.Add(gSettings.NewRow)
            gSettings.Rows(0)("ACR") = False
            gSettings.Rows(0)("LogAll") = True
            gSettings.Rows(0)("Instance") = ""
            gSettings.Rows(0)("BackgroundLogging") = False
            gSettings.Rows(0)("Pool") = ""
            gSettings.Rows(0)("AllLog") = "All.log"
            gSettings.Rows(0)("LogDirectory") = ""
            gSettings.Rows(0)("ACRlist") = ""
            gSettings.Rows(0)("AllowAddVar") = True
            gSettings.Rows(0)("AllowAddSharedVar") = True

            'monitor settings
            gSettingsDB.MinimumCapacity = 1
            ' Monitor settings, with both monitoring flags and error logging off by default. The
            ' trigger table gSettingsTriggersDB repeats these five columns and defaults exactly.
            gSettingsDB.Columns.Add(New DataColumn("MonitorWarning", Type.GetType("System.Boolean")))
            gSettingsDB.Columns.Add(New DataColumn("MonitorError", Type.GetType("System.Boolean")))
            gSettingsDB.Columns.Add(New DataColumn("Title", Type.GetType("System.String")))
            gSettingsDB.Columns.Add(New DataColumn("LogErrors", Type.GetType("System.Boolean")))
            gSettingsDB.Columns.Add(New DataColumn("DBlogConfig", Type.GetType("System.String")))
            gSettingsDB.Rows.Add(gSettingsDB.NewRow)
            gSettingsDB.Rows(0)("MonitorWarning") = False
            gSettingsDB.Rows(0)("MonitorError") = False
            gSettingsDB.Rows(0)("Title") = ""
            gSettingsDB.Rows(0)("LogErrors") = False
            gSettingsDB.Rows(0)("DBlogConfig") = ""

            gSettingsRuntime.MinimumCapacity = 1
            ' These runtime fields are reset to neutral values here: flags False, texts empty and
            ' the counter 0. Nothing in this method changes them afterwards.
            gSettingsRuntime.Columns.Add(New DataColumn("EnableLogging", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("AutoLog", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("PostRecordDataSet", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataSetName", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("PostRecordData", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataName", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("RecordDataTableName", Type.GetType("System.String")))
            ' ErrorCounter is Int16, so incrementing it past 32767 and storing the result back
            ' fails with an overflow instead of wrapping around.
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorCounter", Type.GetType("System.Int16")))
            gSettingsRuntime.Columns.Add(New DataColumn("CollectErrors", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorList", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("ErrorMessage", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("SetupCanceled", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("SetupData", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("WorkflowName", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("WorkflowID", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("DBO", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("PresetList", Type.GetType("System.String")))
            gSettingsRuntime.Columns.Add(New DataColumn("Log2Database", Type.GetType("System.Boolean")))
            gSettingsRuntime.Columns.Add(New DataColumn("LogTable", Type.GetType("System.String")))
            ' As with the other settings tables, all nineteen columns receive a value, so the
            ' runtime row has no DBNull fields after initialisation.
            gSettingsRuntime.Rows.Add(gSettingsRuntime.NewRow)
            gSettingsRuntime.Rows(0)("EnableLogging") = False
            gSettingsRuntime.Rows(0)("AutoLog") = False
            gSettingsRuntime.Rows(0)("PostRecordDataSet") = False
            gSettingsRuntime.Rows(0)("RecordDataSetName") = ""
            gSettingsRuntime.Rows(0)("PostRecordData") = False
            gSettingsRuntime.Rows(0)("RecordDataName") = ""
            gSettingsRuntime.Rows(0)("RecordDataTableName") = ""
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

            'Variables
            gSettingsVariables.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            ' The variable tables get columns only, with no MinimumCapacity and no row, so they
            ' start with zero rows. Reading Rows(0) here before any row is added throws.
            gSettingsVariables.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))
            gSettingsVariables.Columns.Add(New DataColumn("varReadOnly", Type.GetType("System.Boolean")))
            gSettingsVariables.Columns.Add(New DataColumn("varHidden", Type.GetType("System.Boolean")))
            gSettingsVariables.Columns.Add(New DataColumn("varGroup", Type.GetType("System.String")))

            ' Same names, types and order as gSettingsVariables, so a row taken from one table
            ' matches the schema of the other.
            gSettingsVariablesShared.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varValue", Type.GetType("System.String")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varReadOnly", Type.GetType("System.Boolean")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varHidden", Type.GetType("System.Boolean")))
            gSettingsVariablesShared.Columns.Add(New DataColumn("varGroup", Type.GetType("System.String")))

            'Groups
            gSettingsGroups.Columns.Add(New DataColumn("varName", Type.GetType("System.String")))

            '====> T R I G G E R S
            'Settings
            gSettingsTriggers.MinimumCapacity = 1
            ' These are the same ten columns as gSettings, but BackgroundLogging comes after
            ' LogAll instead of second. Code that handles both tables must address columns by
            ' name, not by ordinal.
            gSettingsTriggers.Columns.Add(New DataColumn("Instance", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("Pool", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllLog", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("LogDirectory", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("ACR", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("ACRlist", Type.GetType("System.String")))
            gSettingsTriggers.Columns.Add(New DataColumn("LogAll", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("BackgroundLogging", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllowAddVar", Type.GetType("System.Boolean")))
            gSettingsTriggers.Columns.Add(New DataColumn("AllowAddSharedVar", Type.GetType("System.Boolean")))
            ' The defaults match the workflow settings row value for value: ACR False, LogAll
            ' True, AllLog "All.log", and both Allow flags True.
            gSettingsTriggers.Rows.Add(gSettingsTriggers.NewRow)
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

            'Runtime
            gSettingsTriggersRuntime.MinimumCapacity = 1
            ' This is the same set of nineteen columns as gSettingsRuntime, but the PostRecord and
            ' Record columns are moved to the end. Reading by name gives identical results for
            ' both tables; reading by ordinal does not.
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("EnableLogging", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("AutoLog", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorCounter", Type.GetType("System.Int16")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("CollectErrors", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorList", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("ErrorMessage", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("SetupCanceled", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("SetupData", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("WorkflowName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("WorkflowID", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("DBO", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PresetList", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("Log2Database", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("LogTable", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PostRecordDataSet", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataSetName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("PostRecordData", Type.GetType("System.Boolean")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataName", Type.GetType("System.String")))
            gSettingsTriggersRuntime.Columns.Add(New DataColumn("RecordDataTableName", Type.GetType("System.String")))
            ' The row is added after the last column is defined, so every one of the nineteen
            ' fields exists on it before the assignments below.
            gSettingsTriggersRuntime.Rows.Add(gSettingsTriggersRuntime.NewRow)
            gSettingsTriggersRuntime.Rows(0)("EnableLogging") = False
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

            'monitor
            gSettingsTriggersDB.MinimumCapacity = 1
            ' This table mirrors gSettingsDB column for column and value for value, giving
            ' triggers their own independent copy of the monitor settings.
            gSettingsTriggersDB.Columns.Add(New DataColumn("MonitorWarning", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("MonitorError", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("Title", Type.GetType("System.String")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("LogErrors", Type.GetType("System.Boolean")))
            gSettingsTriggersDB.Columns.Add(New DataColumn("DBlogConfig", Type.GetType("System.String")))
            gSettingsTriggersDB.Rows.Add(gSettingsTriggersDB.NewRow)
            gSettingsTriggersDB.Rows(0)("MonitorWarning") = False
            gSettingsTriggersDB.Rows(0)("MonitorError") = False
            gSettingsTriggersDB.Rows(0)("Title") = ""
            gSettingsTriggersDB.Rows(0)("LogErrors") = False
            gSettingsTriggersDB.Rows(0)("DBlogConfig") = ""
        Catch ex As Exception
            ' Exceptions are caught here and not rethrown. Only the message is written through
            ' LogEvent with Error severity, and the Sub returns normally, so a caller cannot tell
            ' from the call itself whether the tables were fully built.
            LogEvent(">>> ERROR in CommonInit: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

End Module
