' Stand-in for Excel, a host this machine lacks. It keeps workbooks in memory and does Excel's
' work for the members that the library calls: sizes in points from row heights and column
' widths, merged areas, comments and picture shapes. CreateObject("Excel.Application") makes it.
Namespace Microsoft.Office.Interop.Excel
    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        ''' <summary>The cells common to both ranges, or Nothing.</summary>
        Public Function Intersect(Arg1 As Range, Arg2 As Range) As Range
            ' Ranges on different sheets give Nothing in this stub, while Excel's Intersect raises
            ' an error for them. Only two ranges are taken, where Excel takes up to thirty.
            Dim row1 = Math.Max(Arg1.Row1, Arg2.Row1), col1 = Math.Max(Arg1.Col1, Arg2.Col1)
            Dim row2 = Math.Min(Arg1.Row2, Arg2.Row2), col2 = Math.Min(Arg1.Col2, Arg2.Col2)
            If Arg1.Worksheet IsNot Arg2.Worksheet OrElse row1 > row2 OrElse col1 > col2 Then Return Nothing
            Return New Range(Arg1.Worksheet, row1, col1, row2, col2)
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Function Add() As Workbook
            Return New Workbook(_app)
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(app As Application)
            Worksheets = New Sheets(app)
            Worksheets.Add()
        End Sub
    End Class

    ''' <summary>A workbook's sheets, 1-based.</summary>
    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _app As Application
        Private ReadOnly _items As New List(Of Worksheet)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Worksheet
            Get
                ' Only a 1-based number is taken in this stub; Excel's Sheets also takes a sheet
                ' name.
                Return _items(Index - 1)
            End Get
        End Property

        Public Function Add() As Worksheet
            Dim sheet As New Worksheet(_app)
            _items.Add(sheet)
            Return sheet
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576, MaxColumns As Integer = 16384
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
        ''' <summary>Column widths in characters.</summary>
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Friend ReadOnly MergedAreas As New List(Of Range)
        Friend ReadOnly Comments As New List(Of Comment)

        Public ReadOnly Property Application As Application
        Public ReadOnly Property Shapes As Shapes

        Friend Sub New(app As Application)
            Application = app
            Shapes = New Shapes(Me)
        End Sub

        ''' <summary>An address such as "B2" or "C4:D5".</summary>
        Public ReadOnly Property Range(Cell1 As String) As Range
            Get
                Dim parts = Cell1.ToUpperInvariant().Split(":"c)
                Dim first = ParseCell(parts(0)), last = ParseCell(parts(parts.Length - 1))
                Return New Range(Me, first.Y, first.X, last.Y, last.X)
            End Get
        End Property

        Private Shared Function ParseCell(address As String) As Point
            Dim col As Integer = 0, i As Integer = 0
            While Char.IsLetter(address(i))
                col = col * 26 + AscW(address(i)) - AscW("A"c) + 1
                i += 1
            End While
            Return New Point(col, Integer.Parse(address.Substring(i)))
        End Function

        Friend Function RowPoints(row As Integer) As Double
            Dim height As Double
            Return If(RowHeights.TryGetValue(row, height), height, 15)
        End Function

        Friend Function ColumnPoints(col As Integer) As Double
            Dim width As Double
            If Not ColumnWidths.TryGetValue(col, width) Then width = 8.43
            Return (width * 7 + 5) * 0.75
        End Function

        ''' <summary>The cell under the point (x, y), in points from the sheet's top-left corner.</summary>
        Friend Function CellAt(x As Double, y As Double) As Range
            Dim row = 1, bottom = RowPoints(1)
            While bottom <= y
                row += 1
                bottom += RowPoints(row)
            End While
            Dim col = 1, right = ColumnPoints(1)
            While right <= x
                col += 1
                right += ColumnPoints(col)
            End While
            Return New Range(Me, row, col, row, col)
        End Function
    End Class
End Namespace
