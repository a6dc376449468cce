''' <summary>
''' The invoice of TipFakture 104: the standard invoice (rptFaktura) whose item lines also show their
''' discount.
''' </summary>
Public Class rptFaktura104
    Inherits rptFaktura

    Public Sub New()
        FieldNames = {"SifraArtikla", "NazivArtikla", "Kolicina", "CenaPrePopusta", "PopustProcenat", "PopustVrednost", "Cena", "Vrednost"}
    End Sub
End Class
