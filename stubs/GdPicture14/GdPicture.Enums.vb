' Stand-in for GdPicture.NET 14's option enums used by the PDF and imaging plug-ins (IPTC datasets and EXIF tags carry their standard numbers).
Namespace GdPicture14

    Public Enum PdfPageBox
        PdfPageBoxMediaBox = 1
        PdfPageBoxCropBox = 2
        PdfPageBoxBleedBox = 3
        PdfPageBoxTrimBox = 4
        PdfPageBoxArtBox = 5
        PdfPageMediaBox = 1
        PdfPageCropBox = 2
        PdfPageBleedBox = 3
        PdfPageTrimBox = 4
        PdfPageArtBox = 5
    End Enum

    Public Enum PdfMeasurementUnit
        PdfMeasurementUnitPoint = 1
        PdfMeasurementUnitInch = 2
        PdfMeasurementUnitMillimeter = 3
        PdfMeasurementUnitCentimeter = 4
    End Enum

    Public Enum PdfOrigin
        PdfOriginTopLeft = 1
        PdfOriginBottomLeft = 2
    End Enum

    Public Enum PdfBlendMode
        PdfBlendModeNormal = 0
    End Enum

    Public Enum PdfStandardFont
        PdfStandardFontCourier
        PdfStandardFontCourierBold
        PdfStandardFontHelvetica
        PdfStandardFontHelveticaBold
        PdfStandardFontTimesRoman
        PdfStandardFontTimesBold
    End Enum

    Public Enum PdfDestinationType
        DestinationTypeXYZ = 1
        XYZ = 1
    End Enum

    Public Enum PdfCompression
        None
        Zip
        CCITT4
        JBIG2
        JPEG
        JPEG2000
    End Enum

    Public Enum PdfViewerPageMode
        PageOnly
        UseOutlines
        UseThumbs
        FullScreen
        UseOptionalContent
        UseAttachments
    End Enum

    Public Enum PdfViewerLayoutMode
        SinglePage
        OneColumn
        TwoColumnLeft
        TwoColumnRight
        TwoPageLeft
        TwoPageRight
    End Enum

    Public Enum PdfViewerPreference
        HideToolbar
        HideMenubar
        HideWindowUI
        DisplayDocTitle
        PickTrayByPDFSize
    End Enum

    Public Enum PdfEncryption
        None
        RC440Bits
        RC4128Bits
        AES128Bits
        AES256Bits
    End Enum

    Public Enum DocumentFormat
        DocumentFormatUNKNOWN = 0
        DocumentFormatBMP = 1
        DocumentFormatGIF = 2
        DocumentFormatJPEG = 3
        DocumentFormatTIFF = 4
        DocumentFormatICO = 5
        DocumentFormatPNG = 6
        DocumentFormatPDF = 7
    End Enum

    Public Enum TiffCompression
        TiffCompressionAUTO
        TiffCompressionNONE
        TiffCompressionCCITTRLE
        TiffCompressionCCITT3
        TiffCompressionCCITT4
        TiffCompressionLZW
        TiffCompressionOJPEG
        TiffCompressionJPEG
        TiffCompressionNEXT
        TiffCompressionCCITTRLEW
        TiffCompressionPACKBITS
        TiffCompressionTHUNDERSCAN
        TiffCompressionADOBE_DEFLATE
        TiffCompressionDEFLATE
    End Enum

    Public Enum IconSize
        MicrosoftWindowsVistaOrLater16Or32BitsAlphaChannel16x16 = 16
        MicrosoftWindowsVistaOrLater16Or32BitsAlphaChannel32x32 = 32
    End Enum

    ''' <summary>IPTC-IIM application record (2) datasets, by dataset number.</summary>
    Public Enum IPTCTags
        IPTCTagObjectName = 5
        IPTCTagEditStatus = 7
        IPTCTagUrgency = 10
        IPTCTagCategory = 15
        IPTCTagSupplementalCategories = 20
        IPTCTagKeywords = 25
        IPTCTagSpecialInstructions = 40
        IPTCTagDateCreated = 55
        IPTCTagTimeCreated = 60
        IPTCTagOriginatingProgram = 65
        IPTCTagByline = 80
        IPTCTagBylineTitle = 85
        IPTCTagCity = 90
        IPTCTagSublocation = 92
        IPTCTagProvinceState = 95
        IPTCTagCountryCode = 100
        IPTCTagCountryName = 101
        IPTCTagOriginalTransmissionReference = 103
        IPTCTagHeadline = 105
        IPTCTagCredit = 110
        IPTCTagSource = 115
        IPTCTagCopyrightNotice = 116
        IPTCTagContact = 118
        IPTCTagCaption = 120
        IPTCTagWriterEditor = 122
    End Enum

    ''' <summary>EXIF/TIFF tags, by tag number.</summary>
    Public Enum Tags
        TagImageWidth = &H100
        TagImageLength = &H101
        TagImageDescription = &H10E
        TagMake = &H10F
        TagModel = &H110
        TagOrientation = &H112
        TagXResolution = &H11A
        TagYResolution = &H11B
        TagResolutionUnit = &H128
        TagSoftware = &H131
        TagDateTime = &H132
        TagArtist = &H13B
        TagCopyright = &H8298
        TagExposureTime = &H829A
        TagFNumber = &H829D
        TagISOSpeedRatings = &H8827
        TagDateTimeOriginal = &H9003
        TagDateTimeDigitized = &H9004
        TagFocalLength = &H920A
        TagUserComment = &H9286
        TagColorSpace = &HA001
        TagPixelXDimension = &HA002
        TagPixelYDimension = &HA003
    End Enum

    Public Enum TagType
        TagTypeByte = 1
        TagTypeASCII = 2
        TagTypeShort = 3
        TagTypeLong = 4
        TagTypeRational = 5
        TagTypeUndefined = 7
        TagTypeSLong = 9
        TagTypeSRational = 10
    End Enum

    ''' <summary>Same values as System.Drawing.RotateFlipType.</summary>
    Public Enum GdPictureRotateFlipType
        GdPictureRotateNoneFlipNone = 0
        GdPictureRotate90FlipNone = 1
        GdPictureRotate180FlipNone = 2
        GdPictureRotate270FlipNone = 3
        GdPictureRotateNoneFlipX = 4
        GdPictureRotate90FlipX = 5
        GdPictureRotate180FlipX = 6
        GdPictureRotate270FlipX = 7
    End Enum

End Namespace
