' The start and the login window (frmKasaMeni): its Load, its keys on T1/T2 and its buttons, on a data
' folder made for each test, with the short date format kept in a file of the test (kernel32 stand-in).
<TestFixture>
Public Class StartTests
  Private Meni As frmKasaMeni
  Private Format As String

  <SetUp>
  Public Sub Pripremi()
    TestBaza.Nova()
    Format = Path.Combine(Path.GetTempPath(), "sshortdate-" & Guid.NewGuid().ToString("N"))
    File.WriteAllText(Format, "dd.MM.yyyy" & vbLf)
    Environment.SetEnvironmentVariable("KERNEL32_SSHORTDATE", Format)
  End Sub

  <TearDown>
  Public Sub Zatvori()
    Ui.ClearAnswers()
    If Meni IsNot Nothing AndAlso Not Meni.IsDisposed Then Meni.Close()
    Environment.SetEnvironmentVariable("KERNEL32_SSHORTDATE", Nothing)
    File.Delete(Format)
  End Sub

  ''' <summary>Opens the main window as the program's start does: its Load runs.</summary>
  Private Sub Otvori()
    cnADONet1.Close()
    Meni = New frmKasaMeni
    Meni.Show()
    Application.DoEvents()
  End Sub

  ''' <summary>F8 with this year typed in the cashier field; its message is answered with dugme.</summary>
  Private Sub F8(ByVal godina As String, ByVal dugme As String)
    Meni.T1.Text = godina
    Ui.Click(dugme)
    Ui.Key(Meni.T1, Keys.F8)
    Assert.AreEqual(0, Ui.Pending(), "message")
  End Sub

  Private Function Sacuvan() As String
    Return File.ReadAllText(Format).Trim()
  End Function

  <Test>
  Public Sub Start_ReadsDatabaseAndParameters_ShowsLinkNotStarted_SetsShortDateFormat()
    vTipKase = "" : Par3 = "" : vstrIME_FIRME = ""
    Otvori()
    Assert.AreEqual("\EVRILIX\KASA" & Now.Year & ".MDB", putD)
    Assert.AreEqual("FP550", vTipKase)
    Assert.AreEqual("KasaLink", Par3)
    Assert.AreEqual("Prodavnica Primer", vstrIME_FIRME)
    Assert.IsTrue(Meni.Label10.Visible, "Link nije startovan")
    Assert.IsFalse(Meni.cmdKasa.Enabled)
    Assert.IsFalse(Meni.cmdAdmin.Enabled)
    Assert.AreEqual("M/d/yyyy", Sacuvan())
    Assert.AreEqual("dd.MM.yyyy", StariFormatDatuma)
  End Sub

  <Test>
  Public Sub Login_RightPairEnablesModules_WrongPairIsRefusedAndCleared()
    Otvori()
    Meni.T1.Text = "1"
    Meni.T2.Text = "2"
    Ui.Click("OK")
    Ui.Key(Meni.T2, Keys.Enter)
    Assert.AreEqual(0, Ui.Pending(), "message")
    Assert.AreEqual("", Meni.T1.Text & Meni.T2.Text)
    Assert.IsFalse(Meni.cmdKasa.Enabled)

    Meni.T1.Text = "1"
    Ui.Key(Meni.T1, Keys.Enter)
    Meni.T2.Text = "1"
    Ui.Key(Meni.T2, Keys.Enter)
    For Each b As Button In {Meni.cmdKasa, Meni.cmdMaticne, Meni.cmdIzvestaji, Meni.cmdRazmena, Meni.cmdAdmin, Meni.cmdKraj}
      Assert.IsTrue(b.Enabled, b.Name)
    Next
    StringAssert.StartsWith("Kasir :  1 ", Meni.Text)
  End Sub

  <Test>
  Public Sub F8_YearBelow2012Refused_ExistingYearOpened()
    File.Copy("/EVRILIX/KASA" & Now.Year & ".MDB", "/EVRILIX/KASA2015.MDB")
    Sql("UPDATE KasaParametri SET TipKase = ?", "GP550")
    Otvori()
    Assert.AreEqual("GP550", vTipKase)

    F8("2011", "OK")
    Assert.AreEqual("\EVRILIX\KASA" & Now.Year & ".MDB", putD)
    Assert.AreEqual(Now.Year, Godina)
    ' A year with no database, not made: this year's stays open.
    F8("2014", "No")
    Assert.AreEqual("\EVRILIX\KASA" & Now.Year & ".MDB", putD)
    Assert.AreEqual(Now.Year, Godina)
    Assert.AreEqual("GP550", Vrednost("SELECT TipKase FROM KasaParametri"))

    F8("2015", "OK")
    Assert.AreEqual("\EVRILIX\KASA2015.MDB", putD)
    Assert.AreEqual("FP550", vTipKase)
    Assert.AreEqual("FP550", Vrednost("SELECT TipKase FROM KasaParametri"))
    Assert.IsFalse(NijeOdgovarajucaGodina)
    Assert.AreEqual("", Meni.T1.Text)
  End Sub

  <Test>
  Public Sub NovaGodina_YesCopiesLastYearsEmptiesReceiptsAndCompacts()
    Dim ova As String = "/EVRILIX/KASA" & Now.Year & ".MDB"
    Dim prosla As String = "/EVRILIX/KASA" & (Now.Year - 1) & ".MDB"
    For Each t As String In {"KasaRacun", "KasaRacunRadni", "KasaRacunOdlozeni"}
      Sql("INSERT INTO " & t & " (BrojRacuna, BrojStavke, SifraArtikla) VALUES (1, 1, 'A1')")
    Next
    Sql("INSERT INTO KasaCenovnikUlaz (Sifra, Naziv) VALUES ('A1', 'Artikal')")
    Sql("INSERT INTO Nalepnice (Sifra, Naziv) VALUES ('A1', 'Artikal')")
    cnADONet1.Close()
    File.Move(ova, prosla)

    ' No: no database is made and the window closes.
    Ui.Click("No")
    Otvori()
    Assert.AreEqual(0, Ui.Pending(), "message")
    Assert.IsTrue(Meni.IsDisposed)
    Assert.IsFalse(File.Exists(ova))
    Assert.AreEqual("dd.MM.yyyy", Sacuvan())

    Ui.Click("Yes")
    Ui.Click("OK")
    Otvori()
    Assert.AreEqual(0, Ui.Pending(), "messages")
    Assert.IsTrue(Meni.IsDisposed, "closed for a new login")
    Assert.IsTrue(File.Exists(ova))
    Assert.IsFalse(File.Exists(ova & ".COPY"))
    Assert.AreEqual(1, Directory.GetFiles("/EVRILIX", "KASA" & Now.Year & "_*").Length, "copy before compacting")

    putD = "\EVRILIX\KASA" & Now.Year & ".MDB"
    OtvoriBazu()
    For Each t As String In {"KasaRacun", "KasaRacunRadni", "KasaCenovnikUlaz", "Nalepnice", "KasaRacunOdlozeni"}
      Assert.AreEqual(0, Vrednost("SELECT COUNT(*) FROM " & t), t)
    Next
    Assert.AreEqual(1, Vrednost("SELECT COUNT(*) FROM MatKasira"))
    cnADONet1.Close()
    putD = "\EVRILIX\KASA" & (Now.Year - 1) & ".MDB"
    OtvoriBazu()
    Assert.AreEqual(1, Vrednost("SELECT COUNT(*) FROM KasaRacun"), "last year's kept")
  End Sub

  <Test>
  Public Sub Exit_ByCmdKrajAndByEsc_RestoresShortDateFormat()
    Otvori()
    Assert.AreEqual("M/d/yyyy", Sacuvan())
    Meni.cmdKraj.PerformClick()
    Application.DoEvents()
    Assert.IsTrue(Meni.IsDisposed)
    Assert.AreEqual("dd.MM.yyyy", Sacuvan())

    Otvori()
    Assert.AreEqual("M/d/yyyy", Sacuvan())
    Ui.Key(Meni.T1, Keys.Escape)
    Assert.IsTrue(Meni.IsDisposed)
    Assert.AreEqual("dd.MM.yyyy", Sacuvan())
  End Sub

  ''' <summary>Clicks the button of the topmost modal window, the one over the screen that opened it.</summary>
  Private Shared Sub Odgovor(ByVal dugme As String)
    Ui.Answer(Function(f) Ui.ClickIn(Ui.Top(), dugme))
  End Sub

  ''' <summary>KASA from the main window, as the user clicks it: gives back once the cash screen has closed, and
  ''' lets the main window's message loop run as it does before the next click.</summary>
  Private Sub Kasa()
    Meni.cmdKasa.PerformClick()
    Application.DoEvents()
    Assert.AreEqual(0, Ui.Pending(), "message")
    Assert.IsFalse(Application.OpenForms.OfType(Of frmOsnovna)().Any(), "cash screen closed")
    Assert.IsTrue(Meni.Enabled AndAlso Meni.Visible, "back on the main window")
  End Sub

  <Test>
  Public Sub ScreensThatCloseAsTheyOpen_GoBackToTheScreenThatOpenedThem()
    Otvori()
    Meni.T1.Text = "1"
    Ui.Key(Meni.T1, Keys.Enter)
    Meni.T2.Text = "1"
    Ui.Key(Meni.T2, Keys.Enter)
    ' The link has ended.
    Odgovor("OK")
    Kasa()
    ' A receipt left waiting for the printer, not printed.
    Dim link As Process = PokreniLink()
    Try
      File.WriteAllText(vPutIz & "\ABC_001.OK", ",1")
      Odgovor("No")
      Kasa()
      File.Delete(vPutIz & "\ABC_001.OK")
      ' With the link running the sale starts.
      Ui.Answer(Function(f)
                  If Not f.Text.Contains("Fiskalnog") Then Return False
                  f.Close()
                  Return True
                End Function)
      Kasa()
    Finally
      link.Kill()
      link.WaitForExit()
    End Try

    ' RAZMENA: to the accounting program with no removable drive, then Esc on RAZMENA.
    Dim razmena As frmRazmenaPodataka = Nothing
    Ui.Answer(Function(f)
                razmena = f
                f.BeginInvoke(New Action(AddressOf razmena.cmdOdnesiK.PerformClick))
                Return True
              End Function)
    Odgovor("OK")
    Ui.Answer(Function(f)
                If Ui.Top() IsNot razmena OrElse Not razmena.Enabled Then Return False
                Ui.KeyIn(razmena.cmdOdnesiK, Keys.Escape)
                Return True
              End Function)
    Meni.cmdRazmena.PerformClick()
    Assert.AreEqual(0, Ui.Pending(), "messages")
    Assert.IsTrue(razmena.IsDisposed)

    ' Last year's database: the cash screen refuses it.
    File.Copy("/EVRILIX/KASA" & Now.Year & ".MDB", "/EVRILIX/KASA2015.MDB")
    F8("2015", "OK")
    Odgovor("OK")
    Kasa()
  End Sub
End Class
