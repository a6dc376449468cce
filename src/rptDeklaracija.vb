''' <summary>The labels: the rows of Nalepnice that frmStampaNalepnice selects by date and code.</summary>
Public Class rptDeklaracija
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

    Public Sub New()
        TableName = "Nalepnice"
        FieldNames = {"Datum", "Sifra", "Naziv", "Cena"}
    End Sub
End Class
