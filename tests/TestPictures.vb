' The tests' own pictures and sheets; message boxes are closed as soon as they are shown, since
' the test run shares one set of forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestPictures
    ''' <summary>Draws a picture of that many pixels and saves it to a new temporary file.</summary>
    Function SavePicture(width As Integer, height As Integer, Optional format As ImageFormat = Nothing) As String
        format = If(format, ImageFormat.Png)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & "." & format.ToString().ToLower())
        Using bmp As New Bitmap(width, height)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.SteelBlue)
            End Using
            bmp.Save(file, format)
        End Using
        Return file
    End Function

    ''' <summary>Compares points to six decimals, since sums of column widths carry rounding.</summary>
    Sub AssertPoints(expected As Double(), ParamArray actual As Double())
        Assert.Equal(expected.Select(Function(v) Math.Round(v, 6)), actual.Select(Function(v) Math.Round(v, 6)))
    End Sub

    Function NewBook() As Excel.Workbook
        Return New Excel.Application().Workbooks.Add()
    End Function

    Function NewSheet() As Excel.Worksheet
        Return NewBook().Worksheets(1)
    End Function
End Module
