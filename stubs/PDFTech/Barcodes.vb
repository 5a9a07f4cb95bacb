' Stand-in for the PDFTech library's barcode classes: ZXing.Net encodes the symbologies it has (others refuse at construction); the symbol is drawn as a picture.
Imports System.Drawing
Imports PdfSharp.Drawing
Imports ZXing
Imports ZXing.Common

Namespace PDFTech.Barcodes

    Public Enum Code128
        Automatic
        A
        B
        C
    End Enum

    Public Enum BearerBarStyle
        None
        HorizontalRules
        Frame
    End Enum

    Public Enum Code16kMode
        Mode0
        Mode1
        Mode2
    End Enum

    Public Enum DataMatrixEncoding
        Auto
        Ascii
        C40
        Text
        X12
        Edifact
        Base256
    End Enum

    Public Enum QRCodeEncoding
        Auto
        Numeric
        Alphanumeric
        [Byte]
        Kanji
    End Enum

    ''' <summary>A symbol with its size in its own unit; IsCodeValid tells whether the data can be encoded.</summary>
    Public MustInherit Class Barcode
        Protected ReadOnly Code As String
        Protected ReadOnly Format As BarcodeFormat
        Public Property UnitOfMeasure As UnitOfMeasure

        Protected Sub New(ByVal code As String, ByVal unit As UnitOfMeasure, ByVal format As BarcodeFormat)
            Me.Code = code
            Me.Format = format
            UnitOfMeasure = unit
        End Sub

        Protected Shared Function NotAvailable(ByVal name As String) As Exception
            Return New NotSupportedException($"The {name} symbology is not available in this stand-in")
        End Function

        Protected Overridable Function Hints() As Dictionary(Of EncodeHintType, Object)
            Return New Dictionary(Of EncodeHintType, Object) From {{EncodeHintType.MARGIN, 0}, {EncodeHintType.CHARACTER_SET, "UTF-8"}}
        End Function

        ''' <summary>The text that is encoded (some symbologies rewrite what they were given).</summary>
        Protected Overridable Function Content() As String
            Return Code
        End Function

        Friend Function Matrix() As BitMatrix
            Return New MultiFormatWriter().encode(Content(), Format, 0, 0, Hints())
        End Function

        Public ReadOnly Property IsCodeValid As Boolean
            Get
                Try
                    Matrix()
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property

        Friend MustOverride Function SizeInPoints() As XSize
        Friend MustOverride Function Render() As Bitmap
    End Class

    ''' <summary>Linear symbols: BarWidth is the whole symbol's width, BarHeight the bars' height.</summary>
    Public MustInherit Class Barcode1DBase
        Inherits Barcode

        Private _barWidth As Double = -1
        Public Property BarHeight As Double
        Public Property DisplayCode As Boolean = True
        Public Property BearerBarStyle As BearerBarStyle = BearerBarStyle.None
        Public Property BearerBarWidth As Double
        Public Property CharSet As Code128 = Code128.Automatic

        Protected Sub New(ByVal code As String, ByVal unit As UnitOfMeasure, ByVal format As BarcodeFormat)
            MyBase.New(code, unit, format)
            BarHeight = 15 * (72.0 / 25.4) / Points(unit)
            BearerBarWidth = 1 * (72.0 / 25.4) / Points(unit)
        End Sub

        ''' <summary>By default 0.33 mm a module.</summary>
        Public Property BarWidth As Double
            Get
                If _barWidth < 0 Then
                    Try
                        Return Matrix().Width * 0.33 * (72.0 / 25.4) / Points(UnitOfMeasure)
                    Catch
                        Return 0
                    End Try
                End If
                Return _barWidth
            End Get
            Set(ByVal value As Double)
                _barWidth = value
            End Set
        End Property

        Private Function TextHeight() As Double
            Return If(DisplayCode, BarHeight * 0.25, 0)
        End Function

        Friend Overrides Function SizeInPoints() As XSize
            Return New XSize(BarWidth * Points(UnitOfMeasure), (BarHeight + TextHeight()) * Points(UnitOfMeasure))
        End Function

        Friend Overrides Function Render() As Bitmap
            Dim m As BitMatrix = Matrix()
            Const px As Integer = 4
            Dim w As Integer = m.Width * px
            Dim barsH As Integer = Math.Max(1, CInt(w * BarHeight / BarWidth))
            Dim textH As Integer = CInt(w * TextHeight() / BarWidth)
            Dim bmp As New Bitmap(w, barsH + textH)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For x As Integer = 0 To m.Width - 1
                    If m(x, 0) Then g.FillRectangle(Brushes.Black, x * px, 0, px, barsH)
                Next
                If BearerBarStyle <> BearerBarStyle.None Then
                    Dim t As Integer = Math.Max(1, CInt(w * BearerBarWidth / BarWidth))
                    g.FillRectangle(Brushes.Black, 0, 0, w, t)
                    g.FillRectangle(Brushes.Black, 0, barsH - t, w, t)
                    If BearerBarStyle = BearerBarStyle.Frame Then
                        g.FillRectangle(Brushes.Black, 0, 0, t, barsH)
                        g.FillRectangle(Brushes.Black, w - t, 0, t, barsH)
                    End If
                End If
                If textH > 0 Then
                    Using f As New Font(FontFamily.GenericSansSerif, Math.Max(1, textH * 0.7F), GraphicsUnit.Pixel)
                        g.DrawString(Code, f, Brushes.Black, New RectangleF(0, barsH, w, textH), New StringFormat With {.Alignment = StringAlignment.Center})
                    End Using
                End If
            End Using
            Return bmp
        End Function

        ''' <summary>The data with a trailing check digit (weights 3,1 from the right, as GTIN/SSCC).</summary>
        Protected Shared Function WithMod10(ByVal digits As String) As String
            Dim sum As Integer = 0
            For i As Integer = 0 To digits.Length - 1
                sum += CInt(Val(digits(digits.Length - 1 - i))) * If(i Mod 2 = 0, 3, 1)
            Next
            Return digits & ((10 - sum Mod 10) Mod 10).ToString
        End Function

        Protected Shared Function Digits(ByVal text As String) As String
            Return New String(text.Where(AddressOf Char.IsDigit).ToArray())
        End Function
    End Class

    ''' <summary>Matrix symbols: ModuleSize is one module's side.</summary>
    Public MustInherit Class Barcode2DBase
        Inherits Barcode

        Public Property ModuleSize As Double
        Public Property Ratio As Double = 3
        Public Property BarWidth As Double
        Public Property Truncated As Boolean
        Public Property Mode As Code16kMode
        Public Property Encoding As DataMatrixEncoding = DataMatrixEncoding.Auto
        Public Property QRCodeEncoding As QRCodeEncoding = QRCodeEncoding.Auto

        Protected Sub New(ByVal code As String, ByVal unit As UnitOfMeasure, ByVal format As BarcodeFormat)
            MyBase.New(code, unit, format)
            ModuleSize = 0.5 * (72.0 / 25.4) / Points(unit)
        End Sub

        Friend Overrides Function SizeInPoints() As XSize
            Dim m As BitMatrix = Matrix()
            Return New XSize(m.Width * ModuleSize * Points(UnitOfMeasure), m.Height * ModuleSize * Points(UnitOfMeasure))
        End Function

        Friend Overrides Function Render() As Bitmap
            Dim m As BitMatrix = Matrix()
            Const px As Integer = 8
            Dim bmp As New Bitmap(m.Width * px, m.Height * px)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For y As Integer = 0 To m.Height - 1
                    For x As Integer = 0 To m.Width - 1
                        If m(x, y) Then g.FillRectangle(Brushes.Black, x * px, y * px, px, px)
                    Next
                Next
            End Using
            Return bmp
        End Function
    End Class

