' Places image files on Excel worksheets, either as embedded pictures sized to a target range or
' as the picture fill of a cell comment, and collects picture shapes back from workbooks, sheets
' or ranges. Each insert method opens the file with System.Drawing only to read its pixel size and
' releases it. It then derives a box in points from the chosen ExcelPictureSizeType before calling
' into Excel. The two range inserters share the same sizing branches, but the merged variant
' measures the merge area and spreads the new row heights and column widths over its rows and
' columns. Retrieval methods filter Shapes by type and, for ranges, by top-left cell. A shape can
' be turned into a Bitmap through the clipboard and rotated with RotateImage.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports PictureTool
Imports Microsoft.Office
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports NewMem.ProductVer

Namespace ExcelImageTools
    ''' <summary>
    ''' Holds only shared helpers and no fields, so calls do not depend on each other and may be
    ''' made in any order.
    ''' </summary>
    Class ExcelPictureInserter
#Region "插入图片"
        ''' <summary>
        ''' 插入图片（未放入组）
        ''' </summary>
        ''' <param name="bExcelRange">将图片插入到区域的左上角</param>
        ''' <param name="strFileFullName">图片文件绝对路径</param>
        ''' <param name="sizeType">图片大小设置</param>
        ''' <param name="fixedHeight">固定高(以sizeType= ExcelPictureSizeType.FixedSize时，固定宽高有效)</param>
        ''' <param name="fixedWidth">固定宽(以sizeType= ExcelPictureSizeType.FixedSize时，固定宽高有效)</param>
        ''' <param name="fixedScale">是否按比例</param>
        ''' <param name="resizeRow">是否自动调整行高</param>
        ''' <param name="resizeCol">是否自动调整列宽</param>
        ''' <remarks></remarks>
        Public Shared Function InsertPictureIntoRange(ByVal bExcelRange As Excel.Range, ByVal strFileFullName As String, ByVal sizeType As ExcelPictureSizeType, ByVal fixedHeight As Double, ByVal fixedWidth As Double, ByVal fixedScale As Boolean, ByVal resizeRow As Boolean, ByVal resizeCol As Boolean) As Excel.Shape

            ' Pixel size of the file, kept after the bitmap is released because the aspect-ratio
            ' branches below need it. The flow is: read the size, pick a box in points, embed the
            ' picture, optionally resize row and column, then name the shape; Nothing is returned
            ' if either Try block fails.
            Dim nWidth As Integer
            Dim nHeight As Integer

            '真实尺寸
            Dim realHeight As Double = bExcelRange.Height  '矩形框尺寸
            Dim realWidth As Double = bExcelRange.Width

            nWidth = 0
            nHeight = 0
            Try

                '尝试加载图片
                Dim bmp As Bitmap = Nothing
                ' Image.FromFile returns an Image, and the implicit conversion to Bitmap throws
                ' for a non-bitmap image such as a metafile; that, like a missing or unreadable
                ' file, lands in the Catch and ends the call with Nothing.
                bmp = Image.FromFile(strFileFullName)
                If bmp Is Nothing Then Return Nothing
                nWidth = bmp.Width
                nHeight = bmp.Height
                '图片原始大小 : bmp
                realHeight = UnitHelper.Px2Pound(bmp.Height)
                ' Once loading succeeds the box defaults to the file's own size, so a sizeType
                ' that matches none of the branches below ends up the same as FileSize.
                realWidth = UnitHelper.Px2Pound(bmp.Width)
                ' Image.FromFile keeps the file open until the image is disposed, so releasing it
                ' here lets Excel open the same file in AddPicture.
                bmp.Dispose()
                bmp = Nothing
                GC.Collect()
            Catch ex As Exception
                MessageLogger.ShowError("加载图片" & strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("加载图片" & ex.Message & "： " & strFileFullName)
                Return Nothing
            End Try

            '设置图片大小
            Try
                If sizeType = ExcelPictureSizeType.FileSize Then  '按文件大小
                    realHeight = UnitHelper.Px2Pound(nHeight)   '矩形框尺寸
                    realWidth = UnitHelper.Px2Pound(nWidth)
                ElseIf sizeType = ExcelPictureSizeType.CellSize Then '按单元格大小     
                    ' The 1-point inset on width and height is controlled by resizeCol, as is the
                    ' 1-point shift of Left and Top passed to AddPicture, so the picture sits
                    ' inside the cell edges; a 60 x 20 point cell with resizeCol gives a 59 x 19
                    ' box.
                    realHeight = bExcelRange.Height - IIf(resizeCol, 1, 0) '矩形框尺寸
                    realWidth = bExcelRange.Width - IIf(resizeCol, 1, 0)
                ElseIf sizeType = ExcelPictureSizeType.CellHeight Then '按单元格高，宽度适应(保持比例)
                    realHeight = bExcelRange.Height - IIf(resizeCol, 1, 0) '矩形框尺寸
                    ' Width follows the image aspect ratio from the inset height, then loses
                    ' another point: a 400 x 200 px image in a 30 pt high cell gives 29 and
                    ' 400/200*29-1 = 57 with resizeCol, or 30 and 60 without. Integer / Integer
                    ' yields a Double in VB, so the ratio is not truncated.
                    realWidth = nWidth / nHeight * realHeight - IIf(resizeCol, 1, 0)   '矩形框尺寸
                ElseIf sizeType = ExcelPictureSizeType.CellWidth Then
                    realWidth = bExcelRange.Width - IIf(resizeCol, 1, 0)
                    ' Mirror of the CellHeight case: width comes from the range and height is
                    ' scaled by the pixel ratio.
                    realHeight = nHeight / nWidth * realWidth - IIf(resizeCol, 1, 0)
                ElseIf sizeType = ExcelPictureSizeType.FixedSize Then '使用固定大小
                    If fixedScale Then '使用固定大小，并且按照比例
                        realHeight = UnitHelper.Px2Pound(fixedHeight)
                        ' fixedHeight goes to Px2Pound like a pixel count and the width is derived
                        ' in the same unit before conversion, so for a 400 x 200 px image and
                        ' fixedHeight 100 the value passed is 200; fixedWidth is ignored on this
                        ' path.
                        realWidth = UnitHelper.Px2Pound(nWidth / nHeight * fixedHeight)
                    Else
                        realHeight = UnitHelper.Px2Pound(fixedHeight)
                        realWidth = UnitHelper.Px2Pound(fixedWidth)
                    End If
                End If

                '插入图片
                Dim shp As Excel.Shape = bExcelRange.Worksheet.Shapes.AddPicture(strFileFullName,
                                                                           Microsoft.Office.Core.MsoTriState.msoFalse,
                                                                           Microsoft.Office.Core.MsoTriState.msoTrue,
                                                                           bExcelRange.Left + IIf(resizeCol, 1, 0),
                                                                           bExcelRange.Top + IIf(resizeCol, 1, 0),
                                                                           realWidth,
                                                                           realHeight)

                ' AddPicture above embeds a copy (LinkToFile false, SaveWithDocument true) at the
                ' range's top-left. Row height and column width both change only when resizeRow is
                ' true. They use the shape's actual size plus 2 points with resizeCol, one point
                ' for each side, and the width goes through Pound2ColumnWidth because ColumnWidth
                ' is not measured in points.
                If resizeRow Then
                    '改变行高
                    bExcelRange.EntireRow.RowHeight = shp.Height + IIf(resizeCol, 2, 0)   '行高
                    bExcelRange.EntireColumn.ColumnWidth = UnitHelper.Pound2ColumnWidth(shp.Width + IIf(resizeCol, 2, 0))
                End If

                '设置图片名
                If shp IsNot Nothing Then
                    shp.Name = IO.Path.GetFileName(strFileFullName) '设置图片的Name
                End If


                Return shp
            Catch ex As Exception
                ' Failures after loading, for example in AddPicture or the resize, are reported
                ' and fall through to Return Nothing; a shape already added by then stays on the
                ' sheet.
                MessageLogger.ShowError("设置图片" & strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("设置图片" & ex.Message & "： " & strFileFullName)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' 插入图片
        ''' </summary>
        ''' <param name="bExcelRange"></param>
        ''' <param name="strFileFullName"></param>
        ''' <param name="sizeType"></param>
        ''' <param name="fixedHeight"></param>
        ''' <param name="fixedWidth"></param>
        ''' <param name="fixedScale"></param>
        ''' <param name="resizeRow"></param>
        ''' <param name="resizeCol"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function InsertPictureIntoMergedRange(ByVal bExcelRange As Excel.Range, ByVal strFileFullName As String, ByVal sizeType As ExcelPictureSizeType, ByVal fixedHeight As Double, ByVal fixedWidth As Double, ByVal fixedScale As Boolean, ByVal resizeRow As Boolean, ByVal resizeCol As Boolean) As Excel.Shape
            ' Same flow as InsertPictureIntoRange, except that sizing and resizing use the whole
            ' merge area when bExcelRange is merged, and the insert position is rounded to whole
            ' points.
            Dim rngPictureCell As Excel.Range

            '处理合并单元格
            rngPictureCell = bExcelRange
            If bExcelRange.MergeCells Then
                ' MergeArea returns the whole merged block, so a 2 x 3 merge gives a box spanning
                ' all six cells rather than the single cell passed in.
                rngPictureCell = bExcelRange.MergeArea
            End If

            Dim nWidth As Integer
            Dim nHeight As Integer

            '真实尺寸
            Dim realHeight As Double = rngPictureCell.Height  '矩形框尺寸
            Dim realWidth As Double = rngPictureCell.Width

            nWidth = 0
            nHeight = 0
            Try

                '尝试加载图片
                Dim bmp As Bitmap = Nothing
                bmp = Image.FromFile(strFileFullName)
                If bmp Is Nothing Then Return Nothing
                nWidth = bmp.Width
                nHeight = bmp.Height
                '图片原始大小 : bmp
                realHeight = UnitHelper.Px2Pound(bmp.Height)
                realWidth = UnitHelper.Px2Pound(bmp.Width)
                bmp.Dispose()
                bmp = Nothing
                GC.Collect()
            Catch ex As Exception
                MessageLogger.ShowError("加载图片" & strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("加载图片" & ex.Message & "： " & strFileFullName)
                Return Nothing
            End Try

            '设置图片大小
            Try
                If sizeType = ExcelPictureSizeType.FileSize Then  '按文件大小
                    realHeight = UnitHelper.Px2Pound(nHeight)   '矩形框尺寸
                    realWidth = UnitHelper.Px2Pound(nWidth)
                ElseIf sizeType = ExcelPictureSizeType.CellSize Then '按单元格大小     
                    ' Size comes from the merge area while the insert position still uses
                    ' bExcelRange's own Left and Top, so the two line up when the top-left cell of
                    ' the merge is passed.
                    realHeight = rngPictureCell.Height - IIf(resizeCol, 1, 0) '矩形框尺寸
                    realWidth = rngPictureCell.Width - IIf(resizeCol, 1, 0)
                ElseIf sizeType = ExcelPictureSizeType.CellHeight Then '按单元格高，宽度适应(保持比例)
                    realHeight = rngPictureCell.Height - IIf(resizeCol, 1, 0) '矩形框尺寸
                    realWidth = nWidth / nHeight * realHeight - IIf(resizeCol, 1, 0)   '矩形框尺寸
                ElseIf sizeType = ExcelPictureSizeType.CellWidth Then
                    realWidth = rngPictureCell.Width - IIf(resizeCol, 1, 0)
                    realHeight = nHeight / nWidth * realWidth - IIf(resizeCol, 1, 0)
                ElseIf sizeType = ExcelPictureSizeType.FixedSize Then '使用固定大小
                    If fixedScale Then '使用固定大小，并且按照比例
                        realHeight = UnitHelper.Px2Pound(fixedHeight)
                        realWidth = UnitHelper.Px2Pound(nWidth / nHeight * fixedHeight)
                    Else
                        realHeight = UnitHelper.Px2Pound(fixedHeight)
                        realWidth = UnitHelper.Px2Pound(fixedWidth)
                    End If
                End If

                '插入图片
                Dim shp As Excel.Shape = rngPictureCell.Worksheet.Shapes.AddPicture(strFileFullName,
                                                                           Microsoft.Office.Core.MsoTriState.msoFalse,
                                                                           Microsoft.Office.Core.MsoTriState.msoTrue,
                                                                           CInt(bExcelRange.Left + IIf(resizeCol, 1, 0)),
                                                                           CInt(bExcelRange.Top + IIf(resizeCol, 1, 0)),
                                                                           realWidth,
                                                                           realHeight)

                ' With two or more cells the total height and width are split evenly: a shape 90
                ' pt high with resizeCol set gives 92 pt, so each of two merged rows gets 46 pt,
                ' and column widths are split the same way after Pound2ColumnWidth converts the
                ' total.
                If resizeRow Then
                    If rngPictureCell.Cells.Count >= 2 Then
                        Dim height As Double = shp.Height + IIf(resizeCol, 2, 0)
                        Dim width As Double = UnitHelper.Pound2ColumnWidth(shp.Width + IIf(resizeCol, 2, 0))
                        ' Each row's EntireRow is set, so every other cell in those sheet rows
                        ' changes height too; the same holds for the whole columns in the next
                        ' loop.
                        For Each r As Excel.Range In rngPictureCell.Rows
                            '改变行高
                            r.EntireRow.RowHeight = height / rngPictureCell.Rows.Count   '行高
                        Next
                        For Each r As Excel.Range In rngPictureCell.Columns
                            r.EntireColumn.ColumnWidth = width / rngPictureCell.Columns.Count
                        Next
                    Else
                        '改变行高
                        rngPictureCell.EntireRow.RowHeight = shp.Height + IIf(resizeCol, 2, 0)   '行高
                        rngPictureCell.EntireColumn.ColumnWidth = UnitHelper.Pound2ColumnWidth(shp.Width + IIf(resizeCol, 2, 0))
                    End If
                End If

                '设置图片名
                If Not shp Is Nothing Then
                    shp.Name = IO.Path.GetFileName(strFileFullName) '设置图片的Name
                End If


                Return shp
            Catch ex As Exception
                MessageLogger.ShowError("设置图片" & strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("设置图片" & ex.Message & "： " & strFileFullName)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' 插入批注
        ''' </summary>
        ''' <param name="bExcelRange">要插入批注的单元格</param>
        ''' <param name="strFileFullName">图片路径</param>
        ''' <param name="sizeType">批注大小类型</param>
        ''' <param name="fixedHeight">固定高度</param>
        ''' <param name="fixedWidth">固定宽度</param>
        ''' <param name="fixedScale">是否按比例设置大小</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SetCellCommentPicture(ByVal bExcelRange As Excel.Range, ByVal strFileFullName As String, ByVal sizeType As ExcelPictureSizeType, ByVal fixedHeight As Double, ByVal fixedWidth As Double, ByVal fixedScale As Boolean) As Boolean
            ' Reads only the pixel size of the file. The picture itself goes into the comment fill
            ' further down.
            '原始尺寸
            Dim nWidth As Integer = 0 '宽度像素
            Dim nHeight As Integer = 0 '高度像素

            '读取图片大小
            Try
                '尝试加载图片
                Dim bmp As Bitmap = Nothing
                bmp = Image.FromFile(strFileFullName)
                If bmp Is Nothing Then Return False
                nWidth = bmp.Width
                nHeight = bmp.Height
                bmp.Dispose()
                bmp = Nothing
                GC.Collect()
            Catch ex As Exception
                MessageLogger.ShowError("加载图片" & strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("加载图片" & ex.Message & "： " & strFileFullName)
                Return False
            End Try


            Dim rngCell As Excel.Range
            Try

                ' Comment path: drop any existing comment, add an empty one, size its shape from
                ' the file's pixels, fill it with the picture, then resize per sizeType. Returns
                ' True on success and False on a load or Excel failure.
                rngCell = bExcelRange
                '先删除批注，然后用静态的图片插入为新的批注
                rngCell.ClearComments()
                ' AddComment fails if the cell still has a comment, which is why ClearComments
                ' runs first.
                rngCell.AddComment("")

                rngCell.Comment.Shape.Width = UnitHelper.Px2Pound(nWidth)
                rngCell.Comment.Shape.Height = UnitHelper.Px2Pound(nHeight)
                ' UserPicture sets the image as the fill of the comment box, so the size changes
                ' below rescale the picture along with the box.
                rngCell.Comment.Shape.Fill.UserPicture(strFileFullName)

                '调整大小
                With rngCell.Comment.Shape
                    ' These sizes use the full cell with no inset. CellWidth and any other value
                    ' have no branch here, so the box keeps the pixel-based size set above. For
                    ' CellHeight, a 400 x 200 px image on a 15 pt row gives a 15 x 30 pt box.
                    If sizeType = ExcelPictureSizeType.FileSize Then  '按文件大小
                        .Height = UnitHelper.Px2Pound(nHeight)  '矩形框尺寸
                        .Width = UnitHelper.Px2Pound(nWidth)
                    ElseIf sizeType = ExcelPictureSizeType.CellSize Then '按单元格大小
                        .Height = bExcelRange.Height  '矩形框尺寸
                        .Width = bExcelRange.Width
                    ElseIf sizeType = ExcelPictureSizeType.CellHeight Then '按单元格高，宽度适应(保持比例)
                        .Height = bExcelRange.Height  '矩形框尺寸
                        .Width = nWidth / nHeight * .Height
                    ElseIf sizeType = ExcelPictureSizeType.FixedSize Then '使用固定大小
                        If fixedScale Then '使用固定大小，并且按照比例
                            .Height = UnitHelper.Px2Pound(fixedHeight)
                            .Width = UnitHelper.Px2Pound(nWidth / nHeight * fixedHeight)
                        Else
                            .Height = UnitHelper.Px2Pound(fixedHeight)
                            .Width = UnitHelper.Px2Pound(fixedWidth)
                        End If
                    End If
                End With


                rngCell = Nothing

                Return True
            Catch ex As Exception
                ' When this runs after ClearComments, the old comment is already gone and an empty
                ' or partly sized one may be left in its place.
                MessageLogger.ShowError(strFileFullName & "出错：" & ex.Message)
                Dbg.AddMsg("设置图片" & ex.Message & "： " & strFileFullName)
            End Try
            Return False
        End Function

#End Region

#Region "获取图片"
        ''' <summary>
        ''' 获取所有的图片，包括SHAPE和EXCELPICTURE SHAPES
        ''' </summary>
        ''' <param name="book"></param>
        ''' <param name="bIncludeMoreThanOne">是否包含拥有多张图片的图片组</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetWorkbookShapes(ByVal book As Excel.Workbook, ByVal bIncludeMoreThanOne As Boolean) As List(Of Excel.Shape)
            ' On Error Resume Next makes any failing sheet or shape access skip to the next
            ' statement, so such items are left out silently and the list is still returned. With
            ' bIncludeMoreThanOne every shape on every worksheet is collected, groups included;
            ' otherwise only plain pictures and comment shapes are kept.
            On Error Resume Next
            Dim lst As New List(Of Excel.Shape)
            If bIncludeMoreThanOne Then '包含合并图片组
                For Each s As Excel.Worksheet In book.Worksheets
                    For Each shp In s.Shapes
                        lst.Add(shp)
                    Next
                Next
            Else
                For Each s As Excel.Worksheet In book.Worksheets
                    For Each shp In s.Shapes
                        If shp.Type = Microsoft.Office.Core.MsoShapeType.msoPicture OrElse shp.Type = Microsoft.Office.Core.MsoShapeType.msoComment Then
                            lst.Add(shp)
                        End If
                    Next
                Next
            End If

            Return lst
        End Function

        ''' <summary>
        ''' 获取所有的图片，包括SHAPE和EXCELPICTURE SHAPES
        ''' </summary>
        ''' <param name="sheet"></param>
        ''' <param name="bIncludeMoreThanOne">是否包含拥有多张图片的图片组</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetWorksheetShapes(ByVal sheet As Excel.Worksheet, ByVal bIncludeMoreThanOne As Boolean) As List(Of Excel.Shape)
            On Error Resume Next
            Dim lst As New List(Of Excel.Shape)
            ' A missing sheet yields an empty list rather than Nothing, so callers can iterate the
            ' result directly.
            If (sheet Is Nothing) Then Return lst
            If bIncludeMoreThanOne Then '包含合并图片组
                For Each shp In sheet.Shapes
                    If Not shp Is Nothing Then
                        lst.Add(shp)
                    End If
                Next
            Else
                For Each shp As Excel.Shape In sheet.Shapes
                    If Not shp Is Nothing Then
                        If shp.Type = Microsoft.Office.Core.MsoShapeType.msoPicture OrElse shp.Type = Microsoft.Office.Core.MsoShapeType.msoComment Then
                            lst.Add(shp)
                        End If
                    End If
                Next
            End If

            Return lst
        End Function

        ''' <summary>
        ''' 获取所有可以放大、缩小、旋转、导出的图，包括单张图片和批注
        ''' </summary>
        ''' <param name="rangeNeedInterset"></param>
        ''' <param name="bIncludeMoreThanOne"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetShapesInRange(ByVal rangeNeedInterset As Excel.Range, ByVal bIncludeMoreThanOne As Boolean) As List(Of Excel.Shape)
            ' A shape counts as inside the range only by its top-left cell. One that starts above
            ' or left of the range but overlaps it is left out, and one that starts inside is
            ' taken even if it extends beyond. Intersect returns Nothing when the two ranges share
            ' no cell.
            On Error Resume Next
            Dim sheet As Excel.Worksheet = rangeNeedInterset.Worksheet
            '检索所有非合并不能放大、缩小、旋转
            Dim lstShapes As New List(Of Excel.Shape)
            If bIncludeMoreThanOne Then '包含合并图片组
                For Each shp As Excel.Shape In sheet.Shapes
                    If Not sheet.Application.Intersect(rangeNeedInterset, shp.TopLeftCell) Is Nothing Then
                        lstShapes.Add(shp)
                    End If
                Next
            Else
                For Each shp As Excel.Shape In sheet.Shapes
                    If shp.Type = Microsoft.Office.Core.MsoShapeType.msoPicture OrElse shp.Type = Microsoft.Office.Core.MsoShapeType.msoComment Then
                        If Not sheet.Application.Intersect(rangeNeedInterset, shp.TopLeftCell) Is Nothing Then
                            lstShapes.Add(shp)
                        End If
                    End If
                Next
            End If

            Return lstShapes
        End Function

        ''' <summary>
        ''' 获取一个shape的图片，返回位图
        ''' </summary>
        ''' <param name="shp"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function CopyShapeToBitmap(ByVal shp As Excel.Shape) As Bitmap
            ' Works through the system clipboard, which is cleared first so an older bitmap there
            ' cannot be returned; Excel then renders the shape as shown on screen in bitmap
            ' format. The user's clipboard contents are lost, and any step that fails is skipped
            ' by On Error Resume Next.
            On Error Resume Next
            If Not shp Is Nothing Then
                Clipboard.Clear()
                shp.CopyPicture(Excel.XlPictureAppearance.xlScreen, Excel.XlCopyPictureFormat.xlBitmap)
                If Clipboard.GetDataObject().GetDataPresent(DataFormats.Bitmap) Then
                    Return Clipboard.GetImage()
                End If
            End If
            Return Nothing
        End Function
#End Region

        Public Shared Function RotateImage(ByVal srcImage As Image, ByVal angle As Single) As Image

            ' Rotates about the image centre onto a new bitmap just large enough for the rotated
            ' corners, leaving uncovered areas transparent. srcImage is not disposed, and the
            ' caller owns the returned bitmap.
            Dim w As Integer = srcImage.Width
            Dim h As Integer = srcImage.Height

            Dim neww As Integer
            Dim newh As Integer

            ' This matrix only measures the rotated bounds; the drawing itself uses the Graphics
            ' transform set further down.
            Dim mt As New Matrix()

            mt.RotateAt(angle, New PointF(w / 2, h / 2), _
                Drawing.Drawing2D.MatrixOrder.Append)

            Dim gp As New Drawing2D.GraphicsPath()
            gp.AddRectangle(New RectangleF(0, 0, w, h))

            ' GetBounds with the matrix gives the box of the rotated rectangle: 100 x 50 at 90
            ' degrees gives 50 x 100, and 100 x 100 at 45 degrees gives about 141.4 square, which
            ' CInt rounds to 141.
            Dim r As RectangleF = gp.GetBounds(mt)

            neww = CInt(r.Width)
            newh = CInt(r.Height)

            Dim bmp As New Bitmap(neww, newh)
            Dim g As Graphics = Graphics.FromImage(bmp)

            g.InterpolationMode = Drawing2D.InterpolationMode.Bilinear
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' moveDist places the unrotated image so its centre matches the new bitmap's centre,
            ' and it can be negative. For 100 x 50 at 90 degrees it is (-25, 25), so rect is (-25,
            ' 25, 100, 50) with centre (25, 50), and rotating about that centre maps it onto 0..50
            ' by 0..100.
            Dim moveDist As New Point( _
                CInt((CInt(r.Width - w)) / 2), _
                CInt((CInt(r.Height - h)) / 2))

            Dim rect As New Rectangle(moveDist.X, moveDist.Y, w, h)

            Dim rectCenter As New Point( _
                CInt(rect.X + rect.Width / 2), _
                CInt(rect.Y + rect.Height / 2))

            ' Translate, rotate and translate back make RotateTransform turn about rectCenter
            ' instead of the origin. The order matters because each call prepends to the current
            ' transform.
            g.TranslateTransform(rectCenter.X, rectCenter.Y)
            g.RotateTransform(angle)
            g.TranslateTransform(-rectCenter.X, -rectCenter.Y)

            g.DrawImage(srcImage, rect)

            g.ResetTransform()

            g.Save()
            g.Dispose()

            gp.Dispose()
            mt.Dispose()

            Return bmp

        End Function

    End Class
End Namespace
