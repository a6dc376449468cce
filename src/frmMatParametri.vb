''' <summary>The register's parameters (KasaParametri, read by frmKasaMeni at start) in the master-data editor.</summary>
Public Class frmMatParametri
    Protected Overrides ReadOnly Property ImeTabele() As String
        Get
            Return "KasaParametri"
        End Get
    End Property
End Class
