' Paints the label's text in bold white over a badge image, creating and disposing the image and
' font on each paint.
Imports System.Drawing
Imports System.Windows.Forms

Namespace PictureTool
Public Class CtlNum
    Inherits Label
    ''' <summary>
    ''' Skipping MyBase.OnPaint replaces the label's normal text drawing with this one.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim badge = ImageResources.ImageAssets.NumberBadge()
        e.Graphics.DrawImage(badge, 1, 1, 19, 19)
        Dim numFont = New Font("Segoe UI", 11, FontStyle.Bold)
        e.Graphics.DrawString(Text, numFont, Brushes.White, 4.0F, 2.0F)
        numFont.Dispose()
        badge.Dispose()
    End Sub
    Public Sub New()
        BackColor = Color.Transparent
        MyBase.AutoSize = False
    End Sub
End Class
End Namespace
