''' <summary>
''' The invoice: the receipt's item lines of KasaRacun (below 1000; the payment and control lines
''' are not shown), with the note passed as parameter "Proba".
''' Above the lines: the firm, the customer, and the invoice number, fiscal number and due date
''' that frmFaktura wrote into the receipt's rows.
''' </summary>
Public Class rptFaktura
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub New()
        TableName = "KasaRacun"
        Query = "SELECT KasaRacun.*, MatFirma.Naziv AS NazivFirme, MatKomitent.Naziv AS Kupac, MatKomitent.Adresa, MatKomitent.Mesto, MatKomitent.PIB " &
                "FROM (KasaRacun LEFT JOIN MatKomitent ON KasaRacun.SifraKomitenta = MatKomitent.Sifra) LEFT JOIN MatFirma ON KasaRacun.Firma = MatFirma.Sifra"
        HeaderNames = {"NazivFirme", "Kupac", "Adresa", "Mesto", "PIB", "BrojFakture", "BrojFiskala", "ValutaPlacanja"}
        DetailRows = "BrojStavke < 1000"
        FieldNames = {"SifraArtikla", "NazivArtikla", "Kolicina", "Cena", "Vrednost"}
    End Sub
End Class
