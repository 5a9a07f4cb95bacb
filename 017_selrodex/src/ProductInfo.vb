''' <summary>
''' Holds fixed product, licensing, service and file-name settings as field initialisers and exposes
''' them mostly through read-only properties. A few properties have setters: MachineInfo, DBO,
''' StartupDir, the web update values, LogName and LogDir, so that callers can fill those values in
''' at run time. The constructor reads the daemon count from an embedded text resource through
''' ReadSerial and builds Version from it, so NumDaemons and Version only hold real values once New
''' has run. StartupDir and the default LogDir both come from the entry assembly's folder, worked
''' out when the instance is created.
''' </summary>
Public Class ProductInfo

    ''' <summary>
    ''' Neither flag has a setter and nothing in the class assigns them, so isTrial and isBeta
    ''' always return False.
    ''' </summary>
    Private lTrial As Boolean = False
    Private lBeta As Boolean = False
    Public rcVersion As String = "Release 5.17.0"
    Public rcUpdateMessage As String = "Ny version av Obterel krävs."

    Friend LicensePackKey As String = "YOUR_LICENSE_PACK_KEY"
    Friend OnlineCheckKey As String = "YOUR_ONLINE_CHECK_KEY"
    Friend OnlineCheckSupport As String = "helpdesk@obterel.example"
    Friend OnlineCheckURL As String = "lic.melvomex.example/licensesvc/MelvomexLicense.svc"
    Friend OnlineCheckInterval As Integer = 7
    Friend OnlineCheckGracePeriod As Integer = 14
    Friend DoOnlineCheck As Boolean = True

    ''' <summary>
    ''' This default of 10 is replaced in New by the cpVersion value from the embedded serials
    ''' resource.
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
    ''' These two have no initial value, so WebUpdateUrl and WebUpdateVersion return Nothing until a
    ''' caller sets them.
    ''' </summary>
    Private lWebUpdateUrl As String
    Private lWebUpdateVersion As String
    Private lDBO As Boolean = False
    Private lMachineInfo As String = ""
    Private lSpecial As String = "*"
    ''' <summary>
    ''' LogName has no initial value and returns Nothing until it is set.
    ''' </summary>
    Private lLogName As String
    ''' <summary>
    ''' Field initialisers run before the constructor body, so the default log folder is the Logging
    ''' subfolder next to the entry executable. The LogDir setter can replace it later.
    ''' </summary>
    Private lLogDir As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location) & "\Logging"
    ''' <summary>
    ''' This uses the same base folder as lLogDir, and config paths are built from it as StartupDir
    ''' followed by \Config\ and the ini name.
    ''' </summary>
    Private lStartupDir As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location)

    Public lApiKeyList As String = "YOUR_API_KEY_LIST"

    Private lCertificateKEY As String = "YOUR_CERTIFICATE_THUMBPRINT"
    Private lCertificatePassword As String = "YOUR_CERTIFICATE_PASSWORD"

    Private lRemoteControlService As String = "quavinorrc_server"
    Private lRemoteControlPort As String = "7420"

    ''' <summary>
    ''' The field initialisers have already run at this point, so the assignment below overwrites
    ''' the default daemon count.
    ''' </summary>
    Sub New()
        ' The resource must contain a cpVersion line whose value fits a Short. ReadSerial returns
        ' an empty string when it does not, and Short.Parse throws on that, so construction fails.
        lNumDaemons = Short.Parse(ReadSerial("cpVersion"))
        ' Version is FULL followed by the count. For example, a cpVersion value of 12 gives
        ' NumDaemons 12 and Version FULL12.
        lVersion = "FULL" & lNumDaemons.ToString
    End Sub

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

    ''' <summary>
    ''' This is a writable slot with an empty default, and the class itself never fills it.
    ''' </summary>
    Friend Property MachineInfo() As String
        Get
            Return lMachineInfo
        End Get
        Set(ByVal value As String)
            lMachineInfo = value
        End Set
    End Property

    Friend ReadOnly Property LicenseHive() As String
        Get
            Return lLicenseHive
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
        Set(ByVal value As Boolean)
            lDBO = value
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
    ''' Setting this does not move LogDir, which was fixed from the original startup folder when the
    ''' instance was created.
    ''' </summary>
    Friend Property StartupDir() As String
        Get
            Return lStartupDir
        End Get
        Set(ByVal value As String)
            lStartupDir = value
        End Set
    End Property


    Friend ReadOnly Property NumDaemons As Short
        Get
            Return lNumDaemons
        End Get
    End Property

    Friend ReadOnly Property ServiceName As String
        Get
            Return lServiceName
        End Get
    End Property

    Friend ReadOnly Property ServiceDescription As String
        Get
            Return lServiceDescription
        End Get
    End Property

    Friend Property WebUpdateVersion() As String
        Get
            Return lWebUpdateVersion
        End Get
        Set(ByVal value As String)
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
        Set(ByVal value As String)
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
            Return lBeta
        End Get
    End Property

    Friend ReadOnly Property Expiration() As String
        Get
            Return lExpiration
        End Get
    End Property

    Friend ReadOnly Property Company() As String
        Get
            Return lCompany
        End Get
    End Property

    Friend ReadOnly Property ProductName() As String
        Get
            Return lProductName
        End Get
    End Property

    Friend ReadOnly Property ProductNameShort() As String
        Get
            Return lProductNameShort
        End Get
    End Property

    Friend ReadOnly Property LicExt() As String
        Get
            Return lLicExt
        End Get
    End Property

    Friend ReadOnly Property LicExe() As String
        Get
            Return lLicExe
        End Get
    End Property

    Friend Property LogName() As String
        Get
            Return lLogName
        End Get
        Set(ByVal value As String)
            lLogName = value
        End Set
    End Property
    Friend Property LogDir() As String
        Get
            Return lLogDir
        End Get
        Set(ByVal value As String)
            lLogDir = value
        End Set
    End Property


    ''' <summary>
    ''' Finds a key=value entry in the embedded resource whose name contains serials.txt and returns
    ''' the value of the first line whose key equals the argument, compared case-sensitively.
    ''' Despite its name, the parameter is the key. A missing key yields an empty string. So does
    ''' any failure, including zero or several matching resource names, since Single throws in both
    ''' cases.
    ''' </summary>
    Private Function ReadSerial(ProductName As String) As String

        Try
            Dim iThisAssembly As Reflection.Assembly
            iThisAssembly = Reflection.Assembly.GetExecutingAssembly
            Using iStream As IO.Stream = iThisAssembly.GetManifestResourceStream(iThisAssembly.GetManifestResourceNames.Single(Function(x) x.Contains("serials.txt")))
                Using oReader As New IO.StreamReader(iStream)
                    Do While Not oReader.EndOfStream
                        Dim lLine As String = oReader.ReadLine
                        ' The key is everything before the first equals sign, so cpVersion=12
                        ' gives cpVersion. A line with no equals sign, or nothing after it, does
                        ' not match the pattern, so Replace returns it unchanged and the whole
                        ' line is compared.
                        If System.Text.RegularExpressions.Regex.Replace(lLine, "^([^\=]+)\=(.+)", "$1") = ProductName Then
                            ' The value is everything after the first equals sign, so cpVersion=12
                            ' yields 12, and any later equals signs stay in the value.
                            Return System.Text.RegularExpressions.Regex.Replace(lLine, "^([^\=]+)\=(.+)", "$2")
                        End If
                    Loop
                End Using
            End Using

        Catch ex As Exception
        End Try

        ' This is reached when no line carries the key or when the exception above was swallowed.
        Return ""

    End Function

End Class
