''' <summary>
''' The invoice of TipFakture 104: the receipt's item lines of KasaRacun (below 1000) with their
''' discount, and the note passed as parameter "Proba".
''' </summary>
Public Class rptFaktura104
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub New()
        TableName = "KasaRacun"
        DetailRows = "BrojStavke < 1000"
        FieldNames = {"SifraArtikla", "NazivArtikla", "Kolicina", "CenaPrePopusta", "PopustProcenat", "PopustVrednost", "Cena", "Vrednost"}
    End Sub
End Class
