''' <summary>
''' The invoice: the receipt's item lines of KasaRacun (below 1000; the payment and control lines
''' are not shown), with the note passed as parameter "Proba".
''' </summary>
Public Class rptFaktura
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub New()
        TableName = "KasaRacun"
        DetailRows = "BrojStavke < 1000"
        FieldNames = {"SifraArtikla", "NazivArtikla", "Kolicina", "Cena", "Vrednost"}
    End Sub
End Class
