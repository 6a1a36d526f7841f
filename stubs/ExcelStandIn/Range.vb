' Stand-in for Excel's Range (see Application.vb): a block of cells on an in-memory sheet.
Namespace Microsoft.Office.Interop.Excel
    Public Class Range
        Implements IEnumerable

        Private Enum Walk
            Cells
            Rows
            Columns
        End Enum

        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
        Private ReadOnly _walk As Walk

        Public ReadOnly Property Worksheet As Worksheet

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.New(sheet, row1, col1, row2, col2, Walk.Cells)
        End Sub

        Private Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, walk As Walk)
            Worksheet = sheet
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
            _walk = walk
        End Sub

        Public ReadOnly Property Left As Double
            Get
                Return Sum(1, Col1 - 1, AddressOf Worksheet.ColumnPoints)
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Return Sum(1, Row1 - 1, AddressOf Worksheet.RowPoints)
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return Sum(Col1, Col2, AddressOf Worksheet.ColumnPoints)
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return Sum(Row1, Row2, AddressOf Worksheet.RowPoints)
            End Get
        End Property

        Private Shared Function Sum(first As Integer, last As Integer, points As Func(Of Integer, Double)) As Double
            Dim total As Double = 0
            For i = first To last
                total += points(i)
            Next
            Return total
        End Function

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Worksheet, Row1, 1, Row2, Worksheet.MaxColumns)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Worksheet, 1, Col1, Worksheet.MaxRows, Col2)
            End Get
        End Property

        ''' <summary>Sets the height, in points, of every row of the range.</summary>
        Public WriteOnly Property RowHeight As Double
            Set(value As Double)
                ' RowHeight and ColumnWidth are write-only in this stub, unlike Excel, where both
                ' can also be read.
                For r = Row1 To Row2
                    Worksheet.RowHeights(r) = value
                Next
            End Set
        End Property

        ''' <summary>Sets the width, in characters, of every column of the range.</summary>
        Public WriteOnly Property ColumnWidth As Double
            Set(value As Double)
                For c = Col1 To Col2
                    Worksheet.ColumnWidths(c) = value
                Next
            End Set
        End Property

        Private Function Holds(row As Integer, col As Integer) As Boolean
            Return row >= Row1 AndAlso row <= Row2 AndAlso col >= Col1 AndAlso col <= Col2
        End Function

        Public ReadOnly Property MergeCells As Boolean
            Get
                ' The merged area's own Range object, as MergeArea or Merge holds it, reads False
                ' in this stub because it is its own MergeArea. In Excel, every range inside a
                ' merged area reads True.
                Return MergeArea IsNot Me
            End Get
        End Property

        ''' <summary>The merged area that holds the range's first cell, or the range itself.</summary>
        Public ReadOnly Property MergeArea As Range
            Get
                Return If(Worksheet.MergedAreas.Find(Function(a) a.Holds(Row1, Col1)), Me)
            End Get
        End Property

        Public Sub Merge()
            Worksheet.MergedAreas.Add(Me)
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Worksheet, Row1, Col1, Row2, Col2, Walk.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Worksheet, Row1, Col1, Row2, Col2, Walk.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Worksheet, Row1, Col1, Row2, Col2, Walk.Columns)
            End Get
        End Property

        ''' <summary>How many cells, rows or columns, as the range was reached through Cells, Rows or Columns.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Select Case _walk
                    Case Walk.Rows : Return Row2 - Row1 + 1
                    Case Walk.Columns : Return Col2 - Col1 + 1
                    Case Else : Return (Row2 - Row1 + 1) * (Col2 - Col1 + 1)
                End Select
            End Get
        End Property

        Public Iterator Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Select Case _walk
                Case Walk.Rows
                    For r = Row1 To Row2
                        Yield New Range(Worksheet, r, Col1, r, Col2)
                    Next
                Case Walk.Columns
                    For c = Col1 To Col2
                        Yield New Range(Worksheet, Row1, c, Row2, c)
                    Next
                Case Else
                    For r = Row1 To Row2
                        For c = Col1 To Col2
                            Yield New Range(Worksheet, r, c, r, c)
                        Next
                    Next
            End Select
        End Function

        Public Sub ClearComments()
            For Each c In Worksheet.Comments.FindAll(Function(x) Holds(x.Row, x.Col))
                Worksheet.Comments.Remove(c)
                Worksheet.Shapes.Items.Remove(c.Shape)
            Next
        End Sub

        ''' <summary>Adds a comment to a single cell; a range of more cells throws, as in Excel.</summary>
        Public Function AddComment(Text As String) As Comment
            If Cells.Count <> 1 Then Throw New COMException("AddComment takes a single cell.")
            ' A cell that already has a comment gets a second one in this stub, while Excel's
            ' AddComment raises an error for it.
            Dim box = Worksheet.Shapes.Add(New Shape(Worksheet, MsoShapeType.msoComment, "Comment", Left + Width, Top, 100, 60))
            Dim added As New Comment(Row1, Col1, box)
            Worksheet.Comments.Add(added)
            Return added
        End Function

        Public ReadOnly Property Comment As Comment
            Get
                Return Worksheet.Comments.Find(Function(x) x.Row = Row1 AndAlso x.Col = Col1)
            End Get
        End Property
    End Class

    Public Class Comment
        Friend ReadOnly Row, Col As Integer
        Public ReadOnly Property Shape As Shape

        Friend Sub New(row As Integer, col As Integer, box As Shape)
            Me.Row = row : Me.Col = col : Shape = box
        End Sub
    End Class
End Namespace
