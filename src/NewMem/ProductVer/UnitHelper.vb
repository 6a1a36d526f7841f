Namespace NewMem.ProductVer
''' <summary>
''' Converts between pixels, points and Excel column widths.
''' </summary>
Friend Class UnitHelper
  ''' <summary>
  ''' The points that a pixel count takes at 96 pixels an inch (72 points an inch).
  ''' </summary>
  Public Shared Function Px2Pound(ByVal pixels As Double) As Double
    Return pixels * 72 / 96
  End Function

  ''' <summary>
  ''' The column width, in characters, that is that many points wide. A width of w characters is
  ''' w * 7 + 5 pixels.
  ''' </summary>
  Public Shared Function Pound2ColumnWidth(ByVal points As Double) As Double
    Return (points * 96 / 72 - 5) / 7
  End Function
End Class
End Namespace
