''' <summary>
''' Holds application settings as public fields with their default values, so a new instance
''' describes the configuration before any stored settings are applied. It has no methods: callers
''' read and assign the fields directly. ConfigSaveTimestamp and ConfigLastWriteTimestamp start
''' empty until something sets them. Many numeric settings, such as ports, timeouts and buffer
''' sizes, are stored as strings, so callers must convert them before doing arithmetic.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsConfiguration

    Public ConfigSaveTimestamp As String = ""
    Public ConfigLastWriteTimestamp As String = ""


    'intellisence
    Public GridLines As String = "Horizontal"
    Public MainFont As String = "Consolas"
    Public GroupState As String = "Default"
    Public ShowPasswords As Boolean = False

    Public Title As String = ""

    'Daemon pooling (old format)
    Public DaemonPooling As Boolean = False
    Public DaemonList As String = ""

    'Triggers
    Public PluginLateBinding As Boolean = True
    Public ShowCommandIdentifier As Boolean = False
    Public MonitorWarning As Boolean = False
    Public MonitorError As Boolean = False
    Public MonitorDaemon As Boolean = False
    Public MonitorDaemonDelay As Integer = 60
    ''' <summary>
    ''' Kept as a string, so a caller must parse it into a number before using it as a port; an
    ''' empty or non-numeric value is not rejected here.
    ''' </summary>
    Public SyslogDaemonPort As String = "601"
    Public Tracking As Boolean = False
    Public AutoTracking As Boolean = False
    Public RemoteControlPort As String = ""
    ''' <summary>
    ''' Each configuration instance gets its own VB Collection, which is indexed from 1, so groups
    ''' added to one instance are not shared with another.
    ''' </summary>
    Public VariableGroups As Collection = New Collection
    Public Validation As Boolean = True
    Public HideUnregisteredPlugins As Boolean = False

    'Backup
    Public AutoBackup As Boolean = False
    Public BackupDirectory As String = ""
    Public BackupGenerations As Integer = 5

    'Pairings
    Public VerboseLogging As Boolean = True
    Public PairedRestartDelay As Integer = 60
    Public PairedFailOption As enumPairedFailOption = enumPairedFailOption.optionRestart
    Public PairedPartnerTable As String = ""
    Public PairedHashingTable As String = ""
    ''' <summary>
    ''' The default has exactly 30 characters, each '0', one for each definition the trailing
    ''' comment counts.
    ''' </summary>
    Public PairedDaemons As String = "000000000000000000000000000000" '30 rootdaemon definitions
    Public PairingPoolConfig As String = ""
    Public PairingType As String = "DEFAULT"

    Public Pairing As Boolean = False
    '------------------------------------------------------------------

    'LoggingSettings
    Public LogDirectory As String = Application.StartupPath & "\Logging"
    Public FiltersNotCaseSensitive As Boolean = False
    Public DisableAllLog As Boolean = False
    Public LogQueries As Boolean = False
    Public LogErrors As Boolean = False
    Public LogQueryTable As String = ""
    Public LogTable As String = "LOGGING"
    Public Log2Database As Boolean = False
    Public AutomaticCrashRecovery As Boolean = False
    Public ShowUnstableMessages As Boolean = False
    Public ProcesReadOnly As Boolean = True
    Public AutoLogInternal As Boolean = True
    Public InternalDatabase As String = ""
    'Initialise to false because we (the component) know better
    Friend EnableLogging As Boolean = False
    'Version
    Public RevisionVersion As String = "0"
    Public MinorVersion As String = "0"
    Public MajorVersion As String = "0"
    Public LogPoolActivity As Boolean = False
    'background logging
    Public BackgroundLogging As Boolean = True
    Public BackgroundLoggingBuffer As String = "15000"

    Public AutosizeWorkflowColumn As Boolean = True

    'validation
    Public ValidationIgnoreList As String = "*"

    'show status tab
    Public ShowDaemonTabStatus As Boolean = True
    Public ShowTriggerTabStatus As Boolean = True
    Public DefaultMonitorView As String = "All Log"

    Public DebugLoggingLevel As enumDebugLogging = enumDebugLogging.None

    'Validation Option
    Public ValidationOption As String = "LOCAL"
    Public RemoteLoginServerName As String = ""
    Public RemoteLoginServerPort As String = ""

    Public AutoStartServices As Boolean = False
    Public RemoteControlFileTransferPassword As String = ""


    'Themes
    Public IconThemeTriggers As String = "DEFAULT"
    Public IconThemePlugins As String = "DEFAULT"
    Public IconThemeTriggersIcons As String = "DEFAULT"

    'sbm mail servers
    Public MailServer1Name As String = ""
    Public MailServer1Port As String = "25"
    Public MailServer1Username As String = ""
    Public MailServer1Password As String = ""
    Public MailServer1Timeout As String = "300"
    Public MailServer1SSL As String = "0"

    'RestartConfirmation
    Public RestartConfirmation As Boolean = False
    ''' <summary>
    ''' The &lt;action&gt; and &lt;info&gt; tokens are kept as literal text; this class performs no
    ''' substitution.
    ''' </summary>
    Public RestartConfirmationMessage As String = "Are you sure you want to <action> <info>?"
End Class
