' Stand-in for the Tesseract .NET wrapper (TesseractEngine, Pix, Page): Debian's tesseract program reads the picture; its word confidences give the mean confidence.
Imports System.Diagnostics
Imports System.IO

Namespace Tesseract

    Public Enum EngineMode
        TesseractOnly = 0
        LstmOnly = 1
        TesseractAndLstm = 2
        [Default] = 3
    End Enum

    ''' <summary>A picture file to be read.</summary>
    Public Class Pix
        Implements IDisposable

        Friend ReadOnly FilePath As String

        Private Sub New(ByVal filePath As String)
            Me.FilePath = filePath
        End Sub

        Public Shared Function LoadFromFile(ByVal filename As String) As Pix
            If Not File.Exists(filename) Then Throw New IOException("Failed to load image: " & filename)
            Return New Pix(filename)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The language data is taken from dataPath when it holds the language, else from the tesseract installation.</summary>
    Public Class TesseractEngine
        Implements IDisposable

        Private ReadOnly _dataPath As String
        Private ReadOnly _language As String
        Private ReadOnly _mode As EngineMode

        Public Sub New(ByVal datapath As String, ByVal language As String, ByVal engineMode As EngineMode)
            Dim dir As String = If(datapath, "").Replace("\", "/")
            _dataPath = If(File.Exists(Path.Combine(dir, language & ".traineddata")), dir, "")
            _language = language
            _mode = engineMode
        End Sub

        Public Function Process(ByVal image As Pix) As Page
            Dim outBase As String = Path.GetTempFileName()
            Try
                Dim args As String = $"""{image.FilePath}"" ""{outBase}"" -l {_language} --oem {CInt(_mode)}"
                If _dataPath <> "" Then args &= $" --tessdata-dir ""{_dataPath}"""
                Dim psi As New ProcessStartInfo("tesseract", args & " txt tsv") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True, .CreateNoWindow = True}
                Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                    Dim errors = p.StandardError.ReadToEndAsync()
                    p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New InvalidOperationException("Failed to initialise tesseract engine: " & errors.Result)
                End Using
                Dim confidences As New List(Of Double)
                For Each line As String In File.ReadAllLines(outBase & ".tsv").Skip(1)
                    Dim cols As String() = line.Split(ControlChars.Tab)
                    Dim conf As Double
                    If cols.Length >= 12 AndAlso cols(11).Trim() <> "" AndAlso Double.TryParse(cols(10), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, conf) AndAlso conf >= 0 Then confidences.Add(conf)
                Next
                Return New Page(File.ReadAllText(outBase & ".txt"), If(confidences.Count = 0, 0, CSng(confidences.Average() / 100)))
            Finally
                For Each f As String In {outBase, outBase & ".txt", outBase & ".tsv"}
                    If File.Exists(f) Then File.Delete(f)
                Next
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Page
        Implements IDisposable

        Private ReadOnly _text As String
        Private ReadOnly _confidence As Single

        Friend Sub New(ByVal text As String, ByVal confidence As Single)
            _text = text
            _confidence = confidence
        End Sub

        Public Function GetText() As String
            Return _text
        End Function

        ''' <summary>0 to 1.</summary>
        Public Function GetMeanConfidence() As Single
            Return _confidence
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
