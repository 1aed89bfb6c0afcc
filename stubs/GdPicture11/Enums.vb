' Stands in for GdPicture.NET 11: the enumerations the programs use.
Namespace Global.GdPicture11
    Public Enum GdPictureStatus
        OK = 0
        GenericError = 1
        InvalidParameter = 2
        FileNotFound = 3
        UnsupportedFormat = 4
        ToolFailed = 5
    End Enum
    Public Enum ViewerZoomMode
        ZoomModeCustom = 0
        ZoomModeFitToViewer = 2
        ZoomModeWidthViewer = 3
    End Enum
    Public Enum ViewerMouseMode
        MouseModeDefault = 0
        MouseModeAreaSelection = 1
        MouseModePan = 2
        MouseModeZoom = 3
        MouseModeZoomRectangle = 4
        MouseModeHandScroll = 5
    End Enum
    Public Enum ViewerMouseWheelMode
        MouseWheelModeZoom = 0
    End Enum
    ''' <summary>
    ''' Only the members the programs use are declared, with the values shown. GdPicture's own
    ''' viewer and format enumerations have more members, so any other position, alignment or format
    ''' has no name here.
    ''' </summary>
    Public Enum ViewerDocumentPosition
        DocumentPositionTopCenter = 1
        DocumentPositionTopRight = 3
    End Enum
    Public Enum ViewerDocumentAlignment
        DocumentAlignmentBottomLeft = 7
        DocumentAlignmentMiddleRight = 5
    End Enum
    Public Enum DisplayQuality
        DisplayQualityBicubic = 4
    End Enum
    Public Enum TextAlignment
        TextAlignmentCenter = 1
    End Enum
    Public Enum ThumbnailAlignment
        ThumbnailAlignmentVertical = 2
    End Enum
    Public Enum MouseButton
        MouseButtonLeft = 1
        mbLeft = 1
        MouseButtonRight = 2
    End Enum
    Public Enum DocumentFormat
        DocumentFormatUNKNOWN = 0
        DocumentFormatPDF = 1
        DocumentFormatTIFF = 2
        DocumentFormatJPEG = 3
        DocumentFormatPNG = 4
        DocumentFormatBMP = 5
    End Enum
    Public Enum TiffCompression
        TiffCompressionAUTO = 0
        TiffCompressionNONE = 1
        TiffCompressionLZW = 2
        TiffCompressionCCITT4 = 3
    End Enum
    Public Enum ImagingContext
        ContextUnknown = 0
    End Enum
    ''' <summary>1 = global (Otsu) threshold, 3 = error-diffusion dither.</summary>
    Public Enum BitonalReduction
        BitonalReductionThreshold = 1
        BitonalReductionDither = 3
    End Enum
    <Flags> Public Enum LineRemoveOrientation
        LineRemoveOrientationHorizontal = 1
        LineRemoveOrientationVertical = 2
    End Enum
    ''' <summary>Bits as the programs' barcode settings use them; 2D kinds share the enum.</summary>
    <Flags> Public Enum Barcode1DReaderType
        Barcode1DReaderNone = 0
        Barcode1DReaderCode39 = 1
        Barcode1DReaderCode128 = 4
        Barcode1DReaderInterleaved2of5 = 8
        Barcode1DReaderCodabar = 32
        Barcode1DReaderPatchCode = 64
        BarcodePDF417 = 128
        BarcodeDataMatrix = 256
        BarcodeQR = 512
        Barcode1DReaderEAN13 = 1024
        Barcode1DReaderEAN8 = 2048
        Barcode1DReaderUPCA = 4096
        Barcode1DReaderUPCE = 8192
        Barcode1DReaderCode93 = 16384
        Barcode1DReaderAll = 1 Or 4 Or 8 Or 32 Or 1024 Or 2048 Or 4096 Or 8192 Or 16384
    End Enum
End Namespace
