' Stand-in for Word's automation interop (Microsoft.Office.Interop.Word): a document is the text of its file.
Namespace Microsoft.Office.Interop.Word
  Public Enum WdReplace
    wdReplaceAll = 2
  End Enum

  Public Class Application
    Public ReadOnly Property Documents As New Documents

    Public Sub Quit()
    End Sub
  End Class

  Public Class Documents
    Public Function Open(ByRef FileName As Object) As Document
      Return New Document(FileName)
    End Function
  End Class

  Public Class Document
    Private ReadOnly Put As String
    Friend Tekst As String

    Friend Sub New(ByVal put As String)
      Me.Put = put
      ' The file is read as plain text and saved back as plain text, whereas Word opens and saves
      ' its own document formats.
      Tekst = System.IO.File.ReadAllText(put)
    End Sub

    Public ReadOnly Property Content As Range
      Get
        Return New Range(Me)
      End Get
    End Property

    Public Sub Save()
      System.IO.File.WriteAllText(Put, Tekst)
    End Sub

    Public Sub Close()
    End Sub
  End Class

  Public Class Range
    Public ReadOnly Property Find As Find

    Friend Sub New(ByVal dokument As Document)
      Find = New Find(dokument)
    End Sub
  End Class

  Public Class Find
    Private ReadOnly Dokument As Document

    Friend Sub New(ByVal dokument As Document)
      Me.Dokument = dokument
    End Sub

    ' The parameters the program passes by name.
    Public Function Execute(Optional ByRef FindText As Object = Nothing, Optional ByRef ReplaceWith As Object = Nothing,
                            Optional ByRef Replace As Object = Nothing) As Boolean
      Dim nadjen As Boolean = Dokument.Tekst.Contains(CStr(FindText))
      If nadjen AndAlso Replace IsNot Nothing AndAlso CInt(Replace) = WdReplace.wdReplaceAll Then
        Dokument.Tekst = Dokument.Tekst.Replace(CStr(FindText), CStr(ReplaceWith))
      End If
      Return nadjen
    End Function
  End Class
End Namespace
