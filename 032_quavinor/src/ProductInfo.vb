''' <summary>
''' Holds fixed product, licensing, online-check, remote-control and path settings as fields set
''' where they are declared, and exposes most of them through Friend read-only properties. When an
''' instance is built, the field initializers run first and take the startup and logging directories
''' from the entry assembly's location. The constructor then reads the cpVersion entry from an
''' embedded serials.txt resource through ReadSerial and derives the daemon count and the Version
''' string from it. MachineInfo, DBO, StartupDir, LogName, LogDir and the web-update URL and version
''' can be set after construction. None of these is recomputed from another, so setting StartupDir
''' leaves LogDir where it was.
''' </summary>
Public Class ProductInfo
    Private lTrial As Boolean = False
    Private lBeta As Boolean = False
    Public rcVersion As String = "Release 5.17.0"
    Public rcUpdateMessage As String = "Ny version av Obterel krävs."

    Friend LicensePackKey As String = "LICENSE_PACK_KEY_PLACEHOLDER"
    Friend OnlineCheckKey As String = "ONLINE_CHECK_KEY_PLACEHOLDER"
    Friend OnlineCheckSupport As String = "support@vendor.example"
    Friend OnlineCheckURL As String = "license.vendor.example/service/License.svc"
    Friend OnlineCheckInterval As Integer = 7 'days
    Friend OnlineCheckGracePeriod As Integer = 14 'days
    Friend DoOnlineCheck As Boolean = True

    ''' <summary>
    ''' The 10 is only a starting value, because the constructor always replaces it with the parsed
    ''' cpVersion entry.
    ''' </summary>
    Private lNumDaemons As Short = 10
    Private lVersion As String = ""
    Private lExpiration As String = "25-07-2010"
    Private lApplicationVersion As String = "5"
    Private lLicenseHive As String = "Obterel"
    Private lCompany As String = "Obterel AB"
    Private lProductName As String = "Obterel"
    Private lProductNameShort As String = "Obterel"
    Private lConfigIni As String = "quavinor"
    Private lSharedIni As String = "obterel5shared.ini"
    Private lServiceName As String = "quavinor"
    Private lServiceDescription As String = "Obterel Daemon #"
    Private lPluginPrefix As String = "obterel"
    Private lTriggerPrefix As String = "trigger"
    Private lLicExt As String = "blp"
    Private lLicExe As String = "LicenseManager.exe"
    Private lHelpfile As String = "Obterel.chm"
    Private lBuyURL As String = ""
    Private lWebUpdatePath As String = ""
    Private lWebUpdateCheck As String = ""
    ''' <summary>
    ''' No initializer, so WebUpdateUrl, WebUpdateVersion and LogName return Nothing until something
    ''' sets them, while WebUpdateCheck and WebUpdatePath start as empty strings.
    ''' </summary>
    Private lWebUpdateUrl As String
    Private lWebUpdateVersion As String
    Private lDBO As Boolean = False
    Private lMachineInfo As String = ""
    Private lSpecial As String = "*"
    Private lLogName As String
    ''' <summary>
    ''' Appends "\Logging" to the entry assembly's folder with plain concatenation. LogDir is fixed
    ''' at construction and is separate from lStartupDir below.
    ''' </summary>
    Private lLogDir As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location) & "\Logging"
    Private lStartupDir As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location)



    'Public key token for accessing the apiKeyList
    Public lApiKeyList As String = "API_KEY_LIST_PLACEHOLDER"

    'PkKey for certificate
    Private lCertificateKEY As String = "CERTIFICATE_KEY_PLACEHOLDER"
    Private lCertificatePassword As String = "CERTIFICATE_PASSWORD_PLACEHOLDER"
    Friend ReadOnly Property CertificatePW As String
        Get
            Return lCertificatePassword
        End Get

    End Property
    Friend ReadOnly Property CertificateKEY As String
        Get
            Return lCertificateKEY
        End Get

    End Property

    Private lRemoteControlService As String = "quavinorrc_server"
    Private lRemoteControlPort As String = "7420"
    Friend ReadOnly Property RemoteControlService As String
        Get
            Return lRemoteControlService
        End Get

    End Property
    Friend ReadOnly Property RemoteControlPort As String
        Get
            Return lRemoteControlPort
        End Get

    End Property
    Sub New()
        ' If ReadSerial finds no cpVersion line it returns an empty string, and Short.Parse then
        ' throws. A value outside the Short range throws OverflowException, so either case makes
        ' construction fail.
        lNumDaemons = Short.Parse(ReadSerial("cpVersion"))
        ' For example, a resource line "cpVersion=4" gives lNumDaemons 4 and Version "FULL4".
        lVersion = "FULL" & lNumDaemons.ToString
    End Sub

    Friend ReadOnly Property ApplicationVersion() As String
        Get
            Return lApplicationVersion
        End Get
    End Property
    Friend ReadOnly Property TriggerPrefix() As String
        Get
            Return lTriggerPrefix
        End Get
    End Property
    Friend ReadOnly Property Version() As String
        Get
            Return lVersion
        End Get
    End Property

    Friend ReadOnly Property Special() As String
        Get
            Return lSpecial
        End Get
    End Property
    Friend Property MachineInfo() As String
        Get
            Return lMachineInfo
        End Get
        Set(ByVal Value As String)
            lMachineInfo = Value
        End Set
    End Property
    Friend ReadOnly Property LicenseHive() As String
        Get
            LicenseHive = lLicenseHive
        End Get
    End Property
    Friend ReadOnly Property HelpFile() As String
        Get
            Return lHelpfile
        End Get
    End Property
    Friend ReadOnly Property BuyURL() As String
        Get
            Return lBuyURL
        End Get
    End Property

    Friend ReadOnly Property ConfigIni() As String
        Get
            Return lConfigIni
        End Get
    End Property

    Friend Property DBO() As Boolean
        Get
            Return lDBO
        End Get
        Set(ByVal Value As Boolean)
            lDBO = Value
        End Set
    End Property
    Friend ReadOnly Property PluginPrefix() As String
        Get
            Return lPluginPrefix
        End Get
    End Property
    Friend ReadOnly Property SharedIni() As String
        Get
            Return lSharedIni
        End Get
    End Property
    ''' <summary>
    ''' Setting this changes only lStartupDir. LogDir keeps the folder computed from the entry
    ''' assembly at construction.
    ''' </summary>
    Friend Property StartupDir() As String
        Get
            Return lStartupDir
        End Get
        Set(ByVal Value As String)
            lStartupDir = Value
        End Set
    End Property
    Friend ReadOnly Property NumDaemons() As Short
        Get
            Return lNumDaemons
        End Get
    End Property
    Friend ReadOnly Property ServiceName() As String
        Get
            Return lServiceName
        End Get
    End Property

    Friend ReadOnly Property ServiceDescription() As String
        Get
            Return lServiceDescription
        End Get
    End Property

    Friend Property WebUpdateVersion() As String
        Get
            Return lWebUpdateVersion
        End Get
        Set(value As String)
            lWebUpdateVersion = value
        End Set
    End Property

    Friend ReadOnly Property WebUpdateCheck() As String
        Get
            Return lWebUpdateCheck
        End Get
    End Property

    Friend Property WebUpdateUrl() As String
        Get
            Return lWebUpdateUrl
        End Get
        Set(value As String)
            lWebUpdateUrl = value
        End Set
    End Property

    Friend ReadOnly Property WebUpdatePath() As String
        Get
            Return lWebUpdatePath
        End Get
    End Property
    Friend ReadOnly Property isTrial() As Boolean
        Get
            Return lTrial
        End Get
    End Property
    Friend ReadOnly Property isBeta() As Boolean
        Get
            isBeta = lBeta
        End Get
    End Property

    Friend ReadOnly Property Expiration() As String
        Get
            Expiration = lExpiration
        End Get
    End Property

    Friend ReadOnly Property Company() As String
        Get
            Company = lCompany
        End Get
    End Property

    Friend ReadOnly Property ProductName() As String
        Get
            ProductName = lProductName
        End Get
    End Property
    Friend ReadOnly Property ProductNameShort() As String
        Get
            ProductNameShort = lProductNameShort
        End Get
    End Property

    Friend ReadOnly Property LicExt() As String
        Get
            LicExt = lLicExt
        End Get
    End Property

    Friend ReadOnly Property LicExe() As String
        Get
            LicExe = lLicExe
        End Get
    End Property


    Friend Property LogName() As String
        Get
            LogName = lLogName
        End Get

        Set(ByVal Value As String)
            lLogName = Value
        End Set
    End Property
    Friend Property LogDir() As String
        Get
            LogDir = lLogDir
        End Get
        Set(ByVal Value As String)
            lLogDir = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the text after the first "=" on the first line of the embedded serials.txt whose
    ''' text before that "=" equals the argument exactly (case-sensitive). Returns an empty string
    ''' when there is no match or on any error.
    ''' </summary>
    Private Function ReadSerial(ProductName As String) As String

        Try
            Dim _assembly As Reflection.Assembly
            _assembly = Reflection.Assembly.GetExecutingAssembly()
            ' Single throws unless exactly one manifest resource name contains "serials.txt". The
            ' Catch below turns that throw into an empty-string result.
            Using stream As IO.Stream = _assembly.GetManifestResourceStream(_assembly.GetManifestResourceNames.Single(Function(x) x.Contains("serials.txt")))
                Using sr As New IO.StreamReader(stream)
                    Dim line As String
                    While Not sr.EndOfStream
                        line = sr.ReadLine
                        ' Replace returns the line unchanged when it does not match, for example
                        ' when it has no "=" or nothing after it. Such a line is only selected if
                        ' it equals the argument exactly, and its whole text is then returned.
                        If Text.RegularExpressions.Regex.Replace(line, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                            ' ([^\=]+) stops at the first "=", so "a=b=c" has the key "a" and the
                            ' value "b=c".
                            Return Text.RegularExpressions.Regex.Replace(line, "^([^\=]+)\=(.+)", "$2")
                        End If
                    End While
                End Using
            End Using
        Catch ex As Exception

        End Try
        ' Reached when no line matches, and also after any exception inside the Try, so callers
        ' cannot tell a missing entry from a failed read.
        Return ""
    End Function

End Class