End Namespace

Namespace PDFTech.Barcodes.Barcode1D

    Public Class Codabar : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODABAR)
        End Sub
    End Class
    Public Class Code_128 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_128)
        End Sub
    End Class
    Public Class SwissPostParcel : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_128)
        End Sub
    End Class
    ''' <summary>GS1-128: FNC1 then the application identifiers and data, without the brackets.</summary>
    Public Class UccEan128 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_128)
        End Sub
        Protected Overrides Function Content() As String
            Return ChrW(&HF1) & Code.Replace("(", "").Replace(")", "").Replace(" ", "")
        End Function
    End Class
    Public Class UspsPicUccEan128 : Inherits UccEan128
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    ''' <summary>SSCC-18: GS1-128 with AI 00 and the check digit.</summary>
    Public Class Sscc18 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_128)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            If d.Length = 19 AndAlso d.StartsWith("00") Then d = d.Substring(2)
            If d.Length = 17 Then d = WithMod10(d)
            Return ChrW(&HF1) & "00" & d
        End Function
    End Class
    Public Class Code39 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_39)
        End Sub
    End Class
    Public Class NumlyNumber : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_39)
        End Sub
    End Class
    Public Class Code93 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.CODE_93)
        End Sub
    End Class
    Public Class Ean13 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.EAN_13)
        End Sub
    End Class
    Public Class Jan13 : Inherits Ean13
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    ''' <summary>ISBN, ISMN and ISSN as EAN-13 (978 / 979 0 / 977 prefixes for the short forms).</summary>
    Public Class Isbn : Inherits Ean13
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            Return If(d.Length >= 12, d, "978" & d.Substring(0, Math.Min(9, d.Length)))
        End Function
    End Class
    Public Class Ismn : Inherits Ean13
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            Return If(d.Length >= 12, d, "9790" & d.Substring(0, Math.Min(8, d.Length)))
        End Function
    End Class
    Public Class Issn : Inherits Ean13
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            Return If(d.Length >= 12, d, "977" & d.Substring(0, Math.Min(7, d.Length)) & "00")
        End Function
    End Class
    Public Class Ean8 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.EAN_8)
        End Sub
    End Class
    Public Class Jan8 : Inherits Ean8
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class UpcA : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.UPC_A)
        End Sub
    End Class
    Public Class Upc_E : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.UPC_E)
        End Sub
    End Class
    Public Class Msi : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.MSI)
        End Sub
    End Class
    Public Class Interleaved2of5 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.ITF)
        End Sub
    End Class
    Public Class Industrial2of5 : Inherits Interleaved2of5
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
            Throw NotAvailable("Industrial 2 of 5")
        End Sub
    End Class
    ''' <summary>ITF-14 / SCC-14: 13 digits and the check digit.</summary>
    Public Class Itf14 : Inherits Interleaved2of5
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            Return If(d.Length = 13, WithMod10(d), d)
        End Function
    End Class
    Public Class Scc14 : Inherits Itf14
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class Opc : Inherits Itf14
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class UspsSackLabel : Inherits Interleaved2of5
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class UspsTrayLabel : Inherits Interleaved2of5
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    ''' <summary>Deutsche Post Identcode (11 digits) and Leitcode (13 digits): 2 of 5 interleaved with a 4/9-weighted check digit.</summary>
    Public Class DeutschePostIdentcode : Inherits Interleaved2of5
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
        Protected Overrides Function Content() As String
            Dim d As String = Digits(Code)
            Dim sum As Integer = 0
            For i As Integer = 0 To d.Length - 1
                sum += CInt(Val(d(i))) * If(i Mod 2 = 0, 4, 9)
            Next
            Return d & ((10 - sum Mod 10) Mod 10).ToString
        End Function
    End Class
    Public Class DeutschePostLeitcode : Inherits DeutschePostIdentcode
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class

    ''' <summary>Symbologies ZXing.Net does not write: constructing one throws NotSupportedException.</summary>
    Public Class AustraliaPost : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Australia Post")
        End Sub
    End Class
    Public Class Code11 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Code 11")
        End Sub
    End Class
    Public Class Code32 : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Code 32")
        End Sub
    End Class
    Public Class IntelligentMail : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Intelligent Mail")
        End Sub
    End Class
    Public Class Kix : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("KIX")
        End Sub
    End Class
    Public Class Pharmacode : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Pharmacode")
        End Sub
    End Class
    Public Class Planet : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("PLANET")
        End Sub
    End Class
    Public Class Postnet : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("POSTNET")
        End Sub
    End Class
    Public Class Pzn : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("PZN")
        End Sub
    End Class
    Public Class RoyalMail : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Royal Mail")
        End Sub
    End Class
    Public Class SingaporePost : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Singapore Post")
        End Sub
    End Class
    Public Class Telepen : Inherits Barcode1DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Telepen")
        End Sub
    End Class
    Public Class UspsFim : Inherits Barcode1DBase
        Public Sub New(ByVal code As Integer)
            MyBase.New(code.ToString, UnitOfMeasure.Inches, BarcodeFormat.All_1D)
            Throw NotAvailable("USPS FIM")
        End Sub
    End Class
    Public Class UspsHorizontalBars : Inherits Barcode1DBase
        Public Sub New(ByVal code As Integer)
            MyBase.New(code.ToString, UnitOfMeasure.Inches, BarcodeFormat.All_1D)
            Throw NotAvailable("USPS horizontal bars")
        End Sub
    End Class

