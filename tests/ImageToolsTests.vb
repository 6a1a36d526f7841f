''' <summary>
''' Checks the image helpers. RotateImage sizes its bitmap to the bounds of the turned picture:
''' 100x50 turned 90 degrees is 50x100, and a 100-pixel square turned 45 degrees is 100 x (cos 45 +
''' sin 45), about 141.4, so 141 square. GetFormatName is expected to give the raw format's name in
''' lower case after a dot, memorybmp for a bitmap made in memory, and a CtlNum drawn to a bitmap
''' must show at least one near-white pixel.
''' </summary>
Public Class ImageToolsTests
    <Fact>
    Public Sub RotateImageSizesTheBitmapToTheTurnedBounds()
        Using wide As New Bitmap(100, 50), square As New Bitmap(100, 100)
            Dim turned = ExcelPictureInserter.RotateImage(wide, 90)
            Assert.Equal(New Size(50, 100), turned.Size)
            Assert.Equal(New Size(141, 141), ExcelPictureInserter.RotateImage(square, 45).Size)
        End Using
    End Sub

    <Fact>
    Public Sub GetFormatNameNamesTheRawFormat()
        Using png = Image.FromFile(SavePicture(4, 4)), jpeg = Image.FromFile(SavePicture(4, 4, ImageFormat.Jpeg)), inMemory As New Bitmap(4, 4)
            Assert.Equal(".png", ImageFormats.ImageFormatNames.GetFormatName(png))
            Assert.Equal(".jpeg", ImageFormats.ImageFormatNames.GetFormatName(jpeg))
            Assert.Equal(".memorybmp", ImageFormats.ImageFormatNames.GetFormatName(inMemory))
        End Using
    End Sub

    <Fact>
    Public Sub CtlNumDrawsItsNumberInWhiteOverTheBadge()
        Using badge As New CtlNum With {.Text = "7", .Size = New Size(21, 21)}, bmp As New Bitmap(21, 21)
            badge.DrawToBitmap(bmp, New Rectangle(0, 0, 21, 21))
            Dim white = From x In Enumerable.Range(0, 21), y In Enumerable.Range(0, 21)
                        Let p = bmp.GetPixel(x, y) Where p.A > 200 AndAlso p.R > 200 AndAlso p.G > 200 AndAlso p.B > 200
            Assert.NotEmpty(white)
        End Using
    End Sub
End Class
