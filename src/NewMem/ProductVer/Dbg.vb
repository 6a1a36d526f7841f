Namespace NewMem.ProductVer
''' <summary>
''' Writes debug messages to the trace listeners.
''' </summary>
Friend Class Dbg
  Public Shared Sub AddMsg(ByVal message As String)
    Trace.WriteLine(message)
  End Sub
End Class
End Namespace
