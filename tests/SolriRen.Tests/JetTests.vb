' The register database through Module1's own subs: Jet's SQL and types as the program's statements use them.
<TestFixture>
Public Class JetTests

  ''' <summary>
  ''' Runs TestBaza.Nova before each test; the tests count on it leaving KasaRacun and
  ''' KasaRacunRadni empty, and cashier 1, Prvi Kasir, with password 1.
  ''' </summary>
  <SetUp>
  Public Sub Baza()
    TestBaza.Nova()
  End Sub

  ''' <summary>
  ''' Inserts one line with article A1, dated now; the table name is joined into the text, and the
  ''' four values go to the ? markers in order.
  ''' </summary>
  Private Shared Sub Stavka(ByVal tabela As String, ByVal racun As Integer, ByVal stavka As Integer, ByVal vrednost As Double)
    Sql("INSERT INTO " & tabela & " (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Vrednost, IndikatorCekanja, SifraKomitenta, BrojFakture) VALUES (?, ?, ?, 'A1', ?, 0, 0, 0)",
        racun, stavka, Now, vrednost)
  End Sub

  <Test>
  Public Sub Najveca_NajveciRB_OnEmptyAndFilledTable_DeleteStarCounts()
    Najveca("KasaRacun")
    Assert.AreEqual(1, PredlozenBroj)
    NajveciRB("KasaRacun", 1)
    Assert.AreEqual(1, NajRB)
    Stavka("KasaRacun", 7, 1, 10)
    Stavka("KasaRacun", 7, 2, 20)
    Stavka("KasaRacun", 3, 5, 30)
    ' The proposal follows the highest BrojRacuna, not the last insert: receipt 3 came last, yet 7
    ' + 1 = 8.
    Najveca("KasaRacun")
    Assert.AreEqual(8, PredlozenBroj)
    ' Only receipt 7's items count: its highest BrojStavke is 2, so the next is 3, and item 5 of
    ' receipt 3 is ignored.
    NajveciRB("KasaRacun", 7)
    Assert.AreEqual(3, NajRB)
    ' NovaGodina's statement; Jet reports the rows it deleted.
    mySelectComand.CommandText = "DELETE * FROM KasaRacun"
    mySelectComand.Connection = cnADONet1
    ' All three rows are reported deleted, and on the empty table Najveca falls back to 1.
    Assert.AreEqual(3, mySelectComand.ExecuteNonQuery())
    Najveca("KasaRacun")
    Assert.AreEqual(1, PredlozenBroj)
  End Sub

  <Test>
  Public Sub ArtCit_KasirCit_NazivCit_FoundNotFoundAndWithoutRegardToCase()
    ' The doubled quote stores the code AB'1.
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Konto, Grupa, Cena) VALUES ('AB''1', 'Hleb beli :kom', 'kom', '1', '1340', 4, 55.5)")
    vstrPDV_FIRME = "DA"
    ' The code is lowercase and holds a quote, yet ArtCit must still find AB'1.
    strSifra_cit = "ab'1"
    ArtCit()
    Assert.IsTrue(booPostoji_cit)
    Assert.AreEqual("Hleb beli :kom", strNaziv_cit)
    Assert.AreEqual(3, vintTb) ' tariff 1 goes to Par7, whose empty value means 3
    Assert.AreEqual(55.5, vCena)
    Assert.AreEqual(1340, ArtKonto)
    Assert.AreEqual(4, SifraGrupe)
    strSifra_cit = "AB2"
    ArtCit()
    Assert.IsFalse(booPostoji_cit)
    Assert.AreEqual("Ne postoji !!!", strNaziv_cit)

    strSifra_cit = "HLEB BELI :KOM"
    NazivCit()
    Assert.IsTrue(booPostoji_cit)
    Assert.AreEqual("AB'1", strSifra2_cit)
    strSifra_cit = "Hleb crni :kom"
    NazivCit()
    Assert.IsFalse(booPostoji_cit)

    vlngKasir = 1
    strLozinka = "1"
    KasirCit()
    Assert.IsTrue(booPostoji_cit)
    Assert.AreEqual("Prvi Kasir", strKasirIme)
    ' A password with quotes and an OR clause must find no cashier, so the quotes cannot change
    ' the lookup's condition.
    strLozinka = "2' OR '1'='1"
    KasirCit()
    Assert.IsFalse(booPostoji_cit)
  End Sub

  <Test>
  Public Sub AdapterUpdate_InsertsChangesDeletes_FillRunsAnUpdate()
    ' A sale line as frmOsnovna writes it: CitajTabelu1, a new row, FizickiUpis.
    Dim t As New DataTable
    ' KasaRacunRadni starts empty; the read gives t the columns that FizickiUpis saves.
    CitajTabelu1(t, "SELECT * FROM KasaRacunRadni ", " ")
    For i As Integer = 1 To 3
      Dim r As DataRow = t.NewRow()
      r("BrojRacuna") = 5 : r("BrojStavke") = i : r("DatumRacuna") = Now : r("SifraArtikla") = "A" & i
      r("Tarifa") = 1 : r("Cena") = 2.5 * i : r("IndikatorCekanja") = 0 : r("ValutaPlacanja") = "01/01/01"
      t.Rows.Add(r)
    Next
    FizickiUpis(t)
    Assert.IsTrue(Ispravno)
    t.Rows(0)("Cena") = 9.25
    t.Rows(2).Delete()
    ' The second save sends the new price as an update and the removed row as a delete.
    FizickiUpis(t)
    CitajTabelu1(t, "SELECT * FROM KasaRacunRadni ORDER BY BrojStavke", " ")
    Assert.AreEqual(2, BrojRedovaW1)
    Assert.AreEqual(9.25, RedW1("Cena"))
    Assert.AreEqual("A2", t.Rows(1)("SifraArtikla"))
    Assert.AreEqual(New DateTime(2001, 1, 1), RedW1("ValutaPlacanja"))

    ' frmOsnovna.IndikatorCekanja1 runs its UPDATE through CitajTabelu1.
    CitajTabelu1(t, "UPDATE KasaRacunRadni SET IndikatorCekanja=1 WHERE KasaRacunRadni.BrojRacuna=" & 5, " ")
    ' An UPDATE run through CitajTabelu1 returns no rows, yet it still runs: both rows of receipt
    ' 5 get flag 1, so the sum is 2.
    Assert.AreEqual(0, BrojRedovaW1)
    Assert.AreEqual(2, Vrednost("SELECT Sum(IndikatorCekanja) FROM KasaRacunRadni"))
  End Sub

  <Test>
  Public Sub FizickiUpis_KeyTakenTwice_ShowsTheErrorAndStops()
    ' A key taken twice: FizickiUpis shows the error, and Ispravno says the save failed.
    Dim t As New DataTable
    ' Cashier 1 already exists, so adding key 1 again makes the save fail.
    CitajTabelu1(t, "SELECT * FROM MatKasira", " ")
    t.Rows.Add(1, "x", "Drugi")
    Dim poruka As String = Nothing
    ' Takes the message box that FizickiUpis shows, keeps its text and clicks OK, so the test does
    ' not wait.
    Ui.Answer(Function(f)
                poruka = f.Text
                Return Ui.ClickIn(f, "OK")
              End Function)
    FizickiUpis(t)
    Assert.IsFalse(Ispravno)
    StringAssert.StartsWith("GRESKA", poruka)
    Assert.AreEqual("Prvi Kasir", Vrednost("SELECT ImeIPrezime FROM MatKasira WHERE Sifra = 1"))
  End Sub

  <Test>
  Public Sub DaLiPostojiTabela_PraviTabeluKasaParametri2_DuzinaPoljaTabele()
    ' TestBaza.Nova made KasaParametri2 as the start does, from its TEXT(255) WITH COMP columns.
    Assert.IsTrue(DaLiPostojiTabela("KasaParametri2"))
    Assert.IsTrue(DaLiPostojiTabela("kasacenovnik"))
    Assert.IsFalse(DaLiPostojiTabela("KasaParametri3"))
    ' Making the table a second time raises OleDbException.
    Assert.Throws(Of OleDbException)(Sub() PraviTabeluKasaParametri2())
    Sql("INSERT INTO KasaParametri2 (RedniBroj, P201) VALUES (1, 'Da')")
    ' The WITH COMP column compares without case: 'Da' is found by 'DA'.
    Assert.AreEqual(1, Vrednost("SELECT RedniBroj FROM KasaParametri2 WHERE P201 = 'DA'"))
    Assert.AreEqual(255, DuzinaPoljaTabele("KasaParametri2", "P201"))
    Assert.AreEqual(50, DuzinaPoljaTabele("KasaCenovnik", "Naziv"))
  End Sub

  <Test>
  Public Sub OtherDatabaseFile_InFileCopy_AndDatabasePrefixJoin()
    Dim veleprodaja As String = Par5 & "\EVRILIX" & Godina & ".mdb"
    NovaBaza(veleprodaja, "CREATE TABLE RobIRac (Firma INT, Prodavnica INT, SifArtikla TEXT(20), MpCena DOUBLE);" &
             "INSERT INTO RobIRac VALUES (1, 1, 'A', 10); INSERT INTO RobIRac VALUES (1, 2, 'B', 20); INSERT INTO RobIRac VALUES (1, 1, 'C', 30);")
    Sql("CREATE TABLE RobIRac (Firma INT, Prodavnica INT, SifArtikla TEXT(20), MpCena DOUBLE)")
    ' frmKasaPrenosIzMaloprodaje's copy from the wholesale file.
    mySelectComand.CommandText = "INSERT INTO RobIRac SELECT * FROM RobIrac in '" & veleprodaja & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Prodavnica = " & Val(Par4)
    mySelectComand.Connection = cnADONet1
    ' Only rows of firm vlngSIFRA_FIRME and store Val(Par4) are copied. Those are A and C, 10 + 30
    ' = 40, so both settings are 1 here.
    Assert.AreEqual(2, mySelectComand.ExecuteNonQuery())
    Assert.AreEqual(40.0, Vrednost("SELECT Sum(MpCena) FROM RobIRac"))
    ' IN with a file path reads the other database through the same connection.
    CitajTabeluL(New DataTable, "SELECT * FROM RobIRac in '" & veleprodaja & "'", " ")
    Assert.AreEqual(3, BrojRedovaWL)
    ' A file that is not there raises OleDbException.
    Assert.Throws(Of OleDbException)(Sub() CitajTabeluL(New DataTable, "SELECT * FROM RobIRac in '\EVRILIX\Nema.mdb'", " "))

  End Sub
End Class
