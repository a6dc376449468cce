''' <summary>
''' The price list: KasaCenovnik sorted by Sifra; frmStampaCenaUpit sets the sort field to Sifra or
''' Naziv.
''' </summary>
Public Class rptCenovnik
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub New()
        TableName = "KasaCenovnik"
        FieldNames = {"Sifra", "Naziv", "Jm", "Tarifa", "Cena"}
        DataDefinition.SortFields.Add(New CrystalDecisions.CrystalReports.Engine.SortField With {.Field = Database.Tables("KasaCenovnik").Fields("Sifra")})
    End Sub
End Class
