Imports System.Reflection

' The sale (frmOsnovna, frmKasaPlacanje, frmCeka) driven by its keys, with the fiscal link KasaLink
' answering in the exchange folders, and the printer command screen.
<TestFixture>
Public Class SaleTests
  Private Link As Process
  Private F As frmOsnovna
  ' Captions of the message boxes answered over the wait screen.
  Private ReadOnly Poruke As New List(Of String)
  Private ReadOnly Odgovoreni As New List(Of Form)
  ' Closes the modal windows that no answer took, so that a test fails instead of hanging.
  Private WithEvents Straza As New Timer With {.Interval = 15000}
  Private Ostavljeni As String

  <SetUp>
  Public Sub Pocni()
    TestBaza.Nova()
    For Each a As Object() In {New Object() {"100", "HLEB :KOM", 50.0}, New Object() {"200", "MLEKO :LIT", 120.0}}
      TestBaza.Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Konto, Grupa, Cena) VALUES (?, ?, 'KOM', '1', '1320', 1, ?)", a)
    Next
    ' What the cashier's login sets.
    vlngKasir = 1
    strKasirIme = "Prvi Kasir"
    SveOk = False
    Potvrda = False
    Poruke.Clear()
    Ostavljeni = ""
  End Sub

  <TearDown>
  Public Sub Kraj()
    Ui.ClearAnswers()
    Ctrl(False)
    If F IsNot Nothing AndAlso Not F.IsDisposed Then F.Close()
    F = Nothing
    ZaustaviLink()
  End Sub

  Private Sub PokreniLink()
    Link = TestBaza.PokreniLink()
  End Sub

  Private Sub ZaustaviLink()
    If Link Is Nothing Then Exit Sub
    Link.Kill()
    Link.WaitForExit()
    Link = Nothing
  End Sub

  Private Shared Function Cekaj(ByVal uslov As Func(Of Boolean), Optional ByVal sekundi As Integer = 10) As Boolean
    Dim kraj As Date = Now.AddSeconds(sekundi)
    Do Until uslov()
      If Now > kraj Then Return False
      Application.DoEvents()
      Threading.Thread.Sleep(20)
    Loop
    Return True
  End Function

  ''' <summary>A mouse click on a grid's row: the cell is entered, then clicked.</summary>
  Private Shared Sub Klik(ByVal g As DataGridView, ByVal red As Integer)
    For Each ime As String In {"OnCellEnter", "OnCellClick"}
      GetType(DataGridView).GetMethod(ime, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(0, red)})
    Next
  End Sub

  ''' <summary>Holds the Ctrl key down (or lets it go) in the X11 keyboard state that Control.ModifierKeys reads.</summary>
  Private Shared Sub Ctrl(ByVal dole As Boolean)
    Dim x As Object = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetField("driver", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
    Dim kb As Object = x.GetType().GetField("Keyboard", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(x)
    Dim stanje As Byte() = kb.GetType().GetField("key_state_table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(kb)
    stanje(Keys.ControlKey) = If(dole, &H80, 0)
  End Sub

  Private Sub Straza_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Straza.Tick
    Dim modalni As New List(Of Form)
    For Each m As Form In Application.OpenForms
      If m.Modal Then modalni.Add(m)
    Next
    For Each m As Form In modalni
      Ostavljeni &= " " & m.Name & " " & m.Text
      m.Close()
    Next
  End Sub

  ''' <summary>Runs a step that may open modal windows, watched by Straza.</summary>
  Private Sub Pazi(ByVal korak As Action)
    Straza.Start()
    korak()
    Straza.Stop()
    Assert.AreEqual("", Ostavljeni, "windows left unanswered")
  End Sub

  ''' <summary>Opens the cash screen as frmKasaMeni's KASA does, and waits for its first receipt.</summary>
  Private Sub Otvori()
    If Link Is Nothing Then PokreniLink()
    NijeOdgovarajucaGodina = True
    F = New frmOsnovna
    Pazi(AddressOf F.Show)
    Ui.Activate(F)
    Assert.That(Cekaj(Function() Not F.IsDisposed AndAlso F.Text.Contains("Fiskalnog")), "the cash screen did not start a receipt")
  End Sub

  ''' <summary>A key on the cash screen. No Activated is raised on the screen after a window that the key
  ''' opened has closed: Mono raises none there either.</summary>
  Private Sub Tipka(ByVal ctl As Control, ByVal k As Keys)
    Pazi(Sub() Ui.Key(ctl, k))
  End Sub

  ''' <summary>Rings up a known code with its quantity.</summary>
  Private Sub Kucaj(ByVal sifra As String, Optional ByVal kolicina As String = "1")
    F.T1.Text = sifra
    Tipka(F.T1, Keys.Enter)
    F.T2.Text = kolicina
    Tipka(F.T2, Keys.Enter)
  End Sub

  ''' <summary>Queues the answer for the next modal window of type T.</summary>
  Private Shared Sub Odgovor(Of T As Form)(ByVal akcija As Action(Of T))
    Ui.Answer(Function(x)
                If Not TypeOf x Is T Then Return False
                akcija(DirectCast(x, T))
                Return True
              End Function)
  End Sub

  ''' <summary>Esc on the code: pays in cash, cheque and card on frmKasaPlacanje, then waits on frmCeka.</summary>
  Private Sub Plati(Optional ByVal gotovina As String = "", Optional ByVal cek As String = "", Optional ByVal kartica As String = "")
    Odgovor(Of frmKasaPlacanje)(Sub(p)
                                  p.T1.Text = gotovina
                                  Ui.KeyIn(p.T1, Keys.Enter)
                                  p.T2.Text = cek
                                  Ui.KeyIn(p.T2, Keys.Enter)
                                  p.T3.Text = kartica
                                  Ui.KeyIn(p.T3, Keys.Enter)
                                  p.cmdStampa.PerformClick()
                                End Sub)
    Ui.Answer(AddressOf Ceka)
    Tipka(F.T1, Keys.Escape)
    ' The wait screen's answer stays queued when the screen closed itself.
    Ui.ClearAnswers()
  End Sub

  ''' <summary>The cashier at the wait screen: a message box over it (the topmost first) gets OK; the
  ''' screen itself gets OK once the printer confirmed and the button is enabled.</summary>
  Private Function Ceka(ByVal f As Form) As Boolean
    Dim c As frmCeka = TryCast(f, frmCeka)
    If c Is Nothing Then Return False
    Dim gornji As Form = If(Ui.Top(), c)
    If gornji IsNot c Then
      If Not Odgovoreni.Contains(gornji) Then
        Odgovoreni.Add(gornji)
        Poruke.Add(gornji.Text)
        Ui.ClickIn(gornji, "OK")
      End If
      Return False
    End If
    If Not SveOk OrElse Not c.cmdOK.Enabled Then Return False
    c.cmdOK.PerformClick()
    Return True
  End Function

  Private Shared Function Broj(ByVal upit As String) As Double
    Return CDbl(TestBaza.Vrednost(upit))
  End Function

  Private Shared Function Traka() As String
    Return If(File.Exists("/EVRILIX/TRAKA.TXT"), File.ReadAllText("/EVRILIX/TRAKA.TXT"), "")
  End Function

  <Test>
  Public Sub WithoutTheLinkTheCashScreenClosesAtOnce()
    NijeOdgovarajucaGodina = True
    F = New frmOsnovna
    Ui.Click("OK")
    Pazi(AddressOf F.Show)
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsTrue(F.IsDisposed)
  End Sub

  <Test>
  Public Sub RingUp_UnknownCodeRefusedQuantitiesPriceAndPercentRunningTotal()
    Otvori()
    ' An unknown code beeps and stays in the code field.
    F.T1.Text = "999"
    Tipka(F.T1, Keys.Enter)
    StringAssert.StartsWith("****", F.lblNaziv.Text)
    Assert.IsTrue(F.T1.Enabled)
    Assert.IsFalse(F.T2.Enabled)
    ' A known code shows its name and price and goes on to the quantity.
    F.T1.Text = "100"
    Tipka(F.T1, Keys.Enter)
    Assert.AreEqual("HLEB :KOM", F.lblNaziv.Text)
    Assert.AreEqual("50.00", F.T3.Text)
    Assert.IsTrue(F.T2.Enabled)
    ' Zero, more than 99999 and more than five characters are refused and cleared.
    For Each k As String In {"0", "1e6", "123456"}
      F.T2.Text = k
      Tipka(F.T2, Keys.Enter)
      Assert.AreEqual("", F.T2.Text, k)
      Assert.IsTrue(F.T2.Enabled, k)
    Next
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    F.T2.Text = "2"
    Tipka(F.T2, Keys.Enter)
    Assert.AreEqual("100.00", F.lblSvega.Text)
    Assert.IsTrue(F.T1.Enabled)
    Assert.AreEqual("1.000", F.T2.Text)
    ' F3: a typed price 90.00 of the list's 120.00 is 25 % off.
    F.T1.Text = "200"
    Tipka(F.T1, Keys.Enter)
    Tipka(F.T2, Keys.F3)
    F.T3.Text = "90"
    Tipka(F.T3, Keys.Enter)
    Assert.AreEqual("25.00", F.T4.Text)
    Assert.IsTrue(F.T2.Enabled)
    Tipka(F.T2, Keys.Enter)
    ' F4: 10 % off the list's 50.00 is 45.00; the same code at another price is a line of its own here.
    F.T1.Text = "100"
    Tipka(F.T1, Keys.Enter)
    Tipka(F.T2, Keys.F4)
    ' An empty percent is no discount.
    Tipka(F.T4, Keys.Enter)
    Assert.AreEqual("50.00", F.T3.Text)
    F.T4.Text = "10"
    Tipka(F.T4, Keys.Enter)
    Assert.AreEqual("45.00", F.T3.Text)
    Tipka(F.T2, Keys.Enter)
    Assert.AreEqual("235.00", F.lblSvega.Text)
    Assert.AreEqual(3, F.DataGridView1.RowCount)
    Assert.AreEqual(235, Broj("SELECT SUM(Vrednost) FROM KasaRacunRadni"))
    Assert.AreEqual(30, Broj("SELECT PopustVrednost FROM KasaRacunRadni WHERE BrojStavke = 2"))
    Assert.AreEqual(10, Broj("SELECT PopustProcenat FROM KasaRacunRadni WHERE BrojStavke = 3"))
    ' Every line went to the printer's display.
    Assert.That(Cekaj(Function() File.Exists(vPutIz & "\CMD_001.OK")), "display command not confirmed")
    ' Registers that check it refuse a code already on the receipt at another price.
    vTipKase = "FP550V7"
    F.T1.Text = "100"
    Tipka(F.T1, Keys.Enter)
    Tipka(F.T2, Keys.F3)
    F.T3.Text = "40"
    Tipka(F.T3, Keys.Enter)
    Ui.Click("OK")
    Tipka(F.T2, Keys.Enter)
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(3, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Assert.AreEqual("235.00", F.lblSvega.Text)
  End Sub

  <Test>
  Public Sub F11DeletesThePickedLine_F5TheWholeReceipt()
    Otvori()
    Kucaj("100", "2")
    Kucaj("200")
    Assert.AreEqual("220.00", F.lblSvega.Text)
    Tipka(F.T1, Keys.F11)
    Assert.IsTrue(F.DataGridView1.Enabled)
    ' Two clicks on the code's header leave the lines in their order, the order they are deleted by.
    For i As Integer = 1 To 2
      GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.DataGridView1, {New DataGridViewCellMouseEventArgs(1, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
    Next
    Assert.AreEqual("100", F.DataGridView1.Rows(0).Cells(1).Value)
    ' No keeps the line.
    Ui.Click("No")
    Klik(F.DataGridView1, 0)
    Assert.AreEqual(2, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Tipka(F.T1, Keys.F11)
    Ui.Click("Yes")
    Klik(F.DataGridView1, 0)
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual("120.00", F.lblSvega.Text)
    Assert.AreEqual("200", TestBaza.Vrednost("SELECT SifraArtikla FROM KasaRacunRadni"))
    Assert.IsFalse(F.DataGridView1.Enabled)
    Kucaj("100")
    ' F5 from the unlocked price field asks once: the second answer stays unused.
    F.T1.Text = "100"
    Tipka(F.T1, Keys.Enter)
    Tipka(F.T2, Keys.F3)
    Ui.Click("Yes")
    Ui.Click("No")
    Tipka(F.T3, Keys.F5)
    Assert.AreEqual(1, Ui.Pending())
    Ui.ClearAnswers()
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Assert.AreEqual("0.00", F.lblSvega.Text)
    Assert.AreEqual(0, F.DataGridView1.RowCount)
  End Sub

  <Test>
  Public Sub Pay_CashChequeAndCard_SavedWithPaymentsAndFiscalNumber_NextCustomerServed_F9ListsThem()
    Otvori()
    Kucaj("100", "2")
    Kucaj("200")
    ' 220.00 paid by cheque 20, card 100 and cash 200: the change is 100.
    Plati("200", "20", "100")
    Assert.AreEqual(10, Broj("SELECT COUNT(*) FROM KasaRacun WHERE BrojRacuna = 1 AND BrojFiskala = 1"))
    Assert.AreEqual(20, Broj("SELECT Cena FROM KasaRacun WHERE BrojStavke = 2001"))
    Assert.AreEqual(100, Broj("SELECT Cena FROM KasaRacun WHERE BrojStavke = 2002"))
    Assert.AreEqual(100, Broj("SELECT Cena FROM KasaRacun WHERE BrojStavke = 2003"))
    Assert.AreEqual(220, Broj("SELECT SUM(Vrednost) FROM KasaRacun"))
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    ' The printer got the cash handed over and printed fiscal receipt 1.
    StringAssert.Contains("FISKALNI ISECAK BR. 1", Traka())
    StringAssert.Contains("GOTOVINA                         200.00", Traka())
    StringAssert.Contains("KUSUR                            100.00", Traka())
    StringAssert.Contains("Racun broj : 2", F.Text)
    StringAssert.Contains("Broj Fiskalnog isecka 2", F.Text)
    Assert.AreEqual("0.00", F.lblSvega.Text)
    ' The next customer on the same screen: receipt 2, fiscal receipt 2.
    Kucaj("200")
    Plati("120")
    Assert.AreEqual(7, Broj("SELECT COUNT(*) FROM KasaRacun WHERE BrojRacuna = 2 AND BrojFiskala = 2"))
    StringAssert.Contains("FISKALNI ISECAK BR. 2", Traka())
    StringAssert.Contains("Racun broj : 3", F.Text)
    ' F9: the receipts, the newest first, with the two just saved; then the next one is rung up.
    Dim redovi As Integer = -1, prvi As Object = Nothing
    Odgovor(Of frmGridDok)(Sub(g)
                             Ui.Activate(g)
                             redovi = g.DataGridView1.RowCount
                             prvi = g.DataGridView1.Rows(0).Cells(8).Value
                             g.cmdKraj.PerformClick()
                           End Sub)
    Tipka(F.T1, Keys.F9)
    Assert.AreEqual(2, redovi)
    Assert.AreEqual(2, prvi)
    Kucaj("100")
    Assert.AreEqual("50.00", F.lblSvega.Text)
  End Sub

  <Test>
  Public Sub Pay_PaymentScreenRefusesChequeOverTheBillAndShortPayment()
    Otvori()
    Kucaj("200")
    Dim posleCeka, posleManje, zakljucano As Boolean
    Odgovor(Of frmKasaPlacanje)(Sub(p)
                                  p.T2.Text = "150"
                                  Ui.KeyIn(p.T3, Keys.Enter)
                                  posleCeka = p.cmdStampa.Enabled OrElse p.T2.Text <> ""
                                  p.T1.Text = "100"
                                  Ui.KeyIn(p.T3, Keys.Enter)
                                  posleManje = p.cmdStampa.Enabled
                                  ' Cash typed, then Tab to the card box and Enter: the confirmed amounts are locked.
                                  p.T1.Text = "200"
                                  Ui.KeyIn(p.T3, Keys.Enter)
                                  zakljucano = p.cmdStampa.Enabled AndAlso Not p.T1.Enabled AndAlso Not p.T2.Enabled
                                  p.Close()
                                End Sub)
    Tipka(F.T1, Keys.Escape)
    Assert.IsFalse(posleCeka, "a cheque over the bill is cleared")
    Assert.IsFalse(posleManje, "a short payment does not print")
    Assert.IsTrue(zakljucano, "a covered payment prints with its amounts locked")
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacun"))
    Assert.AreEqual(1, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    ' A bill with cents paid exactly by cheque and card prints.
    Ui.Click("Yes")
    Tipka(F.T1, Keys.F5)
    TestBaza.Sql("INSERT INTO KasaCenovnik (Sifra, Naziv, Jm, Tarifa, Konto, Grupa, Cena) VALUES ('300', 'SO :KOM', 'KOM', '1', '1320', 1, 3.3)")
    Kucaj("300")
    Dim tacno As Boolean
    Odgovor(Of frmKasaPlacanje)(Sub(p)
                                  p.T2.Text = "1.10"
                                  p.T3.Text = "2.20"
                                  Ui.KeyIn(p.T3, Keys.Enter)
                                  tacno = p.cmdStampa.Enabled
                                  p.Close()
                                End Sub)
    Tipka(F.T1, Keys.Escape)
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsTrue(tacno, "cheque 1.10 and card 2.20 pay a bill of 3.30")
  End Sub

  <Test>
  Public Sub Pay_PrinterError_ReceiptCancelled()
    Otvori()
    Kucaj("200")
    ' A negative quantity is taken here, but the printer refuses the line.
    Kucaj("100", "-1")
    Plati()
    ' The error file may be seen on two events, each with its message.
    Assert.That(Poruke, [Is].Not.Empty.And.All.StartsWith("Stampac javio gresku"))
    Assert.AreEqual(8, Broj("SELECT COUNT(*) FROM KasaRacun WHERE BrojRacuna = 1 AND IndikatorCekanja = 9"))
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacun WHERE IndikatorCekanja <> 9"))
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Assert.IsFalse(File.Exists(vPutIz & "\ABC_001.ERR"))
    StringAssert.DoesNotContain("FISKALNI ISECAK", Traka())
    ' The next customer's receipt is number 2, and fiscal number 1 is still free. (The title keeps the old
    ' numbers: the screen's Activated set it as the wait screen closed, and the cancellation sets none.)
    Kucaj("200")
    Assert.AreEqual(2, Broj("SELECT BrojRacuna FROM KasaRacunRadni"))
    Assert.AreEqual(1, Broj("SELECT BrojFiskala FROM KasaRacunRadni"))
  End Sub

  ''' <summary>One line of a receipt left in the working table (and, once sent, in KasaRacun).</summary>
  Private Shared Sub Zaostali(ByVal racun As Integer, ByVal cekanje As Integer, ByVal fiskalni As Integer, ByVal poslat As Boolean)
    For Each tabela As String In If(poslat, {"KasaRacunRadni", "KasaRacun"}, {"KasaRacunRadni"})
      TestBaza.Sql("INSERT INTO " & tabela & " (BrojRacuna, BrojStavke, SifraArtikla, Cena, Kolicina, Vrednost, IndikatorCekanja, BrojFiskala) VALUES (?, 1, '100', 50, 1, 50, ?, ?)", racun, cekanje, fiskalni)
    Next
  End Sub

  <Test>
  Public Sub LeftoverReceipt_RecoveredOrCancelledWhenTheScreenOpens()
    PokreniLink()
    ' Stopped while ringing up: never sent, so dropped.
    Zaostali(1, 0, 0, False)
    Otvori()
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    StringAssert.Contains("Racun broj : 1", F.Text)
    F.Close()
    ' Stopped while waiting, and the printer confirmed fiscal receipt 5: recovered.
    Zaostali(7, 1, 5, True)
    File.WriteAllText(vPutIz & "\ABC_001.OK", ",5")
    Ui.Click("Yes")
    Otvori()
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Assert.AreEqual(1, Broj("SELECT IndikatorCekanja FROM KasaRacun WHERE BrojRacuna = 7"))
    Assert.IsFalse(File.Exists(vPutIz & "\ABC_001.OK"))
    StringAssert.Contains("Racun broj : 8", F.Text)
    StringAssert.Contains("Broj Fiskalnog isecka 6", F.Text)
    F.Close()
    ' Stopped while waiting for fiscal receipt 7 with no confirmation: the last one printed is 5,
    ' so it is cancelled and number 6 is skipped, as the printer may have used it.
    Zaostali(8, 1, 7, True)
    Ui.Click("OK")
    Otvori()
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(9, Broj("SELECT IndikatorCekanja FROM KasaRacun WHERE BrojRacuna = 8"))
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    StringAssert.Contains("Racun broj : 9", F.Text)
    StringAssert.Contains("Broj Fiskalnog isecka 7", F.Text)
  End Sub

  <Test>
  Public Sub F7HoldsTheBill_CtrlF7DeletesOrRecallsAHeldBill()
    Otvori()
    Kucaj("100", "2")
    Odgovor(Of frmGridDok)(Sub(g) g.cmdOdlozi.PerformClick())
    Tipka(F.T1, Keys.F7)
    Kucaj("200")
    Odgovor(Of frmGridDok)(Sub(g) g.cmdOdlozi.PerformClick())
    Tipka(F.T1, Keys.F7)
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunRadni"))
    Assert.AreEqual(2, Broj("SELECT COUNT(*) FROM KasaRacunOdlozeni"))
    Assert.AreEqual("0.00", F.lblSvega.Text)
    ' The newest held bill comes first: delete it, then recall the other one.
    Ctrl(True)
    Odgovor(Of frmGridDok)(Sub(g)
                             Ui.Activate(g)
                             Klik(g.DataGridView1, 0)
                             g.cmdBrisi.PerformClick()
                           End Sub)
    Tipka(F.T1, Keys.F7)
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunOdlozeni WHERE BrojRacuna = 2"))
    Odgovor(Of frmGridDok)(Sub(g)
                             Ui.Activate(g)
                             Klik(g.DataGridView1, 0)
                             g.cmdVrati.PerformClick()
                           End Sub)
    Tipka(F.T1, Keys.F7)
    Ctrl(False)
    Assert.AreEqual(0, Ui.Pending())
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacunOdlozeni"))
    Assert.AreEqual("100.00", F.lblSvega.Text)
    Assert.AreEqual(1, F.DataGridView1.RowCount)
    Assert.AreEqual(2, Broj("SELECT Kolicina FROM KasaRacunRadni WHERE BrojRacuna = 1 AND SifraArtikla = '100'"))
    ' Ringing up goes on after the recall.
    Kucaj("200")
    Assert.AreEqual("220.00", F.lblSvega.Text)
  End Sub

  <Test>
  Public Sub F6SetsTheNextFiscalNumber_F2FindsAnArticle_F8OpensThePriceList()
    Otvori()
    For Each broj As String In {"10", "3"}
      Ui.Answer(Function(x)
                  For Each t As Control In x.Controls
                    If TypeOf t Is TextBox Then t.Text = broj
                  Next
                  Return Ui.ClickIn(x, "OK")
                End Function)
      Tipka(F.T1, Keys.F6)
    Next
    ' Only a larger number is taken.
    StringAssert.Contains("Broj Fiskalnog isecka 10", F.Text)
    Odgovor(Of frmGridF2)(Sub(g)
                            g.DataGridView1.CurrentCell = g.DataGridView1.Rows(1).Cells(0)
                            Ui.KeyIn(g, Keys.Enter)
                          End Sub)
    Tipka(F.T1, Keys.F2)
    Assert.AreEqual("200", F.T1.Text)
    Kucaj("200")
    Assert.AreEqual(10, Broj("SELECT BrojFiskala FROM KasaRacunRadni"))
    Dim cenovnik As Boolean
    Odgovor(Of frmKasaCenovnik)(Sub(c)
                                  cenovnik = True
                                  c.cmdKraj.PerformClick()
                                End Sub)
    Tipka(F.T1, Keys.F8)
    Assert.IsTrue(cenovnik)
    Assert.AreEqual(0, Ui.Pending())
    ' After the price list the next line is numbered in the receipt again.
    Kucaj("100")
    Assert.AreEqual(2, Broj("SELECT MAX(BrojStavke) FROM KasaRacunRadni"))
  End Sub

  <Test>
  Public Sub Pay_ColibriArchiveAndHcpKasaAnswersConfirmTheWait()
    vTipKase = "COLIBRI"
    Otvori()
    Kucaj("100", "2")
    Plati()
    ' The link filed the receipt in the archive; the archive watcher confirmed it.
    Assert.IsTrue(Directory.GetFiles(vPutArhiva, "ISECAK000001.TXT", SearchOption.AllDirectories).Length = 1)
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacun WHERE IndikatorCekanja = 9"))
    Assert.AreEqual(100, Broj("SELECT SUM(Vrednost) FROM KasaRacun WHERE BrojRacuna = 1"))
    StringAssert.Contains("Broj Fiskalnog isecka 2", F.Text)
    ZaustaviLink()
    vTipKase = "HCPKasa"
    PokreniLink()
    Kucaj("200")
    Plati("150")
    Assert.IsFalse(File.Exists(vPutIz & "\RAC_000002.OK"))
    Assert.AreEqual(0, Broj("SELECT COUNT(*) FROM KasaRacun WHERE IndikatorCekanja = 9"))
    Assert.AreEqual(120, Broj("SELECT SUM(Vrednost) FROM KasaRacun WHERE BrojRacuna = 2"))
    StringAssert.Contains("FISKALNI ISECAK BR. 2", Traka())
    StringAssert.Contains("Racun broj : 3", F.Text)
  End Sub

  <Test>
  Public Sub PrinterCommand_DeleteArticles_ConfirmedByTheLink()
    PokreniLink()
    Dim m As New frmKasaMaticne
    m.Show()
    Odgovor(Of frmKasaKomandeStampacu)(Sub(k) k.cmdBrisiArtikle.PerformClick())
    Ui.Answer(Function(k)
                If Not SveOk Then Return False
                k.Close()
                Return True
              End Function)
    Pazi(AddressOf m.cmdKomande.PerformClick)
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsTrue(Potvrda)
    Assert.IsFalse(File.Exists(vPutIz & "\CMD_001.OK"))
    StringAssert.Contains("OBRISANI SVI ARTIKLI", Traka())
    ' COLIBRI: ik.sys, answered in the archive folder.
    ZaustaviLink()
    vTipKase = "COLIBRI"
    PokreniLink()
    SveOk = False
    Potvrda = False
    Odgovor(Of frmKasaKomandeStampacu)(Sub(k) k.cmdBrisiArtikle.PerformClick())
    Ui.Answer(Function(k)
                If Not SveOk Then Return False
                k.Close()
                Return True
              End Function)
    Pazi(AddressOf m.cmdKomande.PerformClick)
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsTrue(File.Exists(vPutArhiva & "\ik.sys"))
    ' No link, in one window: the command waits its whole time (shortened here) and says so; sent again,
    ' it waits again, and the link's communication error is no success.
    ZaustaviLink()
    vTipKase = "FP550"
    Dim komande As frmKasaKomandeStampacu = Nothing
    Odgovor(Of frmKasaKomandeStampacu)(Sub(k)
                                         komande = k
                                         k.Timer1.Interval = 50
                                         k.cmdBrisiArtikle.PerformClick()
                                       End Sub)
    Ui.Answer(Function(f) Ui.ClickIn(Ui.Top(), "OK"))
    Ui.Answer(Function(f)
                If Ui.Top() IsNot komande Then Return False
                komande.cmdBrisiArtikle.PerformClick()
                File.WriteAllText(vPutIz & "\COMM.ERR", "")
                Return True
              End Function)
    Ui.Answer(Function(f) Ui.ClickIn(Ui.Top(), "OK"))
    Ui.Answer(Function(f)
                If Ui.Top() IsNot komande Then Return False
                komande.Close()
                Return True
              End Function)
    Pazi(AddressOf m.cmdKomande.PerformClick)
    m.Close()
    Assert.AreEqual(0, Ui.Pending())
    Assert.IsFalse(SveOk)
  End Sub
End Class
