Namespace NewMem.ProductVer
''' <summary>
''' Shows messages to the user.
''' </summary>
Friend Class MessageLogger
  Public Shared Sub ShowError(ByVal message As String)
    MessageBox.Show(message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub
End Class
End Namespace
