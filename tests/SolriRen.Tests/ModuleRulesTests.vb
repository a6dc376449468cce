' Rules of Module1 that the sale and the price list rest on, with no database.
<TestFixture>
Public Class ModuleRulesTests

  <Test>
  Public Sub ProveraNaziva_ReplacesLettersFoldsSpacesCutsAndAddsUnit()
    vTipKase = "FP550"
    vDuzinaNaziva = "20"
    ' Đ becomes DJ; Š, Č and ž become plain letters; the comma and quotes go; runs of spaces fold
    ' and leading spaces drop. 'kom ' is trimmed and joined after ' :', giving 15 + 5 = 20
    ' characters.
    Assert.AreEqual("DJak Sir Coko z :kom", ProveraNaziva("  Đak   Šir, ""Čoko"" ž", "kom "))
    ' The cut at vDuzinaNaziva - 5 counts the two letters of a converted Đ; the unit keeps three.
    vDuzinaNaziva = "18"
    ' The cut at 18 - 5 = 13 keeps 'DJak Sir Coko' and drops ' z'; 'komad' becomes 'kom', so the
    ' result is 13 + 5 = 18.
    Assert.AreEqual("DJak Sir Coko :kom", ProveraNaziva("Đak Šir Čoko ž", "komad"))
    ' GP550 and HCPKasa take the letters as they are.
    vTipKase = "HCPKasa"
    Assert.AreEqual("Čaj, ""x"" :kg", ProveraNaziva("Čaj, ""x""", "kg"))
  End Sub
  ' One sale as frmOsnovna's SaljiNaStampac sends it after UpisiPlacanje, in the number format of
  ' the decimal models: two items, the end of the sale, a cheque and the cash (its row carries the
  ' change added back: 131.00 + 19.00), the end of payment and the cashier. Each row: BrojStavke,
  ' SifraArtikla, Tarifa, NazivArtikla, Cena, Kolicina.
  Private Shared ReadOnly Prodaja As String()() = {
    New String() {"1", "1001", "2", "Hleb :kom", "45.50", "2.000"},
    New String() {"2", "5", "1", "Mleko :lit", "60.00", "1.500"},
    New String() {"1000", "END_OF_SALE", "", "", "", ""},
    New String() {"2001", "PAY_CHEQUE", "", "", "50.00", ""},
    New String() {"2003", "PAY_CASH", "", "", "150.00", ""},
    New String() {"2999", "END_OF_PAY", "", "", "", ""},
    New String() {"3001", "USER_ID", "", "1", "", ""},
    New String() {"3002", "USER_NAME", "", "7Petar", "", ""}}

  ' PisiArt row by row as SaljiNaStampac calls it (1 opens, 2 closes); the receipt file it wrote.
  Private Shared Function Salji(ByVal redovi As String()()) As String()
    For a As Integer = 0 To redovi.Length - 1
      Dim r As String() = redovi(a)
      ' The first row is sent with 1, the last with 2 and the rest with 0; the last three
      ' arguments stay empty.
      PisiArt(If(a = 0, 1, If(a = redovi.Length - 1, 2, 0)), CInt(r(0)), r(1), r(2), r(3), r(4), r(5), "", "", "")
    Next
    ' PisiArt must have written ABC.TXT by the time the closing row is sent.
    Return File.ReadAllLines("\EVRILIX\ABC.TXT")
  End Function

  <Test>
  Public Sub PisiArt_FP550_EveryRowInFixedColumnsWithZeroDiscounts()
    vTipKase = "FP550"
    Dim l As String() = Salji(Prodaja)
    Assert.AreEqual(8, l.Length)
    ' FP550 columns: code 20, tariff 1, name 50, then price and quantity right-aligned in 10 each.
    ' Two zero discounts follow in 10 each, then 10 spaces.
    Assert.AreEqual("1001" & Space(16) & "2Hleb :kom" & Space(41) & "     45.50     2.000         0         0" & Space(10), l(0))
    ' A marker row leaves tariff, name, price and quantity blank: 11 + 80 = 20 + 1 + 50 + 10 + 10.
    Assert.AreEqual("END_OF_SALE" & Space(80) & "         0         0" & Space(10), l(2))
    Assert.AreEqual("PAY_CASH" & Space(63) & "    150.00" & Space(10) & "         0         0" & Space(10), l(4))
    ' The cashier's name sits in the name column after a blank tariff: 9 + 12 = 21, then 70.
    Assert.AreEqual("USER_NAME" & Space(12) & "7Petar" & Space(64) & "         0         0" & Space(10), l(7))
  End Sub

  <Test>
  Public Sub PisiArt_GP550_ItemsPaymentsAndCashierWithoutMarkers()
    vTipKase = "GP550"
    Dim l As String() = Salji(Prodaja)
    ' GP550 drops END_OF_SALE, END_OF_PAY and USER_ID, leaving the two items, the two payments and
    ' the cashier name, with the FP550 columns ending after the quantity.
    Assert.AreEqual(5, l.Length)
    Assert.AreEqual("1001" & Space(16) & "2Hleb :kom" & Space(41) & "     45.50     2.000", l(0))
    Assert.AreEqual("PAY_CHEQUE" & Space(61) & "     50.00" & Space(10), l(2))
    Assert.AreEqual("USER_NAME" & Space(12) & "7Petar" & Space(64), l(4))
  End Sub

  <Test>
  Public Sub PisiArt_FP550V7_KrajBonaNumberedTendersAndNoEndOfPay()
    vTipKase = "FP550V7"
    Dim l As String() = Salji(Prodaja)
    ' FP550V7 drops END_OF_PAY and writes END_OF_SALE as KRAJBONA.
    Assert.AreEqual(7, l.Length)
    ' The name column narrows to 40, and the quantity is left-aligned in its 10.
    Assert.AreEqual("1001" & Space(16) & "2Hleb :kom" & Space(31) & "     45.50" & "2.000     ", l(0))
    ' KRAJBONA fills the item width: 8 + 73 = 20 + 1 + 40 + 10 + 10.
    Assert.AreEqual("KRAJBONA" & Space(73), l(2))
    ' The cheque goes out as PAY_1 and the cash as PAY_3, with the amount in the price column.
    Assert.AreEqual("PAY_1" & Space(56) & "     50.00" & Space(10), l(3))
    Assert.AreEqual("PAY_3" & Space(56) & "    150.00" & Space(10), l(4))
    Assert.AreEqual("USER_ID" & Space(14) & "1" & Space(59), l(5))
  End Sub

  <Test>
  Public Sub PisiArt_COLIBRI_HeaderItemsAndPaymentsInWholeNumbers()
    vTipKase = "COLIBRI"
    vDuzinaNaziva = "20"
    vlngKasir = 7
    ' These models take hundredths and thousandths, as SaljiNaStampac formats them.
    Dim l As String() = Salji({
      New String() {"1", "1001", "2", "Hleb :kom", "4550", "2000"},
      New String() {"2", "5", "1", "Mleko :lit", "6000", "1500"},
      New String() {"1000", "END_OF_SALE", "", "", "", ""},
      New String() {"2001", "PAY_CHEQUE", "", "", "5000", ""},
      New String() {"2003", "PAY_CASH", "", "", "15000", ""},
      New String() {"2999", "END_OF_PAY", "", "", "", ""},
      New String() {"3001", "USER_ID", "", "1", "", ""},
      New String() {"3002", "USER_NAME", "", "7Petar", "", ""}})
    Assert.AreEqual(5, l.Length)
    ' Matched by pattern, because the test does not fix fourteen of the header's digits.
    StringAssert.IsMatch("^100[0-9]{14}0000107$", l(0))
    ' Item line: 200, the name padded to 20, the price in 9 digits, the quantity in 8, then 00,
    ' the code padded to 13 and the tariff in 2 digits.
    Assert.AreEqual("200Hleb :kom" & Space(11) & "000004550" & "00002000" & "00" & "1001" & Space(9) & "02", l(1))
    Assert.AreEqual("200Mleko :lit" & Space(10) & "000006000" & "00001500" & "00" & "5" & Space(12) & "01", l(2))
    ' Payment line: 300, the amount in 11 digits, then 01 for the cheque; the cash line below ends
    ' in 00.
    Assert.AreEqual("3000000000500001", l(3))
    Assert.AreEqual("3000000001500000", l(4))
  End Sub

  <Test>
  Public Sub PisiArt_HCPKasa_RacunWithItemAndPaymentElements()
    vTipKase = "HCPKasa"
    ' Items carry code, price and amount, and payments carry a tender letter, C for the cheque and
    ' G for cash; markers and cashier rows are left out.
    Assert.AreEqual({"<?xml version='1.0' encoding='UTF-8' standalone='yes'?>", "<RACUN>",
                     "  <DATA BCR='1001' PRC='45.50' AMN='2.000'/>", "  <DATA BCR='5' PRC='60.00' AMN='1.500'/>",
                     "  <DATA PAY='C' AMN='50.00'/>", "  <DATA PAY='G' AMN='150.00'/>", "</RACUN>"}, Salji(Prodaja))
  End Sub

  <Test>
  Public Sub PosaljiNaKasuHCP_NameWithApostropheAndAmpersandReadBackFromTheArticlesFile()
    vTipKase = "HCPKasa"
    vstrPDV_FIRME = "NE"
    vPutKa = "\EVRILIX\HcpProba"
    Directory.CreateDirectory(vPutKa)
    Try
      ' The name holds an apostrophe and an ampersand, which the file must escape for
      ' XDocument.Parse to read it back.
      PosaljiNaKasuHCP(3, "101", "Sok 'Jabuka' & kruska :kom", "1", "", "12.5", "", "kom", "", "I")
      Dim artikal As Xml.Linq.XElement = Xml.Linq.XDocument.Parse(File.ReadAllText("\EVRILIX\HCPART.xml")).Root.Element("DATA")
      Assert.AreEqual("Sok 'Jabuka' & kruska :kom", artikal.Attribute("DESC").Value)
      ' Price 12.5 goes out in hundredths, as 1250.
      Assert.AreEqual("1250", artikal.Attribute("PRC").Value)
    Finally
      Directory.Delete(vPutKa, True)
    End Try
  End Sub

  <Test>
  Public Sub KomandaCitaj_BROJ_RACUNA_NumberFromTheFourBytesOfTheReplyLowestFirst()
    Dim odgovor As New List(Of String)
    ' Bytes 6 to 9 hold the number, lowest first: 16 + 2 x 256 + 1 x 65536 + 0 = 66064.
    For Each bajt As String In {"0", "0", "0", "0", "0", "0", "16", "2", "1", "0"}
      odgovor.Add("<BYTE INDEX=1>" & bajt & "</B>")
    Next
    File.WriteAllLines("\EVRILIX\user_command_reply.xml", odgovor)
    KomandaCitaj("\EVRILIX\user_command_reply.xml", "BROJ_RACUNA")
    Assert.AreEqual(16 + 2 * 256 + 65536, BrojFiskalnogIsecka)
    Assert.IsFalse(File.Exists("\EVRILIX\user_command_reply.xml"))
  End Sub

  <Test>
  Public Sub NadjiBrojFiskalnog_FP550_NumberAfterTheCommaOfTheOkFile()
    vTipKase = "FP550"
    File.WriteAllText("\EVRILIX\ABC_001.OK", ",123")
    Assert.AreEqual(123, NadjiBrojFiskalnog())
    File.Delete("\EVRILIX\ABC_001.OK")
    ' With no OK file the number is 0.
    Assert.AreEqual(0, NadjiBrojFiskalnog())
  End Sub

  <Test>
  Public Sub NadjiBrojFiskalnog_COLIBRI_HighestInTheArchiveAndZeroFilesDeleted()
    vTipKase = "COLIBRI"
    vPutArhiva = "\EVRILIX\ArhivaProba"
    Directory.CreateDirectory(vPutArhiva)
    Try
      Assert.AreEqual(0, NadjiBrojFiskalnog())
      Directory.CreateDirectory(vPutArhiva & "\20240101")
      Directory.CreateDirectory(vPutArhiva & "\20240102")
      ' The highest ISECAK number across the folders wins, 43 over 41; a zero number and a
      ' non-numeric name are deleted, and other files are kept.
      For Each f As String In {"20240101\ISECAK000041.TXT", "20240101\ik.sys", "20240102\ISECAK000043.TXT", "20240102\ISECAK000000.TXT", "20240102\ISECAKxx.TXT"}
        File.WriteAllText(vPutArhiva & "\" & f, "")
      Next
      Assert.AreEqual(43, NadjiBrojFiskalnog())
      Assert.IsFalse(File.Exists(vPutArhiva & "\20240102\ISECAK000000.TXT"))
      Assert.IsFalse(File.Exists(vPutArhiva & "\20240102\ISECAKxx.TXT"))
      Assert.IsTrue(File.Exists(vPutArhiva & "\20240101\ik.sys"))
    Finally
      Directory.Delete(vPutArhiva, True)
    End Try
  End Sub
End Class
