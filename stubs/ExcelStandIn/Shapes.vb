' Stand-in for Excel's shapes (see Application.vb): pictures, comment boxes and plain shapes
' placed in points on an in-memory sheet.
Namespace Microsoft.Office.Interop.Excel
    Public Class Shapes
        Implements IEnumerable
        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Friend Function Add(shp As Shape) As Shape
            Items.Add(shp)
            Return shp
        End Function

        ''' <summary>Loads the picture file, which throws when it is missing or no picture.</summary>
        Public Function AddPicture(Filename As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState, Left As Double, Top As Double, Width As Double, Height As Double) As Shape
            ' LinkToFile and SaveWithDocument are ignored in this stub, and Width and Height are
            ' used as given, so -1 does not keep the file's size as it does in Excel.
            Dim shp As New Shape(_sheet, MsoShapeType.msoPicture, "Picture", Left, Top, Width, Height)
            shp.Fill.UserPicture(Filename)
            Return Add(shp)
        End Function

        Public Function AddShape(Type As MsoAutoShapeType, Left As Double, Top As Double, Width As Double, Height As Double) As Shape
            Return Add(New Shape(_sheet, MsoShapeType.msoAutoShape, Type.ToString(), Left, Top, Width, Height))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Shape
        Private ReadOnly _sheet As Worksheet
        Friend Picture As Image

        Public Property Name As String
        Public ReadOnly Property Type As MsoShapeType
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public ReadOnly Property Fill As FillFormat

        Friend Sub New(sheet As Worksheet, type As MsoShapeType, kind As String, left As Double, top As Double, width As Double, height As Double)
            _sheet = sheet
            Me.Type = type
            Name = kind & " " & (sheet.Shapes.Count + 1)
            Me.Left = left : Me.Top = top : Me.Width = width : Me.Height = height
            Fill = New FillFormat(Me)
        End Sub

        Public ReadOnly Property TopLeftCell As Range
            Get
                Return _sheet.CellAt(Left, Top)
            End Get
        End Property

        ''' <summary>Puts a bitmap of the shape, at its size at 96 pixels an inch, on the clipboard.</summary>
        Public Sub CopyPicture(Appearance As XlPictureAppearance, Format As XlCopyPictureFormat)
            ' Appearance and Format are ignored in this stub; the result is always a bitmap.
            Using bmp As New Bitmap(CInt(Width / 0.75), CInt(Height / 0.75))
                If Picture IsNot Nothing Then
                    Using g = Graphics.FromImage(bmp)
                        g.DrawImage(Picture, 0, 0, bmp.Width, bmp.Height)
                    End Using
                End If
                Clipboard.SetImage(bmp)
            End Using
        End Sub
    End Class

    Public Class FillFormat
        Private ReadOnly _shape As Shape

        Friend Sub New(shp As Shape)
            _shape = shp
        End Sub

        ''' <summary>Fills the shape with the picture file, stretched to the shape.</summary>
        Public Sub UserPicture(PictureFile As String)
            Using img = Image.FromFile(PictureFile)
                _shape.Picture = New Bitmap(img)
            End Using
        End Sub
    End Class
End Namespace
