Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Text

''' <summary>
''' Reads the EXIF tags of an image file through System.Drawing's property items. A tag that the
''' file does not hold reads as an empty string, 0 or Date.MinValue.
''' </summary>
Friend Class modEXIF
    Implements IDisposable

    Private ReadOnly lImage As Bitmap
    Private ReadOnly lMotorola As Boolean

    Public Sub New(ByVal fileName As String)
        lImage = New Bitmap(fileName)
        ' The TIFF header, first in a TIFF file and after "Exif\0\0" in a JPEG, names the byte order: "MM" big-endian.
        Dim head As String = Encoding.ASCII.GetString(IO.File.ReadAllBytes(fileName).Take(65536).ToArray())
        lMotorola = head.StartsWith("MM") OrElse head.Contains("Exif" & ChrW(0) & ChrW(0) & "MM")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        lImage.Dispose()
    End Sub

#Region "Texts"
    Public ReadOnly Property Artist As String
        Get
            Return GetText(&H13B)
        End Get
    End Property

    Public ReadOnly Property Description As String
        Get
            Return GetText(&H10E)
        End Get
    End Property

    Public ReadOnly Property Title As String
        Get
            Return GetText(&H320)
        End Get
    End Property

    Public ReadOnly Property Copyright As String
        Get
            Return GetText(&H8298)
        End Get
    End Property

    Public ReadOnly Property EquipmentMaker As String
        Get
            Return GetText(&H10F)
        End Get
    End Property

    Public ReadOnly Property EquipmentModel As String
        Get
            Return GetText(&H110)
        End Get
    End Property

    Public ReadOnly Property Software As String
        Get
            Return GetText(&H131)
        End Get
    End Property

    ''' <summary>The first 8 bytes name the character code (ASCII, UNICODE, JIS or none).</summary>
    Public ReadOnly Property UserComment As String
        Get
            Dim value As Byte() = GetValue(&H9286)
            If value Is Nothing OrElse value.Length <= 8 Then Return ""
            Dim code As String = Encoding.ASCII.GetString(value, 0, 8).TrimEnd(ChrW(0), " "c)
            If code = "UNICODE" Then Return Encoding.Unicode.GetString(value, 8, value.Length - 8).TrimEnd(ChrW(0))
            Return Encoding.ASCII.GetString(value, 8, value.Length - 8).TrimEnd(ChrW(0), " "c)
        End Get
    End Property
#End Region

#Region "Image"
    Public ReadOnly Property Width As Integer
        Get
            Return lImage.Width
        End Get
    End Property

    Public ReadOnly Property Height As Integer
        Get
            Return lImage.Height
        End Get
    End Property

    Public ReadOnly Property ResolutionX As Double
        Get
            Return lImage.HorizontalResolution
        End Get
    End Property

    Public ReadOnly Property ResolutionY As Double
        Get
            Return lImage.VerticalResolution
        End Get
    End Property

    Public ReadOnly Property _Orientation As String
        Get
            Select Case GetNumber(&H112)
                Case 1 : Return "TopLeft"
                Case 2 : Return "TopRight"
                Case 3 : Return "BottomRight"
                Case 4 : Return "BottomLeft"
                Case 5 : Return "LeftTop"
                Case 6 : Return "RightTop"
                Case 7 : Return "RightBottom"
                Case 8 : Return "LeftBottom"
                Case Else : Return ""
            End Select
        End Get
    End Property
#End Region

#Region "Dates"
    Public ReadOnly Property DateTimeLastModified As Date
        Get
            Return GetDate(&H132)
        End Get
    End Property

    Public ReadOnly Property DateTimeOriginal As Date
        Get
            Return GetDate(&H9003)
        End Get
    End Property

    Public ReadOnly Property DateTimeDigitized As Date
        Get
            Return GetDate(&H9004)
        End Get
    End Property
#End Region

#Region "Exposure"
    Public ReadOnly Property ISO As Integer
        Get
            Return CInt(GetNumber(&H8827))
        End Get
    End Property

    ''' <summary>Focal length in millimetres.</summary>
    Public ReadOnly Property FocalLength As Double
        Get
            Return GetNumber(&H920A)
        End Get
    End Property

    ''' <summary>The F-number, or else the APEX aperture value turned into one (F = 2^(Av/2)).</summary>
    Public ReadOnly Property _Aperture As String
        Get
            Dim f As Double = GetNumber(&H829D)
            If f = 0 AndAlso GetValue(&H9202) IsNot Nothing Then f = Math.Pow(2, GetNumber(&H9202) / 2)
            If f = 0 Then Return ""
            Return "F/" & Math.Round(f, 1).ToString(CultureInfo.InvariantCulture)
        End Get
    End Property

    Public ReadOnly Property _ExposureTime As String
        Get
            Dim t As Double = GetNumber(&H829A)
            If t = 0 Then Return ""
            If t < 1 Then Return "1/" & Math.Round(1 / t).ToString(CultureInfo.InvariantCulture) & " sec"
            Return t.ToString(CultureInfo.InvariantCulture) & " sec"
        End Get
    End Property

    Public ReadOnly Property _SubjectDistance As String
        Get
            If GetValue(&H9206) Is Nothing Then Return ""
            Return GetNumber(&H9206).ToString(CultureInfo.InvariantCulture) & " m"
        End Get
    End Property

    Public ReadOnly Property _ExposureMeteringMode As String
        Get
            If GetValue(&H9207) Is Nothing Then Return ""
            Select Case GetNumber(&H9207)
                Case 1 : Return "Average"
                Case 2 : Return "CenterWeightedAverage"
                Case 3 : Return "Spot"
                Case 4 : Return "MultiSpot"
                Case 5 : Return "MultiSegment"
                Case 6 : Return "Partial"
                Case 255 : Return "Other"
                Case Else : Return "Unknown"
            End Select
        End Get
    End Property

    Public ReadOnly Property _ExposureProgram As String
        Get
            If GetValue(&H8822) Is Nothing Then Return ""
            Select Case GetNumber(&H8822)
                Case 1 : Return "Manual"
                Case 2 : Return "Normal"
                Case 3 : Return "AperturePriority"
                Case 4 : Return "ShutterPriority"
                Case 5 : Return "Creative"
                Case 6 : Return "Action"
                Case 7 : Return "Portrait"
                Case 8 : Return "Landscape"
                Case Else : Return "NotDefined"
            End Select
        End Get
    End Property

    ''' <summary>Bit 0 of the Flash tag tells whether the flash fired.</summary>
    Public ReadOnly Property _FlashMode As String
        Get
            If GetValue(&H9209) Is Nothing Then Return ""
            If (CInt(GetNumber(&H9209)) And 1) = 1 Then Return "FlashFired"
            Return "FlashDidNotFire"
        End Get
    End Property

    Public ReadOnly Property _LightSource As String
        Get
            If GetValue(&H9208) Is Nothing Then Return ""
            Select Case GetNumber(&H9208)
                Case 1 : Return "Daylight"
                Case 2 : Return "Fluorescent"
                Case 3 : Return "Tungsten"
                Case 4 : Return "Flash"
                Case 9 : Return "FineWeather"
                Case 10 : Return "Cloudy"
                Case 11 : Return "Shade"
                Case 17 : Return "StandardA"
                Case 18 : Return "StandardB"
                Case 19 : Return "StandardC"
                Case 20 : Return "D55"
                Case 21 : Return "D65"
                Case 22 : Return "D75"
                Case 255 : Return "Other"
                Case Else : Return "Unknown"
            End Select
        End Get
    End Property
