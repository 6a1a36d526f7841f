Namespace PictureTool
''' <summary>
''' How a picture placed into a cell, a merged area or a comment is sized.
''' </summary>
Public Enum ExcelPictureSizeType
    FileSize
    CellSize
    CellHeight
    CellWidth
    FixedSize
End Enum
End Namespace
