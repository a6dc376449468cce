Imports System.Drawing
Imports System.Reflection

' The lookup list, the master-data editors and the administration screens, driven as the user drives them.
<TestFixture>
Public Class ScreenTests

  <SetUp>
  Public Sub Baza()
    TestBaza.Nova()
  End Sub

  <TearDown>
  Public Sub Zatvori()
    Ui.ClearAnswers()
  End Sub

  ''' <summary>Types the texts into the grid's row from the column on, as the user does: current cell, edit, text, end of the edit.</summary>
  Private Shared Sub Kucaj(ByVal g As DataGridView, ByVal red As Integer, ByVal kolona As String, ByVal ParamArray tekstovi() As String)
    ' Each text goes into the next column to the right in the same row. Kucaj(g, r, "Sifra", "77",
    ' "Kupac") fills Sifra and then the column after it. EditingControl exists only while a cell
    ' is in edit mode, so BeginEdit must come before the text, and EndEdit then commits it to the
    ' cell.
    For i As Integer = 0 To tekstovi.Length - 1
      g.CurrentCell = g.Rows(red).Cells(g.Columns(kolona).Index + i)
      g.BeginEdit(True)
      g.EditingControl.Text = tekstovi(i)
      g.EndEdit()
    Next
  End Sub

  ''' <summary>The open administration screen, its buttons enabled by a double click as the user does.</summary>
  Private Shared Function Administracija() As frmKasaAdministracija
    Dim a As New frmKasaAdministracija
    a.Show()
    ' OnMouseDoubleClick is protected, so it is called through reflection on the form itself, with
    ' a click count of 2.
    GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
    Return a
  End Function

  <Test>
  Public Sub Administracija_DoubleClickEnablesButtons_FirmStoreParametersAndTaxTypedInTheGridAreSavedAndRead()
    Dim a As New frmKasaAdministracija
    a.Show()
    ' Or on Booleans evaluates all three operands, so the assertion passes only if every one of
    ' these buttons is disabled.
    Assert.IsFalse(a.cmdFirma.Enabled Or a.cmdSQLNAR.Enabled Or a.cmdFirmaLogo.Enabled)
    a.Close()
    a = Administracija()
    For Each b As Button In {a.cmdFirma, a.cmdObjekat, a.cmdParametri, a.cmdPorezi, a.cmdIzmenaBaze, a.cmdSQLNAR, a.cmdFirmaLogo}
      Assert.IsTrue(b.Enabled, b.Name)
    Next

    ' Each editor from its button: the texts typed from the column on, in the row (-1: the empty row at the bottom), then Upisi.
    Dim Uredi = Sub(dugme As Button, red As Integer, kolona As String, tekstovi As String())
                  ' The button opens an frmMatTabela modally, and this answer runs while it is
                  ' shown. It types the texts, saves with Upisi, then presses Escape on the grid.
                  ' Returning True takes the answer off the queue, which the check at 653 relies
                  ' on.
                  Ui.Answer(Function(f)
                              Dim g As DataGridView = CType(f, frmMatTabela).DataGridView1
                              Kucaj(g, If(red < 0, g.Rows.Count - 1, red), kolona, tekstovi)
                              CType(f, frmMatTabela).cmdUpisi.PerformClick()
                              Ui.KeyIn(g, Keys.Escape)
                              Return True
                            End Function)
                  dugme.PerformClick()
                End Sub
    Uredi(a.cmdFirma, 0, "Naziv", {"Radnja Zora"})
    ' The three texts fill Firma and the two columns after it. The check at 662 reads them back as
    ' Firma 1, Sifra 2 and Naziv.
    Uredi(a.cmdObjekat, -1, "Firma", {"1", "2", "Magacin 2"})
    Uredi(a.cmdParametri, 0, "Odeljenje", {"4"})
    Uredi(a.cmdPorezi, 0, "StopaPoreza", {"18"})
    Assert.AreEqual(0, Ui.Pending())
    a.Close()
    ' What the main window's start reads.
    vstrIME_FIRME = ""
    Using meni As New frmKasaMeni
      ' Parametri is private, so it is invoked through reflection. The menu is never shown, and
      ' Using disposes it.
      GetType(frmKasaMeni).GetMethod("Parametri", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(meni, Nothing)
    End Using
    Assert.AreEqual("Radnja Zora", vstrIME_FIRME)
    Assert.AreEqual(4, vlngOdeljenje)
    Assert.AreEqual("Magacin 2", Vrednost("SELECT Naziv FROM MatRac WHERE Firma = 1 AND Sifra = 2"))
    ' TbCit reads the tax row whose code is in strSifra_cit. That is row 0, where 18 was typed.
    strSifra_cit = "1"
    TbCit()
    Assert.AreEqual(18, Zpp)
  End Sub

  <Test>
  Public Sub Maticne_CustomerTypedIntoTheGridsEmptyRowIsSavedAlone_ItsCodeAgainIsRefused()
    Dim m As New frmKasaMaticne
    m.Show()
    Dim redova As Integer
    ' The three calls all aim at the grid's last row. The second text of the PIB call lands in the
    ' column after PIB, and KomitentCit later reports it as vstrPDV_KOMITENTA.
    Ui.Answer(Function(f)
                Dim k As frmMatKomitent = f
                Dim g As DataGridView = k.DataGridView1
                Kucaj(g, g.Rows.Count - 1, "Sifra", "77", "Kupac")
                Kucaj(g, g.Rows.Count - 1, "Mesto", "Novi Sad")
                Kucaj(g, g.Rows.Count - 1, "PIB", "123", "NE")
                k.cmdUpisi.PerformClick()
                ' The row count is taken after the save and before Escape closes the editor.
                redova = g.Rows.Count
                Ui.KeyIn(g, Keys.Escape)
                Return True
              End Function)
    m.cmdKomitenti.PerformClick()
    Assert.AreEqual(0, Ui.Pending())
    m.Close()
    Assert.AreEqual(1, Vrednost("SELECT COUNT(*) FROM MatKomitent"))
    Assert.AreEqual(2, redova) ' the saved customer and the empty row
    strSifra_cit = "77"
    KomitentCit()
    Assert.IsTrue(booPostoji_cit)
    Assert.AreEqual("Kupac", strNaziv_cit)
    Assert.AreEqual("NE", vstrPDV_KOMITENTA)
    ' A second customer under the same code is refused with the database's message.
    Dim d As New frmMatKomitent
    d.Show()
    ' On a fresh editor, row 0 holds the saved customer, so row 1 is the empty row. The same code
    ' 77 typed there must fail on save.
    Kucaj(d.DataGridView1, 1, "Sifra", "77", "Drugi")
    Dim naslov As String = ""
    ' The answer records the message box's caption and closes it with OK, so the click at 703 does
    ' not hang.
    Ui.Answer(Function(f)
                naslov = f.Text
                Return Ui.ClickIn(f, "OK")
              End Function)
    d.cmdUpisi.PerformClick()
    Assert.AreEqual("GRESKA", naslov)
    ' The refused save leaves the first customer's name untouched.
    Assert.AreEqual("Kupac", Vrednost("SELECT Naziv FROM MatKomitent WHERE Sifra = 77"))
    d.Close()
  End Sub

  <Test>
  Public Sub FirmaLogo_StoredImageIsShownWhenTheScreenReopens()
    ' A 7×3 image has a size that cannot be confused with anything else, so reading back that size
    ' at 733 proves the stored image was loaded.
    Dim slika As String = "/EVRILIX/logo.png"
    Using b As New Bitmap(7, 3)
      b.Save(slika, Imaging.ImageFormat.Png)
    End Using
    Dim a As frmKasaAdministracija = Administracija()
    Dim velicina As Size
    Dim bezLogoa As Boolean
    ' The first opening must show no image. UpisiLogo then stores the file before the window is
    ' closed.
    Ui.Answer(Function(f)
                Dim l As frmMatFirmaLogo = f
                bezLogoa = l.PictureBox1.Image Is Nothing
                l.UpisiLogo(slika)
                l.Close()
                Return True
              End Function)
    a.cmdFirmaLogo.PerformClick()
    ' The second opening reads back whatever the first one stored.
    Ui.Answer(Function(f)
                velicina = CType(f, frmMatFirmaLogo).PictureBox1.Image.Size
                f.Close()
                Return True
              End Function)
    a.cmdFirmaLogo.PerformClick()
    Assert.IsTrue(bezLogoa)
    Assert.AreEqual(New Size(7, 3), velicina)
    a.Close()
  End Sub

  <Test>
  Public Sub IzmenaBaze_RebuildKeepsTheRowsAndLeavesTheDatabaseOpen()
    Sql("INSERT INTO MatKomitent (Sifra, Naziv) VALUES (5, 'Kupac')")
    Dim b As New frmIzmenaBaze
    b.Show()
    Dim poruka As String = ""
    Ui.Answer(Function(f)
                poruka = f.Text
                Return Ui.ClickIn(f, "OK")
              End Function)
    b.cmdRekonstrukcija.PerformClick()
    Assert.AreEqual("Obavestenje", poruka)
    Assert.AreEqual("Kupac", Vrednost("SELECT Naziv FROM MatKomitent WHERE Sifra = 5"))
    ' Exactly one file matching KASA&Godina&"_*" must exist after the rebuild, and the .MDB.COPY
    ' file must be gone.
    Assert.AreEqual(1, Directory.GetFiles("/EVRILIX", "KASA" & Godina & "_*").Length) ' the copy made first
    Assert.IsFalse(File.Exists("/EVRILIX/KASA" & Godina & ".MDB.COPY"))
    b.Close()
  End Sub

  <Test>
  Public Sub Sql_RunsAStatementAndShowsItsCount_ShowsTheErrorOfAWrongOne()
    Dim s As New frmSql
    s.Show()
    ' The two boxes together make up one statement, and Rezultat shows the count it returned.
    s.TextBox1.Text = "UPDATE MatPoreza "
    s.TextBox2.Text = "SET StopaPoreza = 0"
    s.Izvrsi.PerformClick()
    Assert.AreEqual("2", s.Rezultat.Text)
    Dim naslov As String = ""
    Ui.Answer(Function(f)
                naslov = f.Text
                Return Ui.ClickIn(f, "OK")
              End Function)
    ' TextBox2 keeps its text, so only the table name changes. The error must leave the earlier
    ' count of 2 in Rezultat.
    s.TextBox1.Text = "UPDATE Nema SET "
    s.Izvrsi.PerformClick()
    Assert.AreEqual("GRESKA", naslov)
    Assert.AreEqual("2", s.Rezultat.Text)
    s.Close()
  End Sub

  <Test>
  Public Sub CenovnikPromena_ChangesThePriceFoundByCodeAndByWholesaleCode()
    Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, SifraUVel, Cena) VALUES ('101', 'Hleb :kom', 'kom', '1', 'V7', 50)")
    Dim p As New frmKasaCenovnikPromena
    p.Show()
    p.T1.Text = "999"
    Ui.Key(p.T1, Keys.Enter)
    ' An unknown code leaves focus in the code field, with T1 still enabled.
    Assert.IsTrue(p.T1.Enabled) ' an unknown code stays in the code field
    p.T1.Text = "101"
    Ui.Key(p.T1, Keys.Enter)
    Assert.AreEqual("Hleb :kom 1", p.lbNaziv.Text)
    Assert.AreEqual("V7", p.lbSifra.Text)
    p.T2.Text = "55.5"
    Ui.Key(p.T2, Keys.Enter)
    Assert.AreEqual(55.5, Vrednost("SELECT Cena FROM KasaCenovnik WHERE Sifra = '101'"))
    ' With rbVeleprodaja checked, the code field is searched by SifraUVel. The label then shows
    ' the retail code 101 instead of V7.
    p.rbVeleprodaja.Checked = True
    p.T1.Text = "V7"
    Ui.Key(p.T1, Keys.Enter)
    Assert.AreEqual("101", p.lbSifra.Text)
    p.T2.Text = "60"
    Ui.Key(p.T2, Keys.Enter)
    Assert.AreEqual(60, Vrednost("SELECT Cena FROM KasaCenovnik WHERE Sifra = '101'"))
    ' Changing the price must not touch the wholesale code.
    Assert.AreEqual("V7", Vrednost("SELECT SifraUVel FROM KasaCenovnik WHERE Sifra = '101'"))
    p.Close()
  End Sub

  ''' <summary>Types the fields of the price list from T2 on, each with Enter, as far as T22 (which saves).</summary>
  Private Shared Sub Polja(ByVal c As frmKasaCenovnik, ByVal ParamArray tekstovi() As String)
    ' Field Ti receives text i-2, so seven texts fill T2 to T8. Fields beyond the texts still get
    ' Enter with whatever they already hold. Polja(c) with no texts therefore re-saves a loaded
    ' article unchanged. Find searches nested containers, and (0) takes the first match.
    For i As Integer = 2 To 22
      Dim t As TextBox = c.Controls.Find("T" & i, True)(0)
      If i - 2 < tekstovi.Length Then t.Text = tekstovi(i - 2)
      Ui.Key(t, Keys.Enter)
    Next
  End Sub

  <Test>
  Public Sub Cenovnik_FromMaticne_AddRefuseRenameChangePriceDelete_HcpKasaGetsEachArticle()
    Dim m As New frmKasaMaticne
    m.Show()
    ' This only checks that the price list opens from frmKasaMaticne. The answer accepts no other
    ' window.
    Ui.Answer(Function(f)
                If TypeOf f IsNot frmKasaCenovnik Then Return False
                f.Close()
                Return True
              End Function)
    m.cmdCenovnik.PerformClick()
    Assert.AreEqual(0, Ui.Pending())
    m.Close()

    vTipKase = "HCPKasa"
    Dim c As New frmKasaCenovnik
    c.Show()
    ' The send-to-register button must be visible when the register type is HCPKasa.
    Assert.IsTrue(c.cmdPosaljiUKasu.Visible)
    ' The articles files the register was given since the last look.
    Dim Artikal = Function()
                    Dim tekst As String = ""
                    For Each f As String In Directory.GetFiles(vPutKa, "ART_*.XML")
                      tekst &= File.ReadAllText(f)
                      File.Delete(f)
                    Next
                    Return tekst
                  End Function
    c.T1.Text = "300"
    Ui.Key(c.T1, Keys.Enter)
    Polja(c, "Sok", "kom", "1", "1320", "", "", "99.5")
    Assert.AreEqual(99.5, Vrednost("SELECT Cena FROM KasaCenovnik WHERE Sifra = '300'"))
    Assert.AreEqual("Sok :kom", Vrednost("SELECT Naziv FROM KasaCenovnik WHERE Sifra = '300'"))
    ' PRC is the price times 100: 99.5 becomes 9950. CMD is N here, P after the price change at
    ' 852, and D after the delete at 866.
    StringAssert.Contains("PLU='300' DESC='Sok :kom' VAT='3' BCR='-1' PRC='9950' DEP='0' MES='0' AMN='0' CMD='N'", Artikal())

    c.T1.Text = "300"
    Ui.Key(c.T1, Keys.Enter)
    Assert.AreEqual("Sok", c.T2.Text)
    c.T2.Text = "Sokic"
    Ui.Key(c.T2, Keys.Enter)
    ' Renaming a stored article is refused: T2 goes back to "Sok" and T3 stays disabled.
    Assert.AreEqual("Sok", c.T2.Text) ' a stored article's name is restored
    Assert.IsFalse(c.T3.Enabled)
    Polja(c, "Sok", "kom", "1", "1320", "", "", "120")
    Assert.AreEqual(120, Vrednost("SELECT Cena FROM KasaCenovnik WHERE Sifra = '300'"))
    StringAssert.Contains("PRC='12000' DEP='0' MES='0' AMN='0' CMD='P'", Artikal())

    c.T1.Text = "300"
    Ui.Key(c.T1, Keys.Enter)
    ' Answering No keeps the article, and no file is sent to the register.
    Ui.Click("No")
    Ui.Key(c.T2, Keys.F11)
    Assert.AreEqual(1, Vrednost("SELECT COUNT(*) FROM KasaCenovnik"))
    Assert.AreEqual("", Artikal())
    c.T1.Text = "300"
    Ui.Key(c.T1, Keys.Enter)
    Ui.Click("Yes")
    Ui.Key(c.T2, Keys.F11)
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(0, Vrednost("SELECT COUNT(*) FROM KasaCenovnik"))
    StringAssert.Contains("CMD='D'", Artikal())

    ' Discount dates: an article without them, new or loaded after one that has them, keeps none.
    c.T1.Text = "301"
    Ui.Key(c.T1, Keys.Enter)
    ' The last three texts give 301 a discount start date, which is read back at 881.
    Polja(c, "Voda", "kom", "1", "1320", "", "", "40", "", "", "", "1", "2", "26")
    c.T1.Text = "302"
    Ui.Key(c.T1, Keys.Enter)
    Polja(c, "Mleko", "l", "1", "1320", "", "", "90")
    c.T1.Text = "301"
    Ui.Key(c.T1, Keys.Enter)
    Ui.Key(c.T2, Keys.Escape)
    c.T1.Text = "302"
    Ui.Key(c.T1, Keys.Enter)
    ' 302 is loaded right after 301 and re-saved unchanged. This proves 301's discount fields do
    ' not carry over, since COUNT(PopustOd) stays 1.
    Polja(c)
    Assert.AreEqual(#2/1/2026#, Vrednost("SELECT PopustOd FROM KasaCenovnik WHERE Sifra = '301'"))
    Assert.AreEqual(1, Vrednost("SELECT COUNT(PopustOd) FROM KasaCenovnik"))
    ' This discards the files from the saves above, so the next checks see only what follows.
    Artikal()
    ' After sending all articles, F11 deletes the one on screen, and only it leaves the register.
    c.T1.Text = "302"
    Ui.Key(c.T1, Keys.Enter)
    ' An OK is queued for the message box that appears when all articles are sent.
    Ui.Click("OK")
    c.cmdPosaljiUKasuSve.PerformClick()
    StringAssert.Contains("PLU='301'", Artikal())
    Ui.Click("Yes")
    Ui.Key(c.T2, Keys.F11)
    Assert.AreEqual("301", Vrednost("SELECT Sifra FROM KasaCenovnik"))
    ' After the delete, the register receives 302 only, while 301 stays both in the table and in
    ' the register.
    Dim Brisanje As String = Artikal()
    StringAssert.Contains("PLU='302'", Brisanje)
    StringAssert.DoesNotContain("PLU='301'", Brisanje)
    c.Close()
  End Sub
End Class