#End Region

#Region "Tag values"
    Private Function GetItem(ByVal id As Integer) As PropertyItem
        If Array.IndexOf(lImage.PropertyIdList, id) < 0 Then Return Nothing
        Return lImage.GetPropertyItem(id)
    End Function

    Private Function GetValue(ByVal id As Integer) As Byte()
        Dim item As PropertyItem = GetItem(id)
        If item Is Nothing Then Return Nothing
        Return item.Value
    End Function

    ''' <summary>An ASCII tag without its closing zero.</summary>
    Private Function GetText(ByVal id As Integer) As String
        Dim value As Byte() = GetValue(id)
        If value Is Nothing Then Return ""
        Return Encoding.UTF8.GetString(value).TrimEnd(ChrW(0)).Trim()
    End Function

    ''' <summary>The first value of a SHORT, LONG or (signed) RATIONAL tag.</summary>
    Private Function GetNumber(ByVal id As Integer) As Double
        Dim item As PropertyItem = GetItem(id)
        If item Is Nothing OrElse item.Value Is Nothing Then Return 0
        ' libgdiplus hands the value bytes in the file's order; BitConverter reads little-endian.
        Dim size As Integer = If(item.Type = 3, 2, 4)
        If lMotorola Then
            For i As Integer = 0 To item.Value.Length - size Step size
                Array.Reverse(item.Value, i, size)
            Next
        End If
        Select Case item.Type
            Case 3 : Return BitConverter.ToUInt16(item.Value, 0)
            Case 4 : Return BitConverter.ToUInt32(item.Value, 0)
            Case 9 : Return BitConverter.ToInt32(item.Value, 0)
            Case 5
                Dim den As UInteger = BitConverter.ToUInt32(item.Value, 4)
                If den = 0 Then Return 0
                Return BitConverter.ToUInt32(item.Value, 0) / den
            Case 10
                Dim den As Integer = BitConverter.ToInt32(item.Value, 4)
                If den = 0 Then Return 0
                Return BitConverter.ToInt32(item.Value, 0) / den
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>EXIF dates are written "yyyy:MM:dd HH:mm:ss".</summary>
    Private Function GetDate(ByVal id As Integer) As Date
        Dim value As Date
        If Date.TryParseExact(GetText(id), "yyyy:MM:dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return value
        Return Date.MinValue
    End Function
#End Region

End Class
