''' <summary>The firm (MatFirma) in the master-data editor.</summary>
Public Class frmMatFirma
    Protected Overrides ReadOnly Property ImeTabele() As String
        Get
            Return "MatFirma"
        End Get
    End Property
End Class
