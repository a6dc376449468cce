Namespace Microsoft.Office.Interop.Word
  Public Class Application
  End Class
End Namespace
