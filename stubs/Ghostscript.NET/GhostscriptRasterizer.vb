' Stand-in for Ghostscript.NET (version lookup and rasterizer): runs Debian's gs program instead of loading the Ghostscript library.
Imports System.Diagnostics
Imports System.Drawing
Imports System.IO

Namespace Ghostscript.NET

    <Flags>
    Public Enum GhostscriptLicense
        GPL = 1
        AFPL = 2
        Artifex = 4
    End Enum

    Public Class GhostscriptVersionInfo
        Public ReadOnly Property Version As Version
        Public ReadOnly Property LicenseType As GhostscriptLicense

        Private Sub New(ByVal version As Version, ByVal licenseType As GhostscriptLicense)
            Me.Version = version
            Me.LicenseType = licenseType
        End Sub

        ''' <summary>The gs program on the path (Debian ships the GPL build).</summary>
        Public Shared Function GetLastInstalledVersion(ByVal licenseType As GhostscriptLicense, ByVal licensePriority As GhostscriptLicense) As GhostscriptVersionInfo
            Return New GhostscriptVersionInfo(Version.Parse(Gs.Run("--version").Trim()), GhostscriptLicense.GPL)
        End Function
    End Class

    Friend Module Gs
        Friend Function Run(ByVal arguments As String) As String
            Using p As Process = Process.Start(New ProcessStartInfo("gs", arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True, .CreateNoWindow = True})
                Dim errors = p.StandardError.ReadToEndAsync()
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException($"gs failed ({p.ExitCode}): {errors.Result}{output}")
                Return output
            End Using
        End Function
    End Module

End Namespace

Namespace Ghostscript.NET.Rasterizer

    Public Class GhostscriptRasterizer
        Implements IDisposable

        Private _file As String

        Public Sub Open(ByVal path As String, ByVal versionInfo As GhostscriptVersionInfo, ByVal dllFromMemory As Boolean)
            If Not File.Exists(path) Then Throw New FileNotFoundException("File not found", path)
            _file = path
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return Integer.Parse(Gs.Run($"-q -dNODISPLAY -dNOSAFER -c ""({_file.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")}) (r) file runpdfbegin pdfpagecount = quit""").Trim())
            End Get
        End Property

        ''' <summary>Page pageNumber (from 1) as a picture at the given resolution.</summary>
        Public Function GetPage(ByVal xDpi As Integer, ByVal yDpi As Integer, ByVal pageNumber As Integer) As Image
            Dim png As String = System.IO.Path.GetTempFileName()
            Try
                Gs.Run($"-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=png16m -r{xDpi}x{yDpi} -dFirstPage={pageNumber} -dLastPage={pageNumber} ""-sOutputFile={png}"" ""{_file}""")
                Dim bmp As New Bitmap(New MemoryStream(File.ReadAllBytes(png)))
                bmp.SetResolution(xDpi, yDpi)
                Return bmp
            Finally
                File.Delete(png)
            End Try
        End Function

        Public Sub Close()
            _file = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
