Imports CrystalDecisions.Windows.Forms

' Reports: the periodic reports (frmPeriodicniIzvestaj by TipK), the receipt state, and the reports
' shown in frmIzvestaj and printed from it (price list, labels).
<TestFixture>
Public Class ReportTests

  <SetUp>
  Public Sub Baza()
    TestBaza.Nova()
  End Sub

  ''' <summary>One line of a saved receipt: an item (below 1000) at a price under its list price, or a payment row (amount in Cena).</summary>
  Private Shared Sub Stavka(ByVal racun As Integer, ByVal stavka As Integer, ByVal datum As Date, ByVal sifra As String, ByVal naziv As String,
                            ByVal kolicina As Double, ByVal cenaPre As Double, ByVal cena As Double, Optional ByVal stanje As Integer = 0, Optional ByVal faktura As Integer = 0)
    Dim popust As Double = kolicina * (cenaPre - cena)
    Sql("INSERT INTO KasaRacun (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, NazivArtikla, Cena, Kolicina, Vrednost, PopustProcenat, PopustVrednost, CenaPrePopusta, IndikatorCekanja, BrojFakture) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
        racun, stavka, datum, sifra, naziv, cena, kolicina, kolicina * cena, If(cenaPre = 0, 0, (cenaPre - cena) / cenaPre * 100), popust, cenaPre, stanje, faktura)
  End Sub

  ''' <summary>Receipts of yesterday and today, one of today cancelled (9) and one ten days old.</summary>
  Private Shared Sub Racuni()
    Dim danas As Date = Today.AddHours(9), juce As Date = Today.AddDays(-1).AddHours(23)
    Stavka(1, 1, danas, "A1", "Hleb", 2, 100, 100)
    Stavka(1, 2, danas, "B2", "Mleko", 1, 50, 45)
    Stavka(1, 1000, danas, "END_OF_SALE", "", 0, 0, 0)
    Stavka(1, 2001, danas, "PAY_CHEQUE", "", 0, 0, 100)
    Stavka(1, 2003, danas, "PAY_CASH", "", 0, 0, 145)
    Stavka(2, 1, danas.AddHours(1), "A1", "Hleb", 1, 100, 100, faktura:=5)
    Stavka(2, 2002, danas.AddHours(1), "PAY_DEBIT", "", 0, 0, 100, faktura:=5)
    Stavka(3, 1, juce, "A1", "Hleb", 3, 100, 90)
    Stavka(3, 2003, juce, "PAY_CASH", "", 0, 0, 270)
    Stavka(4, 1, danas, "A1", "Hleb", 10, 100, 100, stanje:=9)
    Stavka(4, 2003, danas, "PAY_CASH", "", 0, 0, 1000, stanje:=9)
    Stavka(5, 1, Today.AddDays(-10), "A1", "Hleb", 7, 100, 100)
    Stavka(5, 2003, Today.AddDays(-10), "PAY_CASH", "", 0, 0, 700)
  End Sub

  ''' <summary>The rows of a grid's table, a date as its day from today (D-1, D0).</summary>
  Private Shared Function Redovi(ByVal t As DataTable) As String
    Dim l As New List(Of String)
    For Each r As DataRow In t.Rows
      l.Add(String.Join(" ", Array.ConvertAll(r.ItemArray, Function(v) If(TypeOf v Is Date, "D" & (CDate(v).Date - Today).Days, CStr(v)))))
    Next
    Return String.Join("; ", l)
  End Function

  <TestCase(1, "D-1 1 270 30; D0 2 345 5")>
  <TestCase(2, "1 D0 100 0 145; 2 D0 0 100 0; 3 D-1 0 0 270")>
  <TestCase(3, "A1 Hleb 6 570; B2 Mleko 1 45")>
  <TestCase(4, "D-1 0 0 270; D0 100 100 145")>
  <TestCase(5, "1 B2 Mleko 1 50 45 10 5; 3 A1 Hleb 3 100 90 10 30")>
  <TestCase(6, "A1 Hleb 100 90 3 30; B2 Mleko 50 45 1 5")>
  <TestCase(7, "D-1 A1 Hleb 3 270; D0 A1 Hleb 2 200; D0 B2 Mleko 1 45")>
  Public Sub PeriodicniIzvestaj_ByTipK_ReceiptsOfThePeriodNotCancelled(ByVal tip As Integer, ByVal ocekivano As String)
    Racuni()
    TipK = tip
    Dim f As New frmPeriodicniIzvestaj
    f.Show()
    Assert.AreEqual(Today, f.DateTimePicker2.Value.Date)
    f.DateTimePicker1.Value = Today.AddDays(-1)
    f.cmdPrikazi.PerformClick()
    Assert.AreEqual(ocekivano, Redovi(CType(f.DataGridView1.DataSource, DataTable)))
    Ui.Key(f, Keys.Escape)
    Assert.IsTrue(f.IsDisposed)
  End Sub

  <Test>
  Public Sub RacunProStanje_CancelsAndRestoresAllRows_RefusesOtherStatesAndUnknownReceipts()
    Racuni()
    Dim f As New frmKasaRacunProStanje
    f.Show()
    Dim Stanja = Function() String.Join(",", Array.ConvertAll(Of DataRow, String)(Tabela("SELECT IndikatorCekanja FROM KasaRacun WHERE BrojRacuna = 1").Select(), Function(r) CStr(r(0))))
    f.T0.Text = "1"
    Ui.Key(f.T0, Keys.Enter)
    Assert.AreEqual("0", f.T1.Text)
    Assert.IsFalse(f.T0.Enabled)
    f.T1.Text = "5"
    Ui.Key(f.T1, Keys.Enter)
    Assert.AreEqual("0,0,0,0,0", Stanja())
    f.T1.Text = "9"
    Ui.Key(f.T1, Keys.Enter)
    Assert.AreEqual("9,9,9,9,9", Stanja())
    Assert.IsTrue(f.T0.Enabled)
    ' The receipts list leaves it out now.
    Assert.AreEqual(0, Tabela("SELECT KasaRacun.BrojRacuna FROM KasaRacun WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.IndikatorCekanja <> 9 AND BrojRacuna = 1").Rows.Count)
    Ui.Key(f.T0, Keys.Enter)
    Assert.AreEqual("9", f.T1.Text)
    f.T1.Text = "0"
    Ui.Key(f.T1, Keys.Enter)
    Assert.AreEqual("0,0,0,0,0", Stanja())
    Ui.Click("OK")
    f.T0.Text = "77"
    Ui.Key(f.T0, Keys.Enter)
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsFalse(f.T1.Enabled)
    Ui.Key(f.T0, Keys.Escape)
    Assert.IsTrue(f.IsDisposed)
  End Sub

  Private Shared Function Tabela(ByVal upit As String) As DataTable
    Dim t As New DataTable
    CitajTabeluS(t, upit, " ")
    Return t
  End Function

  ''' <summary>Queues the answer for the report window that the next key opens: keeps its text, prints it and closes it.</summary>
  Private Shared Function Izvestaj() As Func(Of String)
    Dim tekst As String = Nothing
    Ui.Answer(Function(f)
                For Each r As frmIzvestaj In Application.OpenForms.OfType(Of frmIzvestaj)()
                  tekst = r.CrystalReportViewer1.Controls(0).Text
                  r.Button1.PerformClick()
                  r.Close()
                  Return True
                Next
                Return False
              End Function)
    Return Function() tekst
  End Function

  <Test>
  Public Sub StampaCenovnika_SortedByName_ShownAndPrinted()
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Cena) VALUES ('1', 'Sok', 'kom', '1', 120), ('2', 'Hleb', 'kom', '1', 55.5), ('3', 'Mleko', 'l', '2', 99)")
    Dim f As New frmKasaCenovnik
    f.Show()
    Ui.Answer(Function(u)
                u.BeginInvoke(Sub() CType(u, frmStampaCenaUpit).RB2.PerformClick())
                Return True
              End Function)
    Dim tekst = Izvestaj()
    Ui.Answer(Function(u)
                u.Close()
                Return True
              End Function)
    f.cmdStampaj.PerformClick()
    Assert.AreEqual(0, Ui.Pending())
    Dim redovi = tekst().Split({vbCrLf}, StringSplitOptions.None)
    Assert.AreEqual("rptCenovnik", redovi(0))
    Assert.AreEqual("Sifra  Naziv  Jm   Tarifa    Cena  ", redovi(2))
    Assert.AreEqual("2      Hleb   kom  1        55.50  ", redovi(3))
    StringAssert.StartsWith("3      Mleko", redovi(4))
    StringAssert.StartsWith("1      Sok", redovi(5))
    Assert.AreEqual(tekst() & vbCrLf, File.ReadAllText(CrystalReportViewer.PrinterFile))
    f.Close()
  End Sub

  <Test>
  Public Sub StampaNalepnica_OfTheLastDate_ThenOfADateAndCode_ListedShownAndPrinted()
    Dim juce As Date = Today.AddDays(-1)
    Sql("INSERT INTO Nalepnice (Datum, Sifra, Naziv, Cena) VALUES (?, 'A1', 'Hleb', 100), (?, 'B2', 'Mleko', 50), (?, 'A1', 'Hleb', 110)", juce, juce, Today)
    Dim f As New frmStampaNalepnice
    f.Show()
    Assert.AreEqual(Today, f.DateTimePicker1.Value)
    Dim tekst = Izvestaj()
    f.cmdStampaj.PerformClick()
    StringAssert.Contains("110.00", tekst())
    StringAssert.DoesNotContain("Mleko", tekst())

    f.T0.Text = "A1"
    f.DateTimePicker1.Value = juce
    GetType(DateTimePicker).GetMethod("OnCloseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DateTimePicker1, {EventArgs.Empty})
    Assert.AreEqual(1, f.DataGridView1.Rows.Count)
    tekst = Izvestaj()
    f.cmdStampaj.PerformClick()
    Dim redovi = tekst().Split({vbCrLf}, StringSplitOptions.None)
    Assert.AreEqual(4, redovi.Length)
    StringAssert.StartsWith(juce.ToShortDateString() & "  A1     Hleb", redovi(3))
    StringAssert.EndsWith("100.00  ", redovi(3))
    StringAssert.EndsWith(tekst() & vbCrLf, File.ReadAllText(CrystalReportViewer.PrinterFile))
    f.Close()
  End Sub
End Class
