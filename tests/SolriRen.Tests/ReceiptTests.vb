' A saved receipt opened from the receipts list (frmGridDok): its invoice data in frmFaktura, and the
' contract for its customer.
<TestFixture>
Public Class ReceiptTests
  Private Const Racun As Integer = 987654

  <SetUp>
  Public Sub Baza()
    TestBaza.Nova()
    ' Two items, the end of the sale and the payment row.
    For Each s As Integer In {1, 2, 1000, 2002}
      Sql("INSERT INTO KasaRacun (BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, NazivArtikla, Kolicina, Cena, Vrednost, PopustProcenat, PopustVrednost, IndikatorCekanja, SifraKomitenta, BrojNaseKartice, BrojFakture, ValutaPlacanja, BrojFiskala, Konto) " &
          "VALUES (?, ?, ?, 'A1', 'Hleb', 1, 10, ?, 0, 0, 0, 0, 0, 0, ?, 44, '')", Racun, s, New Date(2026, 3, 10), If(s < 1000, 10, 0), New Date(2001, 1, 1))
    Next
    Sql("INSERT INTO MatKomitent (Sifra, Naziv, Adresa, Mesto, PDV, PIB, Tel, Tel3, Tel4) VALUES (7, 'Kupac doo', 'Glavna 5', 'Novi Sad', 'DA', '100', '021111', '063222', '064333')")
  End Sub

  ''' <summary>Opens the receipt as the user does: its row in the receipts list, then OTVORI. posao runs on frmFaktura
  ''' from the message loop, so that the windows it opens are answered by naGornjem, in order.</summary>
  Private Shared Sub Otvori(ByVal posao As Action(Of frmFaktura), ByVal ParamArray naGornjem() As Action(Of Form))
    Otvori(Sub(lista) lista.cmdOtvori.PerformClick(), posao, naGornjem)
  End Sub

  ''' <summary>Enter on the list's current row, as the keyboard raises it on the grid.</summary>
  Private Shared Sub Enterom(ByVal lista As frmGridDok)
    For Each m As String In {"OnPreviewKeyDown", "OnKeyDown", "OnKeyUp"}
      GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista.DataGridView1, {If(m = "OnPreviewKeyDown", CObj(New PreviewKeyDownEventArgs(Keys.Enter)), New KeyEventArgs(Keys.Enter))})
    Next
  End Sub

  Private Shared Sub Otvori(ByVal kako As Action(Of frmGridDok), ByVal posao As Action(Of frmFaktura), ByVal ParamArray naGornjem() As Action(Of Form))
    TipDok = 0
    Dim lista As New frmGridDok
    lista.Show()
    ' Activated fills the list.
    Ui.Activate(lista)
    lista.DataGridView1.CurrentCell = lista.DataGridView1.Rows(0).Cells(0)
    Ui.Answer(Function(f)
                f.BeginInvoke(New Action(Sub() posao(CType(f, frmFaktura))))
                Return True
              End Function)
    For Each odgovor As Action(Of Form) In naGornjem
      Ui.Answer(Function(f)
                  Dim g As Form = Ui.Top()
                  If g Is f Then Return False
                  odgovor(g)
                  Return True
                End Function)
    Next
    kako(lista)
    lista.Close()
    Assert.AreEqual(0, Ui.Pending())
  End Sub

  <Test>
  Public Sub Faktura_CustomerFoundWithF2TermKontoAndNote_SavedReadBackWithEnterOnTheOnlyRowAndDeleted()
    ' Konto 2020 on a receipt with no payment row: saved, then the warning that it was not paid by cheque.
    Sql("DELETE FROM KasaRacun WHERE BrojStavke = 2002")
    Dim upozorenje As String = Nothing
    Otvori(Sub(fa)
             Ui.KeyIn(fa.T1, Keys.F2)
             Ui.KeyIn(fa.T1, Keys.Enter)
             Ui.KeyIn(fa.T2, Keys.Enter)
             fa.T3.Text = "15" : Ui.KeyIn(fa.T3, Keys.Enter)
             Ui.KeyIn(fa.T4, Keys.Enter)
             fa.T5.Text = "2020" : Ui.KeyIn(fa.T5, Keys.Enter)
             fa.T6.Text = "Isporuka u magacin" : Ui.KeyIn(fa.T6, Keys.Enter)
             Ui.KeyIn(fa.cmdKraj, Keys.Escape)
           End Sub, Sub(lookup) Ui.KeyIn(lookup, Keys.Enter), Sub(poruka)
                                                                upozorenje = poruka.Text
                                                                Ui.ClickIn(poruka, "OK")
                                                              End Sub)
    Assert.AreEqual(" IZVBRISITE BEZGOTOVINSKI RACUN ODNOSNO KONTO 2020", upozorenje)
    ' Every row of the receipt carries the invoice data; the invoice number is the first of store 1.
    Assert.AreEqual(3, Vrednost("SELECT Count(*) FROM KasaRacun WHERE SifraKomitenta = 7 AND BrojFakture = 10001 AND ValutaPlacanja = ? AND Konto = '2020'", New Date(2026, 3, 25)))
    Dim procitano As String = Nothing, posleNe As String = Nothing
    Otvori(AddressOf Enterom, Sub(fa)
             procitano = String.Join("|", fa.T1.Text, fa.lblSifraKupca.Text, fa.lblMestoKomitent.Text, fa.T3.Text, fa.lblValuta.Text, fa.T4.Text, fa.T5.Text, fa.lblFaktura.Text)
             ' F11 answered No deletes nothing and leaves the invoice on the screen.
             Ui.KeyIn(fa.T2, Keys.F11)
             posleNe = fa.T1.Text & "|" & fa.T2.Enabled
             Ui.KeyIn(fa.T2, Keys.F11)
             Ui.KeyIn(fa.cmdKraj, Keys.Escape)
           End Sub, Sub(pitanje) Ui.ClickIn(pitanje, "No"), Sub(pitanje) Ui.ClickIn(pitanje, "Yes"))
    Assert.AreEqual("7|Kupac doo|Novi Sad|15|25/03/2026|44|2020|10001", procitano)
    Assert.AreEqual("7|True", posleNe)
    ' Deleted: no customer, invoice number, term or konto; the fiscal number stays.
    Assert.AreEqual(3, Vrednost("SELECT Count(*) FROM KasaRacun WHERE SifraKomitenta = 0 AND BrojFakture = 0 AND ValutaPlacanja = ? AND Konto = '' AND BrojFiskala = 44", New Date(2001, 1, 1)))
  End Sub

  <Test>
  Public Sub Ugovor_HoldsTheCustomersNameAddressAndPhones_NoneForAnUnknownCustomer()
    Sql("UPDATE KasaRacun SET SifraKomitenta = 7")
    Dim d As String = TestContext.CurrentContext.TestDirectory
    Do Until File.Exists(Path.Combine(d, "src", "UGOVORsablon.doc"))
      d = Path.GetDirectoryName(d)
    Loop
    Dim sablon As String = File.ReadAllText(Path.Combine(d, "src", "UGOVORsablon.doc"))
    File.WriteAllText("\EVRILIX\UGOVORsablon.doc", sablon)
    Dim ugovor As String = "\UgovorEVRILIX" & Godina & "\UGOVOR-" & Racun & ".doc"
    Dim sKupcem As String = Nothing, bezKupca As String = Nothing
    Try
      Otvori(Sub(fa)
               fa.cmdUgovor.PerformClick()
               sKupcem = File.ReadAllText(ugovor)
               fa.T1.Text = "99"
               fa.cmdUgovor.PerformClick()
               bezKupca = File.ReadAllText(ugovor)
               Ui.KeyIn(fa.cmdKraj, Keys.Escape)
             End Sub)
    Finally
      File.Delete(ugovor)
      If Directory.GetFileSystemEntries(Path.GetDirectoryName(ugovor)).Length = 0 Then Directory.Delete(Path.GetDirectoryName(ugovor))
    End Try
    Assert.AreEqual(sablon.Replace("<Naziv>", "Kupac doo").Replace("<Adresa>", "Novi Sad Glavna 5").Replace("<Telefon>", "021111 063222 064333"), sKupcem)
    StringAssert.Contains("Kupac doo", sKupcem)
    Assert.AreEqual(sablon, bezKupca)
  End Sub
End Class