End Namespace

Namespace PDFTech.Barcodes.Barcode2D

    Public Class QRCode : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.QR_CODE)
        End Sub
    End Class
    Public Class DataMatrix : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.DATA_MATRIX)
        End Sub
    End Class
    Public Class Semacode : Inherits DataMatrix
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class AztecCode : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.AZTEC)
        End Sub
    End Class
    Public Class PDF417 : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.PDF_417)
        End Sub
        Protected Overrides Function Hints() As Dictionary(Of EncodeHintType, Object)
            Dim h As Dictionary(Of EncodeHintType, Object) = MyBase.Hints()
            h(EncodeHintType.PDF417_COMPACT) = Truncated OrElse TypeOf Me Is CompactPdf417
            Return h
        End Function
    End Class
    Public Class CompactPdf417 : Inherits PDF417
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class MacroPdf417 : Inherits PDF417
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit)
        End Sub
    End Class
    Public Class MicroPdf417 : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.PDF_417)
            Throw NotAvailable("MicroPDF417")
        End Sub
    End Class
    Public Class Code16k : Inherits Barcode2DBase
        Public Sub New(ByVal code As String, ByVal unit As UnitOfMeasure)
            MyBase.New(code, unit, BarcodeFormat.All_1D)
            Throw NotAvailable("Code 16K")
        End Sub
    End Class

End Namespace
