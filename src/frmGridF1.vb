''' <summary>
''' Lookup list of TRAZI1, whose SQL already carries its WHERE: frmGridF2 without the Firma limit.
''' </summary>
Public Class frmGridF1
    Inherits frmGridF2

    Protected Overrides ReadOnly Property OgraniciFirmu() As Boolean
        Get
            Return False
        End Get
    End Property
End Class
