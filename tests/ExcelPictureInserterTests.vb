''' <summary>
''' Checks how ExcelPictureInserter places and sizes pictures, reports failures and lists shapes,
''' each time on a new in-memory workbook from NewBook or NewSheet with pictures that SavePicture
''' draws into temporary files. Expected sizes follow from 0.75 points a pixel and a default cell of
''' 15 by CellWidth points, so a 400x200 picture is 300x150 points. BookWithShapes builds the one
''' layout that the three listing tests read. The tests run one at a time, since the failure test
''' closes every open form.
''' </summary>
Public Class ExcelPictureInserterTests
    ' A default cell is 15 points high and (8.43 * 7 + 5) * 0.75 = 48.0075 points wide.
    Const CellWidth As Double = 48.0075

    <Fact>
    Public Sub InsertPictureIntoRangePlacesThePictureAndFitsTheCell()
        Dim sheet = NewSheet()
        Dim file = SavePicture(400, 200)
        Dim shp = ExcelPictureInserter.InsertPictureIntoRange(sheet.Range("B2"), file, ExcelPictureSizeType.FileSize, 0, 0, False, True, True)

        Assert.Equal(IO.Path.GetFileName(file), shp.Name)
        Assert.Equal(MsoShapeType.msoPicture, shp.Type)
        ' Left is column A's 48.0075 points plus a one-point margin, and top is row 1's 15 points
        ' plus one; width and height are 400x200 pixels at 0.75.
        AssertPoints({CellWidth + 1, 16, 300, 150}, shp.Left, shp.Top, shp.Width, shp.Height)
        ' resizeRow fits the row and the column to the picture and its 1-point margins.
        Assert.Equal(152, sheet.Range("B2").Height)
        ' The width is stored in characters and read back, so it matches 302 only to six places:
        ' (302 * 96 / 72 - 5) / 7 is about 56.81 characters, and (56.81 * 7 + 5) * 0.75 gives back
        ' 302.
        Assert.Equal(302, sheet.Range("B2").Width, 6)
    End Sub

    <Theory>
    <InlineData(ExcelPictureSizeType.CellSize, False, False, 72, 30)>
    <InlineData(ExcelPictureSizeType.CellHeight, False, True, 57, 29)>
    <InlineData(ExcelPictureSizeType.CellWidth, False, False, 72, 36)>
    <InlineData(ExcelPictureSizeType.FixedSize, True, False, 150, 75)>
    <InlineData(ExcelPictureSizeType.FixedSize, False, False, 30, 75)>
    Public Sub EachSizeTypeSizesThePicture(sizeType As ExcelPictureSizeType, fixedScale As Boolean, resizeCol As Boolean, width As Double, height As Double)
        ' A 400x200 picture into a cell 72 points wide (13 characters) and 30 high; the fixed
        ' size is 100 pixels high and 40 wide.
        Dim cell = NewSheet().Range("B2")
        cell.EntireRow.RowHeight = 30
        cell.EntireColumn.ColumnWidth = 13
        ' The fourth argument is the fixed height in pixels and the fifth the width. FixedSize
        ' without fixedScale gives 40 px = 30 pt wide and 100 px = 75 pt high, while with
        ' fixedScale the width follows the 2:1 picture, 150 pt. CellWidth keeps the ratio from the
        ' 72-point width, giving 36 high.
        Dim shp = ExcelPictureInserter.InsertPictureIntoRange(cell, SavePicture(400, 200), sizeType, 100, 40, fixedScale, False, resizeCol)
        AssertPoints({width, height}, shp.Width, shp.Height)
    End Sub

    <Fact>
    Public Sub InsertPictureIntoMergedRangeSizesByTheWholeArea()
        Dim sheet = NewSheet()
        sheet.Range("C4:D5").Merge()
        Dim shp = ExcelPictureInserter.InsertPictureIntoMergedRange(sheet.Range("C4"), SavePicture(400, 200), ExcelPictureSizeType.CellSize, 0, 0, False, False, False)

        ' The merged area's place is rounded to whole points (C4 starts at 96.015).
        AssertPoints({96, 45, 2 * CellWidth, 30}, shp.Left, shp.Top, shp.Width, shp.Height)
    End Sub

    <Fact>
    Public Sub MergedAreaSpreadsTheFitOverItsRowsAndColumns()
        Dim sheet = NewSheet()
        sheet.Range("C4:D5").Merge()
        ' A 60-point picture and its margins make 62 points: 31 a row, and 62 points in column
        ' widths, halved, a column.
        ExcelPictureInserter.InsertPictureIntoMergedRange(sheet.Range("C4"), SavePicture(80, 80), ExcelPictureSizeType.FileSize, 0, 0, False, True, True)

        ' The halving is done on the character width. 62 points is (62 * 96 / 72 - 5) / 7, about
        ' 11.10 characters, half is about 5.55, and (5.55 * 7 + 5) * 0.75 gives 32.875 points. The
        ' two columns together therefore measure 65.75, not 62, because each column adds its own
        ' 5-pixel padding.
        For Each cell In {"C4", "D4", "C5", "D5"}
            Assert.Equal(31, sheet.Range(cell).Height)
            Assert.Equal(32.875, sheet.Range(cell).Width, 6)
        Next
    End Sub

    <Fact>
    Public Sub SetCellCommentPicturePutsThePictureIntoTheCommentBox()
        Dim sheet = NewSheet()
        Assert.True(ExcelPictureInserter.SetCellCommentPicture(sheet.Range("B2"), SavePicture(400, 200), ExcelPictureSizeType.FileSize, 0, 0, False))

        Dim box = sheet.Range("B2").Comment.Shape
        Assert.Equal(MsoShapeType.msoComment, box.Type)
        ' With FileSize the comment box takes the picture's 300x150 points in place of the 100x60
        ' it is created with.
        AssertPoints({300, 150}, box.Width, box.Height)
        Assert.Contains(box, sheet.Shapes.Cast(Of Excel.Shape)())
    End Sub

    <Theory>
    <InlineData(ExcelPictureSizeType.CellSize, False, CellWidth, 15)>
    <InlineData(ExcelPictureSizeType.CellHeight, False, 30, 15)>
    <InlineData(ExcelPictureSizeType.CellWidth, False, 300, 150)>
    <InlineData(ExcelPictureSizeType.FixedSize, True, 150, 75)>
    <InlineData(ExcelPictureSizeType.FixedSize, False, 30, 75)>
    Public Sub EachSizeTypeSizesTheCommentBox(sizeType As ExcelPictureSizeType, fixedScale As Boolean, width As Double, height As Double)
        ' B2 is the default 48.0075x15 points: CellSize takes both, and CellHeight takes the 15
        ' and doubles it for the 2:1 picture to 30 wide. The FixedSize rows match the range
        ' theory's.
        Dim cell = NewSheet().Range("B2")
        ExcelPictureInserter.SetCellCommentPicture(cell, SavePicture(400, 200), sizeType, 100, 40, fixedScale)
        AssertPoints({width, height}, cell.Comment.Shape.Width, cell.Comment.Shape.Height)
    End Sub

    <Fact>
    Public Sub PicturesThatCannotBePlacedAreShownLoggedAndGiveNothing()
        Dim log As New IO.StringWriter()
        Dim listener As New TextWriterTraceListener(log)
        Dim shown As New HashSet(Of Form)
        ' This Windows Forms timer ticks on the test thread, and MessageBox.Show runs its own
        ' message loop. The tick therefore still comes while a box waits, closes it, and lets the
        ' call return.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                                        ' The HashSet counts each box once, even if two ticks see
                                        ' it before it closes.
                                        shown.Add(box)
                                        box.Close()
                                    Next
                                End Sub
        Trace.Listeners.Add(listener)
        closer.Start()
        Try
            Dim cell = NewSheet().Range("B2")
            Dim missing = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
            Assert.Null(ExcelPictureInserter.InsertPictureIntoRange(cell, missing, ExcelPictureSizeType.FileSize, 0, 0, False, True, True))
            Assert.Null(ExcelPictureInserter.InsertPictureIntoMergedRange(cell, missing, ExcelPictureSizeType.FileSize, 0, 0, False, True, True))
            Assert.False(ExcelPictureInserter.SetCellCommentPicture(cell, missing, ExcelPictureSizeType.FileSize, 0, 0, False))
            ' A picture that loads but whose comment cannot be added (two cells) fails too.
            Assert.False(ExcelPictureInserter.SetCellCommentPicture(NewSheet().Range("B2:C2"), SavePicture(4, 4), ExcelPictureSizeType.FileSize, 0, 0, False))
        Finally
            closer.Dispose()
            ' Removing the listener keeps later tests from writing into this log, and disposing
            ' the timer stops it closing their forms.
            Trace.Listeners.Remove(listener)
        End Try
        Assert.Equal(4, shown.Count)
        ' Each expected trace line names a file ending in .png, the missing path as well as
        ' SavePicture's, so counting those lines gives one per failed call.
        Assert.Equal(4, log.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).Count(Function(line) line.Contains(".png")))
    End Sub

    ''' <summary>Sheet 1: a picture from B2 over C3 (75x30 points), a rectangle at A1 and a comment; sheet 2: a picture.</summary>
    Private Shared Function BookWithShapes() As Excel.Workbook
        Dim book = NewBook()
        Dim first As Excel.Worksheet = book.Worksheets(1)
        ExcelPictureInserter.InsertPictureIntoRange(first.Range("B2"), SavePicture(100, 40), ExcelPictureSizeType.FileSize, 0, 0, False, False, False)
        first.Shapes.AddShape(MsoAutoShapeType.msoShapeRectangle, 0, 0, 10, 10)
        ExcelPictureInserter.SetCellCommentPicture(first.Range("D8"), SavePicture(40, 20), ExcelPictureSizeType.FileSize, 0, 0, False)
        ' Worksheets.Add gives a second sheet, so the workbook listings must reach past the first
        ' sheet.
        ExcelPictureInserter.InsertPictureIntoRange(book.Worksheets.Add().Range("B2"), SavePicture(40, 20), ExcelPictureSizeType.FileSize, 0, 0, False, False, False)
        Return book
    End Function

    <Fact>
    Public Sub GetWorkbookShapesListsPicturesAndCommentsOrEveryShape()
        Dim book = BookWithShapes()
        ' Three is the two pictures and the comment box; the rectangle makes four.
        Assert.Equal(3, ExcelPictureInserter.GetWorkbookShapes(book, False).Count)
        Assert.Equal(4, ExcelPictureInserter.GetWorkbookShapes(book, True).Count)
    End Sub

    <Fact>
    Public Sub GetWorksheetShapesListsTheSheetsPictures()
        Dim sheet As Excel.Worksheet = BookWithShapes().Worksheets(1)
        Dim types = ExcelPictureInserter.GetWorksheetShapes(sheet, False).Select(Function(s) s.Type)
        ' The order follows the sheet's shapes, picture then comment, and leaves out the rectangle
        ' added between them.
        Assert.Equal(New MsoShapeType() {MsoShapeType.msoPicture, MsoShapeType.msoComment}, types.ToArray())
        Assert.Equal(3, ExcelPictureInserter.GetWorksheetShapes(sheet, True).Count)
        ' A Nothing sheet gives an empty list rather than an exception.
        Assert.Empty(ExcelPictureInserter.GetWorksheetShapes(Nothing, True))
    End Sub

    <Fact>
    Public Sub GetShapesInRangeTakesTheShapesWhoseTopLeftCellIsInIt()
        Dim sheet As Excel.Worksheet = BookWithShapes().Worksheets(1)
        ' The picture reaches into C2:C3 but starts in B2.
        Assert.Empty(ExcelPictureInserter.GetShapesInRange(sheet.Range("C2:C3"), True))
        Assert.Equal(1, ExcelPictureInserter.GetShapesInRange(sheet.Range("B2:C3"), False).Count)
        ' The rectangle at A1 counts only when every shape is asked for.
        Assert.Empty(ExcelPictureInserter.GetShapesInRange(sheet.Range("A1"), False))
        Assert.Equal(1, ExcelPictureInserter.GetShapesInRange(sheet.Range("A1"), True).Count)
    End Sub

    <Fact>
    Public Sub CopyShapeToBitmapGivesTheShapeAtItsPixelSize()
        Dim sheet = NewSheet()
        Dim shp = ExcelPictureInserter.InsertPictureIntoRange(sheet.Range("B2"), SavePicture(40, 20), ExcelPictureSizeType.FileSize, 0, 0, False, False, False)
        Dim copied = ExcelPictureInserter.CopyShapeToBitmap(shp)
        ' Mono's clipboard keeps no bitmaps, so there it gives Nothing.
        If copied IsNot Nothing Then Assert.Equal(New Size(40, 20), copied.Size)
        Assert.Null(ExcelPictureInserter.CopyShapeToBitmap(Nothing))
    End Sub
End Class
