' The library's example: each picture named on the command line goes through every job once, on
' the first sheet of a new workbook of the Excel stand-in, and what comes back is printed.
Module Program
    ''' <summary>
    ''' Each picture gets a ten-row block: the first starts at row 1, the second at 11, the third at
    ''' 21. B{row}, the merge at rows row+2 to row+3, F{row} and the range A{row}:H{row+9} all stay
    ''' inside that block.
    ''' </summary>
    Sub Main(args As String())
        Dim app = CreateObject("Excel.Application")
        Dim book As Excel.Workbook = app.Workbooks.Add()
        Dim sheet As Excel.Worksheet = book.Worksheets(1)

        For i = 0 To args.Length - 1
            Dim file = IO.Path.GetFullPath(args(i))
            Dim row = 1 + 10 * i
            Console.WriteLine(file)
            Using img = Image.FromFile(file)
                Console.WriteLine($"  format: {ImageFormatNames.GetFormatName(img)}, {img.Width}x{img.Height} px")
                Dim turned = ExcelPictureInserter.RotateImage(img, 45)
                ' ChangeExtension replaces only the last extension, so photo.jpg becomes
                ' photo.rotated45.png beside the source file.
                Dim rotatedFile = IO.Path.ChangeExtension(file, ".rotated45.png")
                turned.Save(rotatedFile, ImageFormat.Png)
                Console.WriteLine($"  rotated by 45 degrees: {turned.Width}x{turned.Height} px, saved as {rotatedFile}")
            End Using

            Dim cell = sheet.Range("B" & row)
            ' FileSize with both resize flags True sizes the picture from its pixels at 0.75
            ' points each, so 400x200 pixels give 300x150 points. The cell's row and column then
            ' grow to 152x302, a one-point margin on each side, which the printed cell size shows.
            Dim shp = ExcelPictureInserter.InsertPictureIntoRange(cell, file, ExcelPictureSizeType.FileSize, 0, 0, False, True, True)
            Console.WriteLine($"  into cell B{row} by FileSize, fitting the cell: {Describe(shp)}; the cell is now {cell.Width:0.##}x{cell.Height:0.##} pt")

            Dim area = sheet.Range($"C{row + 2}:D{row + 3}")
            area.Merge()
            ' Only the merge's top-left cell is passed, but the picture is sized by the whole C:D
            ' area, so Merge has to run first.
            shp = ExcelPictureInserter.InsertPictureIntoMergedRange(sheet.Range("C" & (row + 2)), file, ExcelPictureSizeType.CellSize, 0, 0, False, False, False)
            Console.WriteLine($"  into merged C{row + 2}:D{row + 3} ({area.Width:0.##}x{area.Height:0.##} pt) by CellSize: {Describe(shp)}")

            ' FixedSize with fixedScale True takes the 100-pixel height (75 points) and keeps the
            ' picture's proportions, so a 400x200 picture gives a 150x75-point comment box.
            Dim ok = ExcelPictureInserter.SetCellCommentPicture(sheet.Range("F" & row), file, ExcelPictureSizeType.FixedSize, 100, 0, True)
            Console.WriteLine($"  into the comment of F{row} by FixedSize, 100 px high in scale: {ok}, {Describe(sheet.Range("F" & row).Comment.Shape)}")

            Console.WriteLine($"  pictures of the workbook: {Names(ExcelPictureInserter.GetWorkbookShapes(book, False))}")
            Console.WriteLine($"  pictures of the sheet: {Names(ExcelPictureInserter.GetWorksheetShapes(sheet, False))}")
            Console.WriteLine($"  pictures in A{row}:H{row + 9}: {Names(ExcelPictureInserter.GetShapesInRange(sheet.Range($"A{row}:H{row + 9}"), False))}")

            ' shp is now the merged-area picture from above. Nothing comes back where the
            ' clipboard keeps no bitmap.
            Dim copied = ExcelPictureInserter.CopyShapeToBitmap(shp)
            Console.WriteLine("  copied to a bitmap: " & If(copied Is Nothing, "none came back", $"{copied.Width}x{copied.Height} px"))
        Next

        Dim count = ExcelPictureInserter.GetWorkbookShapes(book, False).Count
        Using badge As New CtlNum With {.Text = count.ToString(), .Size = New Size(21, 21)}, bmp As New Bitmap(21, 21)
            badge.DrawToBitmap(bmp, New Rectangle(0, 0, 21, 21))
            bmp.Save("badge.png", ImageFormat.Png)
        End Using
        Console.WriteLine($"badge showing {count} pictures saved as {IO.Path.GetFullPath("badge.png")}")
    End Sub

    Function Describe(shp As Excel.Shape) As String
        Return $"{shp.Name}, {shp.Width:0.##}x{shp.Height:0.##} pt at ({shp.Left:0.##}, {shp.Top:0.##})"
    End Function

    Function Names(shapes As List(Of Excel.Shape)) As String
        Return $"{shapes.Count} ({String.Join(", ", shapes.Select(Function(s) s.Name))})"
    End Function
End Module
