' The register database through Mobule1's own subs: Jet's SQL and types as the program's statements use them.
<TestFixture>
Public Class JetTests

  <SetUp>
  Public Sub Baza()
    TestBaza.Nova()
  End Sub

  Private Shared Sub Stavka(ByVal tabela As String, ByVal racun As Integer, ByVal stavka As Integer, ByVal vrednost As Double, Optional ByVal komitent As Integer = 0)
    Sql("INSERT INTO " & tabela & " (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Vrednost, IndikatorCekanja, SifraKomitenta, BrojFakture) VALUES (?, ?, ?, 'A1', ?, 0, ?, 0)",
        racun, stavka, Now, vrednost, komitent)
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
    Najveca("KasaRacun")
    Assert.AreEqual(8, PredlozenBroj)
    Assert.IsInstanceOf(Of Integer)(RedW!NajvecaSifra)
    NajveciRB("KasaRacun", 7)
    Assert.AreEqual(3, NajRB)
    ' NovaGodina's statement; Jet reports the rows it deleted.
    mySelectComand.CommandText = "DELETE * FROM KasaRacun"
    mySelectComand.Connection = cnADONet1
    Assert.AreEqual(3, mySelectComand.ExecuteNonQuery())
    Najveca("KasaRacun")
    Assert.AreEqual(1, PredlozenBroj)
  End Sub

  <Test>
  Public Sub ArtCit_KasirCit_NazivCit_FoundNotFoundAndWithoutRegardToCase()
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Konto, Grupa, Cena) VALUES ('AB''1', 'Hleb beli :kom', 'kom', '1', '1340', 4, 55.5)")
    vstrPDV_FIRME = "DA"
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
    strLozinka = "2' OR '1'='1"
    KasirCit()
    Assert.IsFalse(booPostoji_cit)
  End Sub

  <Test>
  Public Sub AdapterUpdate_InsertsChangesDeletes_TypesAsJet_FillRunsAnUpdate()
    ' A sale line as frmOsnovna writes it: CitajTabelu1, a new row, FizickiUpis.
    Dim t As New DataTable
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
    FizickiUpis(t)
    CitajTabelu1(t, "SELECT * FROM KasaRacunRadni ORDER BY BrojStavke", " ")
    Assert.AreEqual(2, BrojRedovaW1)
    Assert.AreEqual(9.25, RedW1("Cena"))
    Assert.AreEqual("A2", t.Rows(1)("SifraArtikla"))
    Assert.AreEqual(GetType(Integer), t.Columns("BrojRacuna").DataType)
    Assert.AreEqual(GetType(Double), t.Columns("Cena").DataType)
    Assert.AreEqual(GetType(String), t.Columns("Tarifa").DataType)
    Assert.AreEqual(GetType(DateTime), t.Columns("DatumRacuna").DataType)
    Assert.AreEqual(New DateTime(2001, 1, 1), RedW1("ValutaPlacanja"))

    ' frmOsnovna.IndikatorCekanja1 runs its UPDATE through CitajTabelu1.
    CitajTabelu1(t, "UPDATE KasaRacunRadni SET IndikatorCekanja=1 WHERE KasaRacunRadni.BrojRacuna=" & 5, " ")
    Assert.AreEqual(0, BrojRedovaW1)
    Assert.AreEqual(2, Vrednost("SELECT Sum(IndikatorCekanja) FROM KasaRacunRadni"))
  End Sub

  <Test>
  Public Sub FailingStatement_RaisesOleDbExceptionWithTheMessage_FizickiUpisStops()
    mySelectComand.CommandText = "SELEC * FROM KasaRacun"
    mySelectComand.Connection = cnADONet1
    Dim ex As OleDbException = Assert.Throws(Of OleDbException)(Sub() mySelectComand.ExecuteNonQuery())
    StringAssert.Contains("syntax error", ex.Errors(0).Message)
    Assert.AreEqual(ex.Message, ex.Errors(0).Message)

    ' A key taken twice: FizickiUpis shows the error, and Ispravno says the save failed.
    Dim t As New DataTable
    CitajTabelu1(t, "SELECT * FROM MatKasira", " ")
    t.Rows.Add(1, "x", "Drugi")
    Dim poruka As String = Nothing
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
  Public Sub HeldBill_QuestionMarkAndDateLiteral_ListWithFirst()
    Sql("INSERT INTO MatKomitent (Sifra, Naziv) VALUES (4, 'Kupac')")
    Stavka("KasaRacunOdlozeni", 2, 1, 10, 4)
    Stavka("KasaRacunOdlozeni", 2, 2, 15, 4)
    Stavka("KasaRacunOdlozeni", 3, 1, 99)
    Dim vreme As DateTime = Now
    PredlozenBroj = 6
    ' frmGridDok.cmdVrati_Click: the held bill back into the working table, dated #Now#.
    mySelectComand.CommandText = "INSERT INTO KasaRacunRadni ( BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Tarifa, NazivArtikla, Cena, Kolicina, Vrednost, PopustZnak, PopustProcenat, PopustVrednost, CenaPrePopusta, VrednostPrePopusta, IdikatorProdaje, IndikatorStorniranja, Firma, Objekat, Odeljenje, BrojKase, SifraKasira, IndikatorCekanja, SifraKomitenta, BrojFakture, BrojNaseKartice, ValutaPlacanja, BrojFiskala, Konto, IndPrenFaktrue, IndPrenPazara ) SELECT " & PredlozenBroj & ", KasaRacunOdlozeni.BrojStavke, #" & vreme & "#, KasaRacunOdlozeni.SifraArtikla, KasaRacunOdlozeni.Tarifa, KasaRacunOdlozeni.NazivArtikla, KasaRacunOdlozeni.Cena, KasaRacunOdlozeni.Kolicina, KasaRacunOdlozeni.Vrednost, KasaRacunOdlozeni.PopustZnak, KasaRacunOdlozeni.PopustProcenat, KasaRacunOdlozeni.PopustVrednost, KasaRacunOdlozeni.CenaPrePopusta, KasaRacunOdlozeni.VrednostPrePopusta, KasaRacunOdlozeni.IdikatorProdaje, KasaRacunOdlozeni.IndikatorStorniranja, KasaRacunOdlozeni.Firma, KasaRacunOdlozeni.Objekat, KasaRacunOdlozeni.Odeljenje, KasaRacunOdlozeni.BrojKase, KasaRacunOdlozeni.SifraKasira, KasaRacunOdlozeni.IndikatorCekanja, KasaRacunOdlozeni.SifraKomitenta, KasaRacunOdlozeni.BrojFakture, KasaRacunOdlozeni.BrojNaseKartice, KasaRacunOdlozeni.ValutaPlacanja, KasaRacunOdlozeni.BrojFiskala, KasaRacunOdlozeni.Konto, KasaRacunOdlozeni.IndPrenFaktrue, KasaRacunOdlozeni.IndPrenPazara FROM KasaRacunOdlozeni WHERE KasaRacunOdlozeni.BrojRacuna=?"
    mySelectComand.Parameters.Clear()
    mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val("2"))
    mySelectComand.Connection = cnADONet1
    Assert.AreEqual(2, mySelectComand.ExecuteNonQuery())
    mySelectComand.Parameters.Clear()
    mySelectComand.CommandText = "DELETE * FROM KasaRacunOdlozeni WHERE KasaRacunOdlozeni.BrojRacuna=?"
    mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val("2"))
    Assert.AreEqual(2, mySelectComand.ExecuteNonQuery())
    mySelectComand.Parameters.Clear()
    ' The literal is the same date as one stored through an adapter.
    Dim t As New DataTable
    CitajTabelu1(t, "SELECT * FROM KasaRacunRadni WHERE DatumRacuna = #" & vreme & "#", " ")
    Assert.AreEqual(2, BrojRedovaW1)
    Assert.AreEqual(New DateTime(vreme.Year, vreme.Month, vreme.Day, vreme.Hour, vreme.Minute, vreme.Second), RedW1("DatumRacuna"))
    Assert.AreEqual(1, Vrednost("SELECT Count(*) FROM KasaRacunOdlozeni"))

    ' frmGridDok.NaGrid's list of saved receipts: First() of the customer's name, Max() of the date.
    Sql("INSERT INTO KasaRacun SELECT KasaRacunRadni.* FROM KasaRacunRadni WHERE KasaRacunRadni.BrojRacuna=" & PredlozenBroj)
    CitajTabelu(t, "SELECT KasaRacun.BrojRacuna, Max(KasaRacun.DatumRacuna) AS Datum, Sum(KasaRacun.Vrednost) AS Iznos, Count(KasaRacun.BrojStavke) AS BrojStavki, Max(KasaRacun.SifraKomitenta) AS SifraKomitenta, First(MatKomitent.Naziv) AS Naziv, First(KasaRacun.BrojFakture) AS BrojFakture, Sum(KasaRacun.PopustVrednost) AS PopustVrednost, First(KasaRacun.BrojFiskala) AS BrojFiskala " & " FROM KasaRacun LEFT JOIN MatKomitent ON KasaRacun.SifraKomitenta = MatKomitent.Sifra WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.IndikatorCekanja <> 9 GROUP BY KasaRacun.BrojRacuna", " ")
    Assert.AreEqual(1, BrojRedovaW)
    Assert.AreEqual(6, RedW("BrojRacuna"))
    Assert.AreEqual("Kupac", RedW("Naziv"))
    Assert.AreEqual(25.0, RedW("Iznos"))
    Assert.AreEqual(2, RedW("BrojStavki"))
    Assert.IsInstanceOf(Of DateTime)(RedW("Datum"))
  End Sub

  <Test>
  Public Sub Labels_FormatOfDateEqualsDateLiteral_ForEveryRowOfThatDay()
    ' Labels are stored as frmKasaPrenosIzMaloprodaje.Nalepnica stores them: Now() through the adapter.
    Dim t As New DataTable
    CitajTabeluM(t, "SELECT * FROM Nalepnice WHERE Datum =#" & Now.Date & "#", " ")
    For Each d As DateTime In {Now, Now.Date.AddHours(23.5), Now.Date.AddDays(-1).AddHours(12)}
      Dim r As DataRow = t.NewRow()
      r("Datum") = d : r("Sifra") = "S1" : r("Naziv") = "N" : r("Cena") = "12.50" : r("Ind1") = 0 : r("Ind2") = 0
      t.Rows.Add(r)
      myAdapterM.Update(t)
    Next
    ' frmStampaNalepnice: the labels of the chosen day, with and without the code.
    Dim DatumIzabrani As DateTime = Now.Date
    CitajTabeluM(t, "SELECT * FROM Nalepnice WHERE FORMAT(Datum, 'M/d/yyyy')= #" + DatumIzabrani.Date + "#", " ")
    Assert.AreEqual(2, BrojRedovaWM)
    Assert.AreEqual(12.5, RedWM("Cena"))
    CitajTabeluM(t, "SELECT * FROM Nalepnice WHERE  FORMAT(Datum, 'M/d/yyyy')= #" + DatumIzabrani.AddDays(-1).Date + "# AND Sifra ='" + "s1" + "'", " ")
    Assert.AreEqual(1, BrojRedovaWM)
    CitajTabelu(t, "SELECT  Datum AS MoguciDatumi" & " FROM Nalepnice" & " GROUP BY Datum " & " ORDER BY Datum DESC", " ")
    Assert.AreEqual(Now.Date.AddHours(23.5), RedW.Item("MoguciDatumi"))
  End Sub

  <Test>
  Public Sub DaLiPostojiTabela_PraviTabeluKasaParametri2_DuzinaPoljaTabele()
    ' TestBaza.Nova made KasaParametri2 as the start does, from its TEXT(255) WITH COMP columns.
    Assert.IsTrue(DaLiPostojiTabela("KasaParametri2"))
    Assert.IsTrue(DaLiPostojiTabela("kasacenovnik"))
    Assert.IsFalse(DaLiPostojiTabela("KasaParametri3"))
    Assert.Throws(Of OleDbException)(Sub() PraviTabeluKasaParametri2())
    Sql("INSERT INTO KasaParametri2 (RedniBroj, P201) VALUES (1, 'Da')")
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
    Assert.AreEqual(2, mySelectComand.ExecuteNonQuery())
    Assert.AreEqual(40.0, Vrednost("SELECT Sum(MpCena) FROM RobIRac"))
    CitajTabeluL(New DataTable, "SELECT * FROM RobIRac in '" & veleprodaja & "'", " ")
    Assert.AreEqual(3, BrojRedovaWL)
    Assert.Throws(Of OleDbException)(Sub() CitajTabeluL(New DataTable, "SELECT * FROM RobIRac in '\EVRILIX\Nema.mdb'", " "))

    ' frmKasaPoredjenjeCena: the store's stock in the retail file against the price list.
    NovaBaza(Par6 & "\EVRILIX" & Godina & ".mdb", "CREATE TABLE RobStanje (Firma INT, Magacin INT, Konto TEXT(10), SifArtikla TEXT(20), Cena DOUBLE);" &
             "INSERT INTO RobStanje VALUES (1, 1, '1340', 'A', 11); INSERT INTO RobStanje VALUES (1, 1, '1340', 'B', 20);")
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Konto, Cena) VALUES ('A', 'Art A', '1340', 10)")
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Konto, Cena) VALUES ('B', 'Art B', '1340', 20)")
    Dim f As New frmKasaPoredjenjeCena
    f.Show()
    f.cmdPoredi.PerformClick()
    Dim rs As DataTable = f.DataGridView1.DataSource
    Assert.AreEqual(1, rs.Rows.Count)
    Assert.AreEqual("A", rs.Rows(0)("Sifra"))
    Assert.AreEqual(11.0, rs.Rows(0)("CenaKnjige"))
    f.Close()
  End Sub

  <Test>
  Public Sub RekonstrukcijaBaze_CompactsAndKeepsTheRows()
    Stavka("KasaRacun", 1, 1, 10)
    Stavka("KasaRacun", 2, 1, 20)
    Sql("DELETE FROM KasaRacun WHERE BrojRacuna = 1")
    Dim put As String = putD
    RekonstrukcijaBaze(put, put & ".COPY")
    Assert.AreEqual(put, putD)
    Assert.IsFalse(File.Exists(put & ".COPY"))
    Assert.AreEqual(1, Directory.GetFiles("/EVRILIX", "KASA" & Godina & "_*").Length)
    Assert.AreEqual(20.0, Vrednost("SELECT Sum(Vrednost) FROM KasaRacun"))
    Assert.AreEqual("FP550", Vrednost("SELECT TipKase FROM KasaParametri"))
  End Sub
End Class
