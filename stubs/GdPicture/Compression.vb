' Stand-in for the GdPicture imaging SDK, which is not served: only the two enums that Settings
' declares fields of. Their members follow the compression lists of PropFileformatControl, and a
' profile stores them as numbers.
Public Enum TiffCompression
    Adobeflat
    Auto
    CCITT3
    CCITT4
    Deflate
    JPEG
    LZW
    [Next]
    None
    OJPEG
    Packbit
    RLE
    Thunderscan
End Enum

Public Enum ExrCompression
    None
    RLE
    ZIPS
    ZIP
    PIZ
    PXR24
    B44
End Enum
