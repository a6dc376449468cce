''' <summary>The tax rates (MatPoreza) in the master-data editor.</summary>
Public Class frmMatPorez
    Protected Overrides ReadOnly Property ImeTabele() As String
        Get
            Return "MatPoreza"
        End Get
    End Property
End Class
