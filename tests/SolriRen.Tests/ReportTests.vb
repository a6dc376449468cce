Imports CrystalDecisions.Windows.Forms

' Reports, opened from their menus: the periodic reports (frmPeriodicniIzvestaj by TipK), the receipt
' state, and the reports shown in frmIzvestaj and printed from it (invoice, price list, labels).
<TestFixture>
Public Class ReportTests

  <SetUp>
  Public Sub Baza()
    ' Runs TestBaza.Nova before each test; Racuni and the counts below expect KasaRacun to start
    ' empty.
    TestBaza.Nova()
  End Sub

  ''' <summary>One line of a saved receipt: an item (below 1000) sold at cena against its list price, or a control or payment row (amount in Cena).</summary>
  Private Shared Sub Stavka(ByVal racun As Integer, ByVal stavka As Integer, ByVal datum As Date, ByVal sifra As String, ByVal naziv As String,
                            ByVal kolicina As Double, ByVal cenaPre As Double, ByVal cena As Double, Optional ByVal stanje As Integer = 0, Optional ByVal faktura As Integer = 0)
    ' Vrednost is kolicina x cena. The discount percent is (cenaPre - cena) / cenaPre x 100, or 0
    ' when cenaPre is 0, so control and payment rows skip the division. The discount value is
    ' kolicina x (cenaPre - cena). Example: Mleko, 1 at 50 sold for 45, gives 10 % and 5.
    Sql("INSERT INTO KasaRacun (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, NazivArtikla, Cena, Kolicina, Vrednost, PopustProcenat, PopustVrednost, CenaPrePopusta, IndikatorCekanja, BrojFakture, SifraKomitenta, BrojNaseKartice, ValutaPlacanja, BrojFiskala, Konto, Firma) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 0, 0, ?, 0, '', 1)",
        racun, stavka, datum, sifra, naziv, cena, kolicina, kolicina * cena, If(cenaPre = 0, 0, (cenaPre - cena) / cenaPre * 100), kolicina * (cenaPre - cena), cenaPre, stanje, faktura, New Date(2001, 1, 1))
  End Sub

  ''' <summary>Receipts of yesterday and today (2 with an invoice, paid by a cheque with cents), one of today cancelled (9)
  ''' and one ten days old.</summary>
  Private Shared Sub Racuni()
    ' Nine in the morning today and eleven at night yesterday place the receipts well inside their
    ' own days.
    Dim danas As Date = Today.AddHours(9), juce As Date = Today.AddDays(-1).AddHours(23)
    ' Receipt 1: 2 x 100 + 1 x 45 = 245, paid 100 by debit and 145 in cash, with a discount of 5
    ' on Mleko.
    Stavka(1, 1, danas, "A1", "Hleb", 2, 100, 100)
    Stavka(1, 2, danas, "B2", "Mleko", 1, 50, 45)
    Stavka(1, 1000, danas, "END_OF_SALE", "", 0, 0, 0)
    Stavka(1, 2002, danas, "PAY_DEBIT", "", 0, 0, 100)
    Stavka(1, 2003, danas, "PAY_CASH", "", 0, 0, 145)
    ' Receipt 2 is invoiced, with invoice 5, and paid by a cheque of 100.5.
    Stavka(2, 1, danas.AddHours(1), "A1", "Hleb", 1, 100, 100, faktura:=5)
    Stavka(2, 2001, danas.AddHours(1), "PAY_CHEQUE", "", 0, 0, 100.5, faktura:=5)
    ' Receipt 3, yesterday: 3 at 90 against 100, paid 270 in cash, discount 10 % and 30.
    Stavka(3, 1, juce, "A1", "Hleb", 3, 100, 90)
    Stavka(3, 2003, juce, "PAY_CASH", "", 0, 0, 270)
    ' Receipt 4 is in state 9 (cancelled), and receipt 5 lies ten days back; the reports below
    ' show neither.
    Stavka(4, 1, danas, "A1", "Hleb", 10, 100, 100, stanje:=9)
    Stavka(4, 2003, danas, "PAY_CASH", "", 0, 0, 1000, stanje:=9)
    Stavka(5, 1, Today.AddDays(-10), "A1", "Hleb", 7, 100, 100)
    Stavka(5, 2003, Today.AddDays(-10), "PAY_CASH", "", 0, 0, 700)
  End Sub

  ''' <summary>Queues the answer for the next window of type T on top; it runs from the message loop, so that
  ''' the windows it opens are answered in turn.</summary>
  Private Shared Sub Na(Of T As Form)(ByVal posao As Action(Of T))
    Ui.Answer(Function(f)
                Dim g As Form = Ui.Top()
                ' Returns False while another window is on top, so the answer waits for a window
                ' of type T.
                If Not TypeOf g Is T Then Return False
                ' BeginInvoke lets the handler return at once; posao then runs from the message
                ' loop, and the windows it opens get the later answers.
                g.BeginInvoke(New Action(Sub() posao(DirectCast(g, T))))
                Return True
              End Function)
  End Sub

  ''' <summary>Queues the answer for the report window that the next click opens: keeps its text, prints it, Esc.</summary>
  Private Shared Function Izvestaj() As Func(Of String)
    ' The closure fills tekst only when the report window appears; the returned function reads it
    ' after the click that opens the window.
    Dim tekst As String = Nothing
    Na(Of frmIzvestaj)(Sub(r)
                         ' The viewer's first child control carries the report's text.
                         tekst = r.CrystalReportViewer1.Controls(0).Text
                         ' Button1 prints; the tests compare the print file with the kept text.
                         r.Button1.PerformClick()
                         Ui.KeyIn(r.CrystalReportViewer1, Keys.Escape)
                       End Sub)
    Return Function() tekst
  End Function

  ''' <summary>The receipts that the receipts list shows.</summary>
  Private Shared Function Lista() As String
    ' TipDok 0 makes the list show receipts; Activate fills it, and the first cell of each row is
    ' the receipt number.
    TipDok = 0
    Dim l As New frmGridDok
    l.Show()
    Ui.Activate(l)
    Dim s As String = String.Join(" ", l.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
    l.Close()
    Return s
  End Function

  ''' <summary>
  ''' With the period running from yesterday to today, cancelled receipt 4 and old receipt 5 never
  ''' appear. Periodicni, per day: yesterday one receipt, 270, discount 30; today two, 245 + 100 =
  ''' 345, discount 5. Specifikacija (per receipt) and SpecDnevniIzvestaj (per day) give cheque,
  ''' debit and cash. PrometPoArtiklu sums A1 to 2 + 1 + 3 = 6 for 200 + 100 + 270 = 570.
  ''' SpecPopusta and GenerisiNivelaciju take only discounted lines. GenerisiIntRacun leaves out
  ''' invoiced receipt 2, so today's A1 is 2 for 200.
  ''' </summary>
  <TestCase("cmdPeriodicni", "D-1 1 270 30; D0 2 345 5")>
  <TestCase("cmdSpecifikacija", "1 D0 0 100 145; 2 D0 100.5 0 0; 3 D-1 0 0 270")>
  <TestCase("cmdPrometPoArtiklu", "A1 Hleb 6 570; B2 Mleko 1 45")>
  <TestCase("cmdSpecDnevniIzvestaj", "D-1 0 0 270; D0 100.5 100 145")>
  <TestCase("cmdSpecPopusta", "1 B2 Mleko 1 50 45 10 5; 3 A1 Hleb 3 100 90 10 30")>
  <TestCase("cmdGenerisiNivelaciju", "A1 Hleb 100 90 3 30; B2 Mleko 50 45 1 5")>
  <TestCase("cmdGenerisiIntRacun", "D-1 A1 Hleb 3 270; D0 A1 Hleb 2 200; D0 B2 Mleko 1 45")>
  Public Sub PeriodicniIzvestaj_FromItsButton_ReceiptsOfThePeriodNotCancelled(ByVal dugme As String, ByVal ocekivano As String)
    Racuni()
    ' SPECIFIKACIJA is in the receipts list, the others in the reports menu.
    TipDok = 0
    ' CType gives both branches of If the type Form.
    Dim meni As Form = If(dugme = "cmdSpecifikacija", New frmGridDok, CType(New frmKasaIzvestaj, Form))
    meni.Show()
    Dim redovi As New List(Of String), doDatuma As Date
    Na(Of frmPeriodicniIzvestaj)(Sub(p)
                                   ' Read before anything changes: the end date must start at
                                   ' today.
                                   doDatuma = p.DateTimePicker2.Value.Date
                                   p.DateTimePicker1.Value = Today.AddDays(-1)
                                   p.cmdPrikazi.PerformClick()
                                   ' A date shows as its day from today (D-1, D0).
                                   For Each r As DataRow In CType(p.DataGridView1.DataSource, DataTable).Rows
                                     ' A date becomes D followed by its days from today, so the
                                     ' expected text fits any run date.
                                     redovi.Add(String.Join(" ", Array.ConvertAll(r.ItemArray, Function(v) If(TypeOf v Is Date, "D" & (CDate(v).Date - Today).Days, CStr(v)))))
                                   Next
                                   Ui.KeyIn(p, Keys.Escape)
                                 End Sub)
    ' The button is looked up by name among the menu's own controls.
    CType(meni.Controls(dugme), Button).PerformClick()
    meni.Close()
    ' Zero pending answers means every queued window came and was answered.
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(Today, doDatuma)
    Assert.AreEqual(ocekivano, String.Join("; ", redovi))
  End Sub

  <Test>
  Public Sub RacunProStanje_CancelledAndRestoredOnAllRows_SeenInTheReceiptsList_OtherStatesAndUnknownReceiptsRefused()
    Racuni()
    Dim meni As New frmKasaIzvestaj
    meni.Show()
    ' The states of receipt 1's five rows, in table order.
    Dim Stanja = Function() String.Join(",", Tabela("SELECT IndikatorCekanja FROM KasaRacun WHERE BrojRacuna = 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    Dim procitano As New List(Of String)
    Na(Of frmKasaRacunProStanje)(Sub(s)
                                   ' Entering receipt 1 shows its state 0 in T1 and locks T0;
                                   ' entering 9 then cancels every row.
                                   s.T0.Text = "1"
                                   Ui.KeyIn(s.T0, Keys.Enter)
                                   procitano.Add(s.T1.Text & s.T0.Enabled)
                                   s.T1.Text = "9"
                                   Ui.KeyIn(s.T1, Keys.Enter)
                                   Ui.KeyIn(s.T0, Keys.Escape)
                                 End Sub)
    meni.cmdRacunStanje.PerformClick()
    Assert.AreEqual("9,9,9,9,9", Stanja())
    ' Receipts 1 and 4, both in state 9, are left out of the list.
    Assert.AreEqual("5 3 2", Lista())

    Na(Of frmKasaRacunProStanje)(Sub(s)
                                   s.T0.Text = "1"
                                   Ui.KeyIn(s.T0, Keys.Enter)
                                   procitano.Add(s.T1.Text)
                                   ' State 5 is refused: the rows stay 9 and T1 stays open; 0 then
                                   ' restores them.
                                   s.T1.Text = "5"
                                   Ui.KeyIn(s.T1, Keys.Enter)
                                   procitano.Add(Stanja() & s.T1.Enabled)
                                   s.T1.Text = "0"
                                   Ui.KeyIn(s.T1, Keys.Enter)
                                   ' Receipt 77 does not exist, so T1 is not enabled.
                                   s.T0.Text = "77"
                                   Ui.KeyIn(s.T0, Keys.Enter)
                                   procitano.Add(s.T1.Enabled.ToString())
                                   Ui.KeyIn(s.T0, Keys.Escape)
                                 End Sub)
    ' Clicks OK on a message box above the state form, and declines while the form itself is on
    ' top.
    Ui.Answer(Function(f)
                Dim g As Form = Ui.Top()
                Return g IsNot f AndAlso Ui.ClickIn(g, "OK")
              End Function)
    meni.cmdRacunStanje.PerformClick()
    meni.Close()
    Assert.AreEqual(0, Ui.Pending())
    ' Read back in order: 0 with T0 locked, then 9, then rows still 9 with T1 open after 5, then
    ' False for receipt 77.
    Assert.AreEqual("0False|9|9,9,9,9,9True|False", String.Join("|", procitano))
    Assert.AreEqual("0,0,0,0,0", Stanja())
    Assert.AreEqual("5 3 2 1", Lista())
  End Sub

  Private Shared Function Tabela(ByVal upit As String) As DataTable
    Dim t As New DataTable
    CitajTabeluS(t, upit, " ")
    Return t
  End Function

  <Test>
  Public Sub Faktura_StandardAnd104_FirmCustomerInvoiceNumberDueDateNoteAndItems_ShownAndPrinted()
    Racuni()
    ' Only receipt 1 stays: Hleb 2 x 100 = 200.00, and Mleko 45.00 with a 5.00 discount.
    Sql("DELETE FROM KasaRacun WHERE BrojRacuna <> 1")
    Sql("INSERT INTO MatKomitent (Sifra, Naziv, Adresa, Mesto, PIB) VALUES (7, 'Zora Trgovina doo', 'Lipa 12', 'Novi Sad', '101202303')")
    Dim meni As New frmKasaIzvestaj
    meni.Show()
    Dim standardna As Func(Of String) = Nothing, sa104 As Func(Of String) = Nothing
    ' The list opened by cmdRacuni answers next, and its print button opens the invoice form.
    Na(Of frmGridDok)(Sub(l)
                        Ui.Activate(l)
                        Na(Of frmFaktura)(Sub(fa)
                                            ' Customer 7, a 15-day term, konto 2040 and a note;
                                            ' the invoice number is expected to be 10001 and the
                                            ' due date today + 15.
                                            fa.T1.Text = "7" : fa.T3.Text = "15" : fa.T5.Text = "2040"
                                            fa.T6.Text = "Isporuka do 5."
                                            standardna = Izvestaj()
                                            fa.cmdStampaj.PerformClick()
                                            ' 104 switches the layout to rptFaktura104, which
                                            ' shows the line discount.
                                            TipFakture = 104
                                            sa104 = Izvestaj()
                                            fa.cmdStampaj.PerformClick()
                                            Ui.KeyIn(fa.cmdKraj, Keys.Escape)
                                          End Sub)
                        l.cmdStampa.PerformClick()
                        Ui.KeyIn(l, Keys.Escape)
                      End Sub)
    meni.cmdRacuni.PerformClick()
    meni.Close()
    Assert.AreEqual(0, Ui.Pending())
    For Each tekst As String In {standardna(), sa104()}
      For Each v As String In {"Prodavnica Primer", "Zora Trgovina doo", "Lipa 12", "Novi Sad", "101202303", "10001", Today.AddDays(15).ToShortDateString(), "Isporuka do 5.", "Hleb", "200.00", "Mleko", "45.00"}
        StringAssert.Contains(v, tekst)
      Next
    Next
    StringAssert.StartsWith("rptFaktura104", sa104())
    StringAssert.Contains("5.00", sa104().Substring(sa104().IndexOf("Mleko"))) ' the discount of the line
    ' Each print adds its text and a line break to the print file, in print order.
    Assert.AreEqual(standardna() & vbCrLf & sa104() & vbCrLf, File.ReadAllText(CrystalReportViewer.PrinterFile))
  End Sub

  <Test>
  Public Sub StampaCenovnika_SortedByName_ShownAndPrinted()
    ' The rows are inserted out of name order, so the report's order shows the sort.
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Cena) VALUES ('1', 'Sok', 'kom', '1', 120), ('2', 'Hleb', 'kom', '1', 55.5), ('3', 'Mleko', 'l', '2', 99)")
    Dim meni As New frmKasaMaticne
    meni.Show()
    Dim tekst As Func(Of String) = Nothing
    Na(Of frmKasaCenovnik)(Sub(c)
                             Na(Of frmStampaCenaUpit)(Sub(u)
                                                        tekst = Izvestaj()
                                                        ' RB2 is the choice that opens the report here;
                                                        ' Izvestaj was queued just before it, so it answers
                                                        ' that window.
                                                        u.RB2.PerformClick()
                                                        Ui.KeyIn(u, Keys.Escape)
                                                      End Sub)
                             c.cmdStampaj.PerformClick()
                             c.Close()
                           End Sub)
    meni.cmdCenovnik.PerformClick()
    meni.Close()
    Assert.AreEqual(0, Ui.Pending())
    Dim t As String = tekst()
    Assert.Less(0, t.IndexOf("Hleb"))
    Assert.Less(t.IndexOf("Hleb"), t.IndexOf("Mleko"))
    Assert.Less(t.IndexOf("Mleko"), t.IndexOf("Sok"))
    StringAssert.Contains("55.50", t)
    Assert.AreEqual(tekst() & vbCrLf, File.ReadAllText(CrystalReportViewer.PrinterFile))
  End Sub

  <Test>
  Public Sub StampaNalepnica_OpensOnTheListOfDates_PrintsTheLastDate_ThenADatePickedInTheCalendarWithItsCode()
    Dim juce As Date = Today.AddDays(-1)
    ' Yesterday holds A1 at 100 and B2; today holds A1 at 110.
    Sql("INSERT INTO Nalepnice (Datum, Sifra, Naziv, Cena) VALUES (?, 'A1', 'Hleb', 100), (?, 'B2', 'Mleko', 50), (?, 'A1', 'Hleb', 110)", juce, juce, Today)
    Dim meni As New frmKasaIzvestaj
    meni.Show()
    Dim poslednji As Func(Of String) = Nothing, saSifrom As Func(Of String) = Nothing
    Dim datumi As String = Nothing, redova As Integer
    Na(Of frmStampaNalepnice)(Sub(n)
                                ' The form opens on the latest date, today, with its grid listing
                                ' the two dates.
                                datumi = n.DateTimePicker1.Value & " " & CType(n.DataGridView1.DataSource, DataTable).Rows.Count
                                poslednji = Izvestaj()
                                n.cmdStampaj.PerformClick()
                                n.T0.Text = "A1"
                                n.DateTimePicker1.Value = juce
                                ' Code A1 together with yesterday narrows the grid to one row.
                                redova = CType(n.DataGridView1.DataSource, DataTable).Rows.Count
                                saSifrom = Izvestaj()
                                n.cmdStampaj.PerformClick()
                                n.cmdKraj.PerformClick()
                              End Sub)
    meni.cmdNalepnice.PerformClick()
    meni.Close()
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(Today & " 2", datumi)
    Assert.AreEqual(1, redova)
    ' The first print has only today's price; the second has yesterday's A1 at 100, without the
    ' 110 or Mleko.
    StringAssert.Contains("110.00", poslednji())
    StringAssert.DoesNotContain("100.00", poslednji())
    StringAssert.Contains(juce.ToShortDateString(), saSifrom())
    StringAssert.Contains("100.00", saSifrom())
    StringAssert.DoesNotContain("110.00", saSifrom())
    StringAssert.DoesNotContain("Mleko", saSifrom())
    Assert.AreEqual(poslednji() & vbCrLf & saSifrom() & vbCrLf, File.ReadAllText(CrystalReportViewer.PrinterFile))
  End Sub
End Class
