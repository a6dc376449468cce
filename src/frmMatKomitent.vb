''' <summary>The customers (MatKomitent) in the master-data editor.</summary>
Public Class frmMatKomitent
    Protected Overrides ReadOnly Property ImeTabele() As String
        Get
            Return "MatKomitent"
        End Get
    End Property
End Class
