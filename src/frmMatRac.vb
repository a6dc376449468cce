''' <summary>The stores (MatRac) in the master-data editor.</summary>
Public Class frmMatRac
    Protected Overrides ReadOnly Property ImeTabele() As String
        Get
            Return "MatRac"
        End Get
    End Property
End Class
