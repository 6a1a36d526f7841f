' Builds, once in the shared constructor, a map from each ImageFormat GUID to a lowercase dotted
' name taken from ImageFormat's public static property names; GetFormatName looks up an image's
' raw format in it.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Reflection

Namespace ImageFormats
Friend Class ImageFormatNames
  Public Shared FormatNames As IDictionary(Of Guid, String)

  Shared Sub New()
    SyncLock GetType(ImageFormatNames)
      FormatNames = BuildFormatNames()
    End SyncLock
  End Sub

  Public Shared Function BuildFormatNames() As IDictionary(Of Guid, String)
    Dim names As New Dictionary(Of Guid, String)

    Dim properties As PropertyInfo() = GetType(ImageFormat).GetProperties(BindingFlags.[Static] Or BindingFlags.[Public])
    For Each [property] As PropertyInfo In properties
      ' Static properties whose value is not an ImageFormat are skipped.
      Dim value = TryCast([property].GetValue(Nothing, Nothing), ImageFormat)
      If value Is Nothing Then
        Continue For
      End If

      ' For example, property Png gives ".png"; if two properties share a Guid, the later one
      ' wins.
      names(value.Guid) = "." + [property].Name.ToLower()
    Next

    Return names
  End Function

  Public Shared Function GetFormatName(ByVal img As Image) As String
    Dim format As ImageFormat = img.RawFormat
    If FormatNames.ContainsKey(format.Guid) Then
      Return FormatNames(format.Guid)
    End If

    ' A raw format not in the map gives an empty string rather than an error.
    Return String.Empty
  End Function
End Class
End Namespace
