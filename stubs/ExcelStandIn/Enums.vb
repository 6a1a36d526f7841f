' Stand-in for Excel's interop enums: only the members that the library calls, with the values
' that Excel documents.
Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum

    Public Enum MsoShapeType
        msoAutoShape = 1
        msoComment = 4
        msoPicture = 13
    End Enum

    Public Enum MsoAutoShapeType
        msoShapeRectangle = 1
    End Enum
End Namespace

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlPictureAppearance
        xlScreen = 1
    End Enum

    Public Enum XlCopyPictureFormat
        xlBitmap = 2
    End Enum
End Namespace
