' RAZMENA with the accounting program's databases: the takings out to retail, prices, articles and
' customers in from retail and wholesale, and the comparison of prices.
<TestFixture>
Public Class ExchangeTests
  ''' <summary>
  ''' Captions of the message boxes that one Prenesi call answered, plus the message of any
  ''' exception from cmdPrenesi; cleared at the start of each call.
  ''' </summary>
  Private Poruke As New List(Of String)
  ''' <summary>
  ''' Set only by Prenesi's second answer: True when the dialog's cmdKraj was enabled and its cursor
  ''' was back to the default once the transfer ended.
  ''' </summary>
  Private Kraj As Boolean

  <SetUp>
  Public Sub Baza()
    ' Runs before every test, so each test starts from TestBaza.Nova() plus the rows it inserts
    ' itself.
    TestBaza.Nova()
  End Sub

  ''' <summary>The accounting database in folder (Par6 retail, Par5 wholesale), from its schema, with rows.</summary>
  Private Shared Function Racunovodstvo(ByVal folder As String, Optional ByVal redovi As String = "") As String
    ' Walks up from the test directory, one parent at a time, until it reaches the folder that
    ' holds stubs/Racunovodstvo/RacunovodstvoSchema.sql.
    Dim d As String = TestContext.CurrentContext.TestDirectory
    Do Until File.Exists(Path.Combine(d, "stubs/Racunovodstvo/RacunovodstvoSchema.sql"))
      d = Path.GetDirectoryName(d)
    Loop
    Dim put As String = folder & "\EVRILIX" & Godina & ".mdb"
    ' redovi is appended to the schema text, so it must be further complete SQL statements; the
    ' tests pass INSERTs that end in semicolons.
    NovaBaza(put, File.ReadAllText(Path.Combine(d, "stubs/Racunovodstvo/RacunovodstvoSchema.sql")) & redovi)
    Return put
  End Function

  ''' <summary>Opens the dialog of a RAZMENA button as the user does and clicks its Prenesi; the messages it
  ''' gives are answered OK and their captions kept in Poruke (and the message of an error it ends on); then Esc.
  ''' Gives the dialog's Label1; Kraj tells whether its Kraj button was usable again, with the cursor back.</summary>
  Private Function Prenesi(ByVal dugme As Func(Of frmRazmenaPodataka, Button)) As String
    Dim meni As New frmRazmenaPodataka
    meni.Show()
    Dim dlg As Form = Nothing, gotovo As Boolean = False, rezultat As String = Nothing
    Poruke.Clear()
    ' Prenesi runs from the message loop, so that the messages it opens are answered here.
    Ui.Answer(Function(f)
                dlg = f
                ' The click is posted, so this answer returns True before cmdPrenesi's handler
                ' runs. Any exception from the handler is kept in Poruke, and gotovo is set either
                ' way.
                f.BeginInvoke(New Action(Sub()
                                           Try
                                             CType(f.Controls("cmdPrenesi"), Button).PerformClick()
                                           Catch ex As Exception
                                             Poruke.Add(ex.Message)
                                           End Try
                                           gotovo = True
                                         End Sub))
                Return True
              End Function)
    Ui.Answer(Function(f)
                ' Returns False for each message box, keeping its caption and clicking OK, and
                ' while the click has not finished. It returns True only after reading Label1 and
                ' Kraj and pressing Esc.
                Dim g As Form = Ui.Top()
                If g IsNot dlg Then
                  Poruke.Add(g.Text)
                  Ui.ClickIn(g, "OK")
                  Return False
                End If
                If Not gotovo Then Return False
                rezultat = dlg.Controls("Label1").Text
                Kraj = dlg.Controls("cmdKraj").Enabled AndAlso dlg.Cursor = Cursors.Default
                Ui.KeyIn(dlg, Keys.Escape)
                Return True
              End Function)
    ' Clicking the chosen menu button opens the dialog that the two answers act on.
    dugme(meni).PerformClick()
    meni.Close()
    ' A dialog that closed itself leaves the last answer unused.
    If dlg.IsDisposed AndAlso rezultat Is Nothing Then Ui.ClearAnswers()
    ' No answer may be left pending, so a dialog or message box that never appeared fails the
    ' test.
    Assert.AreEqual(0, Ui.Pending())
    Return rezultat
  End Function

  Private Shared Sub Stavka(ByVal racun As Integer, ByVal stavka As Integer, ByVal cekanje As Integer, ByVal preneto As Integer)
    ' Vrednost is racun * 10 + stavka, so each row can be told apart by its value: item 1/2 is 12,
    ' and the control row 1/1000 is 1010.
    Sql("INSERT INTO KasaRacun (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Vrednost, IndikatorCekanja, IndPrenPazara) VALUES (?, ?, ?, 'A1', ?, ?, ?)",
        racun, stavka, Now, racun * 10 + stavka, cekanje, preneto)
  End Sub

  Private Shared Function Kljucevi(ByVal upit As String) As String
    ' Each row becomes its values joined with '/', and the rows are joined with spaces: a row 1,
    ' 2, 12 gives '1/2/12'. A null prints as nothing.
    Dim t As New DataTable
    CitajTabeluSS(t, upit, " ")
    Dim l As New List(Of String)
    For Each r As DataRow In t.Rows
      l.Add(String.Join("/", r.ItemArray))
    Next
    Return String.Join(" ", l)
  End Function

  <Test>
  Public Sub Odnesi_TakesTheUntakenItemsOnceIntoRetailAndMarksThem()
    Dim mal As String = Racunovodstvo(Par6)
    Stavka(1, 1, 0, 0) : Stavka(1, 2, 0, 0) : Stavka(1, 1000, 0, 0)   ' a receipt: two items and its control row
    Stavka(2, 1, 9, 0)                                                 ' cancelled
    Stavka(3, 1, 0, 1)                                                 ' taken before
    Assert.AreEqual("Preneto stavki : 2", Prenesi(Function(m) m.cmdOdnesi))
    ' Only items 1/1 and 1/2 reach retail, with values 11 and 12. The control row 1000, the
    ' cancelled receipt 2 (IndikatorCekanja 9) and item 3/1 (already marked) are left out.
    Assert.AreEqual("1/1/11 1/2/12", Kljucevi("SELECT BrojRacuna, BrojStavke, Vrednost FROM KasaRacun IN '" & mal & "' ORDER BY BrojStavke"))
    ' Only the two items taken have IndPrenPazara set to 1; the control row and the cancelled item
    ' keep 0.
    Assert.AreEqual("1/1/1 1/2/1 1/1000/0 2/1/0 3/1/1", Kljucevi("SELECT BrojRacuna, BrojStavke, IndPrenPazara FROM KasaRacun ORDER BY BrojRacuna, BrojStavke"))
    ' A second export takes nothing.
    Assert.AreEqual("Preneto stavki : 0", Prenesi(Function(m) m.cmdOdnesi))
    Assert.AreEqual(2, Vrednost("SELECT Count(*) FROM KasaRacun IN '" & mal & "'"))
    Assert.IsEmpty(Poruke)
  End Sub

  <Test>
  Public Sub Odnesi_WithoutRetailOrWhenRetailRefuses_MarksNothingAndStaysOnTheRegister()
    Stavka(1, 1, 0, 0)
    Dim kasa As String = putD
    ' No retail database exists yet, so Label1 stays empty and the only message is Obavestenje.
    Assert.AreEqual("", Prenesi(Function(m) m.cmdOdnesi))
    Assert.AreEqual({"Obavestenje"}, Poruke)
    ' The retail database already holds item 1/1: nothing is marked, and the register is open again.
    Dim mal As String = Racunovodstvo(Par6, "INSERT INTO KasaRacun (BrojRacuna, BrojStavke) VALUES (1, 1);")
    Assert.AreEqual("Preneto stavki : 0", Prenesi(Function(m) m.cmdOdnesi))
    Assert.AreEqual({"NE IDE PRENOS"}, Poruke)
    ' putD, saved before the transfer, is the same again after the refused one.
    Assert.AreEqual(kasa, putD)
    Assert.AreEqual(0, Vrednost("SELECT IndPrenPazara FROM KasaRacun"))
  End Sub

  Private Shared Sub Artikal(ByVal sifra As String, ByVal naziv As String, ByVal jm As String, ByVal cena As Double)
    ' Every test article gets tariff '1', account '1340', group 0, its own code as SifraUVel and
    ' the price date 2020-01-01. Its name goes through ProveraNaziva, as the expected values below
    ' do too.
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Konto, Grupa, SifraUVel, Cena, DatumPoslednjeCene) VALUES (?, ?, ?, '1', '1340', 0, ?, ?, ?)",
        sifra, ProveraNaziva(naziv, jm), jm, sifra, cena, New Date(2020, 1, 1))
  End Sub

  ''' <summary>The report of changes is opened with notepad.exe, found on PATH beside the program.</summary>
  Private Shared Sub Notepad()
    Dim d As String = TestContext.CurrentContext.TestDirectory
    ' The test directory goes first on PATH, with the ':' separator; the check keeps repeated
    ' calls from adding it again.
    If Not Environment.GetEnvironmentVariable("PATH").StartsWith(d & ":") Then
      Environment.SetEnvironmentVariable("PATH", d & ":" & Environment.GetEnvironmentVariable("PATH"))
    End If
  End Sub

  <Test>
  Public Sub Donesi_FromRetailAlone_NewArticleChangedPriceAndNameCustomersLabelsAndReport()
    Notepad()
    Artikal("B1", "Mleko", "l", 80)
    Artikal("C1", "Sir", "kg", 300)
    Sql("INSERT INTO MatKomitent (Sifra, Naziv) VALUES (7, 'Stari')")
    Racunovodstvo(Par6,
      "INSERT INTO MatArtikla (Firma, Sifra, Naziv, Jm, Tb) VALUES (1, 'A1', 'Hleb', 'kom', '1'), (1, 'B1', 'Mleko', 'l', '1'), (1, 'C1', 'Sir gauda', 'kg', '1');" &
      "INSERT INTO RobIRac VALUES (1, 1, 1, 'A1', '1340', 55.5, '2020-03-01 00:00:00', 1, 'RobIRac'), (1, 1, 1, 'B1', '1340', 85, '2020-03-01 00:00:00', 1, 'RobIRac'), " &
      "(1, 1, 1, 'B1', '1340', 90, '2020-03-10 00:00:00', 2, 'RobIRac'), (1, 1, 1, 'C1', '1340', 300, '2020-03-01 00:00:00', 1, 'RobIRac'), (1, 2, 1, 'A1', '1340', 1, '2021-01-01 00:00:00', 9, 'RobIRac');" &
      "INSERT INTO MatKomitent (Sifra, Naziv) VALUES (7, 'Kupac sedam'), (8, 'Kupac osam');")
    ' Three changes: A1 is new at 55.5; B1's latest price (90 on 03-10, not 85 on 03-01) replaces
    ' 80; and C1 keeps 300 but is renamed Sir gauda. A1's row whose second value is 2 is dated
    ' later with price 1, yet 55.5 is expected.
    Assert.AreEqual("Promenjeno cena : 3", Prenesi(Function(m) m.cmdDonesi))
    ' No wholesale database: a warning, then retail alone. The changed name asks for the register's articles to be deleted.
    Assert.AreEqual({"Obavestenje", "ZAKLJUCITE DAN PRE BRISANJA"}, Poruke)
    Assert.AreEqual("A1/" & ProveraNaziva("Hleb", "kom") & "/55.5 B1/" & ProveraNaziva("Mleko", "l") & "/90 C1/" & ProveraNaziva("Sir gauda", "kg") & "/300",
                    Kljucevi("SELECT Sifra, Naziv, Cena FROM KasaCenovnik ORDER BY Sifra"))
    Assert.AreEqual("A1/55.5 B1/90 C1/300", Kljucevi("SELECT Sifra, Cena FROM Nalepnice ORDER BY Sifra"))
    ' Customer 7 keeps its register name Stari; only 8 is added.
    Assert.AreEqual("7/Stari 8/Kupac osam", Kljucevi("SELECT Sifra, Naziv FROM MatKomitent ORDER BY Sifra"))
    Dim izvestaj As String() = File.ReadAllLines("\EVRILIX\IzvestajOPromenama.TXT")
    Assert.AreEqual(5, izvestaj.Length)
    For Each red As String() In {({"1", "A1", "NOVI"}), ({"2", "B1", "CENA"}), ({"3", "C1", "NAZIV"}), ({"4", "C1", "NOVI"})}
      StringAssert.StartsWith(red(1), izvestaj(red(0)))
      StringAssert.EndsWith(red(2), izvestaj(red(0)))
    Next
  End Sub

  <Test>
  Public Sub Donesi_NoDataEvenFromAWholesaleWithoutArticles_OrWholesaleIsRetail_BackOnTheRegisterDatabase()
    Dim kasa As String = putD
    Racunovodstvo(Par6)
    Racunovodstvo(Par5)
    Prenesi(Function(m) m.cmdDonesi)
    ' Both accounting databases exist but hold no articles: the message is GREKA, the register
    ' database is open again and nothing is imported.
    Assert.AreEqual({"GREKA"}, Poruke)
    Assert.AreEqual(kasa, putD)
    Assert.AreEqual(0, Vrednost("SELECT Count(*) FROM KasaCenovnikUlaz"))
    ' With wholesale set to the retail folder, the transfer is refused with ' GRESKA', and cmdKraj
    ' is usable again.
    Par5 = Par6
    Prenesi(Function(m) m.cmdDonesi)
    Assert.AreEqual({" GRESKA"}, Poruke)
    Assert.AreEqual(kasa, putD)
    Assert.IsTrue(Kraj)
    Assert.AreEqual(0, Vrednost("SELECT Count(*) FROM KasaCenovnikUlaz"))
  End Sub

  <Test>
  Public Sub Donesi_TwiceADay_FromRetailWithoutCustomers_ZeroPriceAndTariffOutside1To2Refused_LabelsOfTheLastRunOnly()
    Notepad()
    vTipKase = "HCPKasa"
    Artikal("B1", "Mleko", "l", 80)
    Artikal("D1", "Jaja", "kom", 12)
    Dim mal As String = Racunovodstvo(Par6,
      "INSERT INTO MatArtikla (Firma, Sifra, Naziv, Jm, Tb) VALUES (1, 'A1', 'Hleb', 'kom', '1'), (1, 'B1', 'Mleko', 'l', '1'), (1, 'C1', 'Sir', 'kg', '7'), (1, 'D1', 'Jaja', 'kom', '7'), (1, 'E1', 'Sok', 'kom', '2');" &
      "INSERT INTO RobIRac VALUES (1, 1, 1, 'A1', '1340', 0, '2020-03-01 00:00:00', 1, 'RobIRac'), (1, 1, 1, 'B1', '1340', 0, '2020-03-01 00:00:00', 1, 'RobIRac'), " &
      "(1, 1, 1, 'C1', '1340', 300, '2020-03-01 00:00:00', 1, 'RobIRac'), (1, 1, 1, 'D1', '1340', 12, '2020-03-01 00:00:00', 1, 'RobIRac'), (1, 1, 1, 'E1', '1340', 120, '2020-03-01 00:00:00', 1, 'RobIRac');")
    ' Only E1 (tariff 2, price 120) counts. A1 and B1 have price 0, and C1 and D1 tariff 7, giving
    ' four refusals: A1 and C1 are not added, B1 keeps 80 and D1 keeps tariff 1.
    Assert.AreEqual("Promenjeno cena : 1", Prenesi(Function(m) m.cmdDonesi))
    Assert.AreEqual("B1/80/1 D1/12/1 E1/120/2", Kljucevi("SELECT Sifra, Cena, Tarifa FROM KasaCenovnik ORDER BY Sifra"))
    ' No wholesale; the four refusals; D1's tariff asks for the register's articles to be deleted.
    Assert.AreEqual({"Obavestenje", "SolriRen", "SolriRen", "SolriRen", "SolriRen", "ZAKLJUCITE DAN PRE BRISANJA"}, Poruke)
    ' The register gets the new article's price, not B1's refused one.
    Dim kasi As String = File.ReadAllText("\EVRILIX\HCPART.xml")
    ' E1's price of 120 is written as 12000, in hundredths; B1's refused 0 does not appear.
    StringAssert.Contains("PRC='12000'", kasi)
    StringAssert.DoesNotContain("PRC='0'", kasi)
    ' A second run on the same day changes only E1, to 130, and Nalepnice then holds just that
    ' label, not the first run's.
    Sql("UPDATE RobIRac IN '" & mal & "' SET MpCena = 130 WHERE SifArtikla = 'E1'")
    Assert.AreEqual("Promenjeno cena : 1", Prenesi(Function(m) m.cmdDonesi))
    Assert.AreEqual("E1/130", Kljucevi("SELECT Sifra, Cena FROM Nalepnice"))
  End Sub

  <Test>
  Public Sub Donesi_WithWholesale_TakesItsDocumentsArticlesAndCustomersThroughRetail()
    Notepad()
    Dim mal As String = Racunovodstvo(Par6,
      "INSERT INTO MatArtikla (Firma, Sifra, Naziv, Jm, Tb) VALUES (1, 'E1', 'Staro', 'kom', '1');" &
      "INSERT INTO RobIRac VALUES (1, 1, 1, 'E1', '1340', 5, '2020-03-01 00:00:00', 1, 'RobIRac');")
    Racunovodstvo(Par5,
      "INSERT INTO MatArtikla (Firma, Sifra, Naziv, Jm, Tb, Grupa, Barkod, Korisnik) VALUES (1, 'D1', 'Jaja', 'kom', '2', 3, '860123', 'V');" &
      "INSERT INTO RobIRac VALUES (1, 1, 1, 'D1', '1340', 12, '2020-03-01 00:00:00', 1, 'RobIRac'), (2, 1, 1, 'D1', '1340', 99, '2020-04-01 00:00:00', 1, 'RobIRac');" &
      "INSERT INTO MatKomitent (Sifra, Naziv) VALUES (9, 'Veleprodajni');")
    Assert.AreEqual("Promenjeno cena : 1", Prenesi(Function(m) m.cmdDonesi))
    Assert.IsEmpty(Poruke)
    ' Retail's documents become the wholesale ones of this firm and store; articles (by position) and customers are added to retail.
    Assert.AreEqual("D1/12", Kljucevi("SELECT SifArtikla, MpCena FROM RobIRac IN '" & mal & "'"))
    ' D1 arrives with all its wholesale columns; retail's E1 stays, with Grupa, Barkod and
    ' Korisnik empty.
    Assert.AreEqual("D1/Jaja/kom/2/3/860123/V E1/Staro/kom/1///", Kljucevi("SELECT Sifra, Naziv, Jm, Tb, Grupa, Barkod, Korisnik FROM MatArtikla IN '" & mal & "' ORDER BY Sifra"))
    Assert.AreEqual("D1/" & ProveraNaziva("Jaja", "kom") & "/2/12", Kljucevi("SELECT Sifra, Naziv, Tarifa, Cena FROM KasaCenovnik"))
    Assert.AreEqual("9/Veleprodajni", Kljucevi("SELECT Sifra, Naziv FROM MatKomitent"))
  End Sub

  <Test>
  Public Sub Poredi_ListsTheArticlesOfThisStoreWhosePricesDiffer()
    Artikal("A1", "Hleb", "kom", 55.5)
    Artikal("B1", "Mleko", "l", 80)
    ' Register prices are A1 55.5 and B1 80 under account 1340. In store 1 under 1340 only A1
    ' differs (50), so one row is listed; B1's rows of store 2 and of account 1320 are not listed.
    Racunovodstvo(Par6, "INSERT INTO RobStanje VALUES (1, 1, '1340', 'A1', 50), (1, 1, '1340', 'B1', 80), (1, 2, '1340', 'B1', 10), (1, 1, '1320', 'B1', 10);")
    Dim f As New frmKasaPoredjenjeCena
    f.Show()
    f.cmdPoredi.PerformClick()
    Dim t As DataTable = f.DataGridView1.DataSource
    Assert.AreEqual("A1/" & ProveraNaziva("Hleb", "kom") & "/55.5/50", String.Join("/", t.Rows(0).ItemArray))
    Assert.AreEqual(1, t.Rows.Count)
    f.Close()
  End Sub

  <Test>
  Public Sub Cenovnik_AltF2_FindsAWholesaleArticleAndFillsItsFields()
    vKasaVeleprodaja = 1
    Racunovodstvo(Par5, "INSERT INTO MatArtikla (Firma, Sifra, Naziv, Jm, Tb) VALUES (0, 'W1', 'Sok od jabuke', 'l', '2'), (3, 'W1', 'Drugi', 'kom', '1');")
    Dim f As New frmKasaCenovnik, nadjeno As String = Nothing
    f.Show()
    ' Alt held at F2 (My.Computer.Keyboard.AltKeyDown cannot be faked here), then the same lookup from a double click.
    GetType(frmKasaCenovnik).GetField("TraziIz", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, True)
    ' The list form's answer records how many rows the list shows and the first row's name, then
    ' presses Enter.
    Ui.Answer(Function(lista)
                Dim t As DataTable = CType(lista.Controls("DataGridView1"), DataGridView).DataSource
                nadjeno = t.Rows.Count & " " & t.Rows(0)!Naziv
                Ui.KeyIn(lista, Keys.Enter)
                Return True
              End Function)
    ' OnMouseDoubleClick is protected, so it is called on T1 through reflection.
    GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.T1, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
    Assert.AreEqual("W1", f.T1.Text)
    Ui.Key(f.T1, Keys.Enter)
    ' Both W1 rows are listed, with firm 3's Drugi first, yet T2 to T5 are filled from firm 0's
    ' row: its name, unit, tariff and account 1340.
    Assert.AreEqual("2 Drugi", nadjeno)
    Assert.AreEqual("Sok od jabuke|l|2|1340", String.Join("|", f.T2.Text, f.T3.Text, f.T4.Text, f.T5.Text))
    f.Close()
  End Sub
End Class
