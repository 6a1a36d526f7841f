' Stand-in for the shipped build's hidden-string table, which this checkout does not hold. It
' decodes nothing: each offset comes back as its own text, so a resource is stored under that text.
Namespace FontResources
Friend Class FontCatalog
  Public Shared Function RkEceq4fSV(ByVal offset As Integer) As String
    Return offset.ToString()
  End Function
End Class
End Namespace
