''' <summary>
''' The reports of a period, by TipK: 1 periodic, 2 payment specification, 3 turnover per article,
''' 4 daily reports, 5 discounts per receipt, 6 price-level change from discounts, 7 internal
''' invoices. Every one reads the receipts of KasaRacun that are not cancelled (IndikatorCekanja 9).
''' </summary>
Public Class frmPeriodicniIzvestaj
    Dim myTable As New DataTable
    Dim gSQL As String

    ' Shared by every report; the period's two dates are its parameters. The last day is taken
    ' whole, since DatumRacuna holds the time of the sale.
    Const Period As String = " KasaRacun.IndikatorCekanja <> 9 AND KasaRacun.DatumRacuna >= ? AND KasaRacun.DatumRacuna < ? "

    Private Sub frmPeriodicniIzvestaj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today
        Select Case TipK
            Case 1
                Me.Text = "PERIODICNI IZVESTAJ"
                gSQL = "SELECT Datum, Count(BrojRacuna) AS BrojRacuna, Sum(Iznos) AS Iznos, Sum(Popust) AS Popust FROM (SELECT DateValue(KasaRacun.DatumRacuna) AS Datum, KasaRacun.BrojRacuna, Sum(KasaRacun.Vrednost) AS Iznos, Sum(KasaRacun.PopustVrednost) AS Popust FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND" & Period & "GROUP BY DateValue(KasaRacun.DatumRacuna), KasaRacun.BrojRacuna) AS R GROUP BY Datum ORDER BY Datum"
            Case 2
                ' Payment rows: 2001 cheque, 2002 card, 2003 cash, each with its amount in Cena.
                Me.Text = "SPECIFIKACIJA PLACANJA"
                gSQL = "SELECT KasaRacun.BrojRacuna, Max(KasaRacun.DatumRacuna) AS Datum, Sum(IIf(KasaRacun.BrojStavke=2001, KasaRacun.Cena, 0)) AS Cek, Sum(IIf(KasaRacun.BrojStavke=2002, KasaRacun.Cena, 0)) AS Kartica, Sum(IIf(KasaRacun.BrojStavke=2003, KasaRacun.Cena, 0)) AS Gotovina FROM KasaRacun WHERE KasaRacun.BrojStavke IN (2001, 2002, 2003) AND" & Period & "GROUP BY KasaRacun.BrojRacuna ORDER BY KasaRacun.BrojRacuna"
            Case 3
                Me.Text = "PROMET PO ARTIKLU"
                gSQL = "SELECT KasaRacun.SifraArtikla, First(KasaRacun.NazivArtikla) AS Naziv, Sum(KasaRacun.Kolicina) AS Kolicina, Sum(KasaRacun.Vrednost) AS Vrednost FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND" & Period & "GROUP BY KasaRacun.SifraArtikla ORDER BY KasaRacun.SifraArtikla"
            Case 4
                Me.Text = "SPECIFIKACIJA DNEVNIH IZVESTAJA"
                gSQL = "SELECT DateValue(KasaRacun.DatumRacuna) AS Datum, Sum(IIf(KasaRacun.BrojStavke=2001, KasaRacun.Cena, 0)) AS Cek, Sum(IIf(KasaRacun.BrojStavke=2002, KasaRacun.Cena, 0)) AS Kartica, Sum(IIf(KasaRacun.BrojStavke=2003, KasaRacun.Cena, 0)) AS Gotovina FROM KasaRacun WHERE KasaRacun.BrojStavke IN (2001, 2002, 2003) AND" & Period & "GROUP BY DateValue(KasaRacun.DatumRacuna) ORDER BY DateValue(KasaRacun.DatumRacuna)"
            Case 5
                Me.Text = "PREGLED POPUSTA PO RACUNIMA"
                gSQL = "SELECT KasaRacun.BrojRacuna, KasaRacun.SifraArtikla, KasaRacun.NazivArtikla, KasaRacun.Kolicina, KasaRacun.CenaPrePopusta, KasaRacun.Cena, KasaRacun.PopustProcenat, KasaRacun.PopustVrednost FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.PopustVrednost <> 0 AND" & Period & "ORDER BY KasaRacun.BrojRacuna, KasaRacun.BrojStavke"
            Case 6
                Me.Text = "NIVELACIJA NA OSNOVU POPUSTA"
                gSQL = "SELECT KasaRacun.SifraArtikla, First(KasaRacun.NazivArtikla) AS Naziv, KasaRacun.CenaPrePopusta, KasaRacun.Cena, Sum(KasaRacun.Kolicina) AS Kolicina, Sum(KasaRacun.PopustVrednost) AS Razlika FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.Cena < KasaRacun.CenaPrePopusta AND" & Period & "GROUP BY KasaRacun.SifraArtikla, KasaRacun.CenaPrePopusta, KasaRacun.Cena ORDER BY KasaRacun.SifraArtikla, KasaRacun.Cena"
            Case 7
                ' Internal invoices cover the receipts sold without an invoice (BrojFakture 0).
                Me.Text = "INTERNI RACUNI"
                gSQL = "SELECT DateValue(KasaRacun.DatumRacuna) AS Datum, KasaRacun.SifraArtikla, First(KasaRacun.NazivArtikla) AS Naziv, Sum(KasaRacun.Kolicina) AS Kolicina, Sum(KasaRacun.Vrednost) AS Vrednost FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.BrojFakture = 0 AND" & Period & "GROUP BY DateValue(KasaRacun.DatumRacuna), KasaRacun.SifraArtikla ORDER BY DateValue(KasaRacun.DatumRacuna), KasaRacun.SifraArtikla"
        End Select
    End Sub

    Private Sub cmdPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrikazi.Click
        Dim Adapter As New OleDbDataAdapter(gSQL, cnADONet1)
        Adapter.SelectCommand.Parameters.AddWithValue("@Od", DateTimePicker1.Value.Date)
        Adapter.SelectCommand.Parameters.AddWithValue("@Do", DateTimePicker2.Value.Date.AddDays(1))
        myTable.Clear()
        Adapter.Fill(myTable)
        DataGridView1.DataSource = myTable
        For i As Integer = 0 To myTable.Columns.Count - 1
            If myTable.Columns(i).DataType Is GetType(Double) Then
                DataGridView1.Columns(i).DefaultCellStyle.Format = "#,##0.00"
                DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If myTable.Columns(i).DataType Is GetType(Date) Then DataGridView1.Columns(i).DefaultCellStyle.Format = "dd/MM/yyyy"
        Next
        DataGridView1.Refresh()
    End Sub

    Private Sub frmPeriodicniIzvestaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmPeriodicniIzvestaj_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
