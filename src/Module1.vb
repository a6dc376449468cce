' Shared state and helpers for a point-of-sale program on a Jet database: one OleDb connection
' that OtvoriBazu opens, a family of CitajTabelu readers that fill a caller's DataTable and leave
' the row count and first row in module fields, and small lookups for firm, location, cashier,
' partner, article and tax that run through CitajTabelu and report through the _cit fields.
' Receipts, article lists and commands for the fiscal register are written as text or XML files
' through the shared Pisac writer, and replies are read back from files found on disk. The form
' helpers move focus, clear fields and hide or show forms relative to NazivForme, which a screen
' must set before it calls them. Database maintenance backs up and compacts the file, then opens
' the connection again.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Xml
Imports System.IO
Imports System.IO.Directory
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem


Module Module1


  ''' <summary>
  ''' Each CitajTabelu variant builds its adapter into its own field here, so an adapter stays tied
  ''' to the last query of its variant; FizickiUpis saves through myAdapter1, which therefore has to
  ''' come from a CitajTabelu1 read of the same table.
  ''' </summary>
  Public myAdapter, myAdapter1, myAdapter2, myAdapterC, myAdapterM, myAdapterK, myAdapterL, myAdapterS, myAdapterSS As OleDbDataAdapter
  ''' <summary>
  ''' Every CitajTabelu variant replaces this builder, but each builder stays attached to the
  ''' adapter it was made for and gives that adapter the insert, update and delete commands that
  ''' Update needs.
  ''' </summary>
  Public oleCB As OleDbCommandBuilder
  ''' <summary>
  ''' The one connection that every reader, schema query and command here uses; OtvoriBazu sets its
  ''' string and opens it, and RekonstrukcijaBaze closes it and has it opened again.
  ''' </summary>
  Public cnADONet1 As New OleDbConnection()
  Public mySelectComand As New OleDbCommand()


  Public Dr As OleDbDataReader
  Public ComputerName As String


  Public vstrCONNECTION_STRING As String

  ' The screen that Skok, Nazad, BrisiFormu and the like work on: a screen sets it in its Load or Activated.
  ' Under Mono a screen gets no Activated when a dialog that it opened closes: ShowDialog disables it, so it
  ' is never deactivated. The dialog's closing enables it again, and then it runs its Activated here, as it
  ' does on Windows as the dialog closes.
  Private mNazivForme As New Form
  ''' <summary>
  ''' The getter never returns Nothing before the first set, because the backing field starts as a
  ''' new, empty Form.
  ''' </summary>
  Public Property NazivForme As Form
    Get
      Return mNazivForme
    End Get
    Set(ByVal value As Form)
      mNazivForme = value
      ' Removing before adding keeps a single subscription when the same form is set again, as it
      ' is from each Activated; forms set earlier keep their handler, so they too get Activated
      ' raised whenever they are enabled again.
      RemoveHandler value.EnabledChanged, AddressOf PosleDijaloga
      AddHandler value.EnabledChanged, AddressOf PosleDijaloga
    End Set
  End Property

  Private Sub PosleDijaloga(ByVal sender As Object, ByVal e As EventArgs)
    Dim f As Form = DirectCast(sender, Form)
    ' OnActivated is protected, so it is reached through reflection; it raises the form's
    ' Activated event and with it the handlers that set NazivForme again. The Visible test passes
    ' over forms that are enabled while hidden.
    If f.Enabled AndAlso f.Visible Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
  End Sub

  Public NazivFormeGrid, frmForma As Form
  Public putD, strDIR As String

  Public StojiNaTB As New TextBox                                          'Kontrole na formi koje svaki trenutak pamtimo
  Public SkociNaTB As New TextBox                                          'Kontrole na formi koje svaki trenutak pamtimo


  Public StojiNaKB As New ComboBox                                        'Kontrole na formi koje svaki trenutak pamtimo
  Public SkociNaKB As New ComboBox                                        'Kontrole na formi koje svaki trenutak pamtimo

  ''' <summary>
  ''' strSQL is shared: the lookups below build their query in it, and TRAZI1 and TRAZI2 leave it
  ''' set for the grid dialog they open, so any lookup run in between replaces it.
  ''' </summary>
  Public strSQL As String
  Public strSQLc As String
  Public myDataSet As New DataSet
  Private myTableC As New DataTable()
  Public CommonDialog1Print As New PrintDialog
  Public Red, NovRed, rstC As DataRow
  Public Ee As System.Windows.Forms.DataGridViewCellEventArgs
  Private BrojRedova As Integer
  ''' <summary>
  ''' BrojRedovaW and RedW hold the result of the last CitajTabelu call, its row count and its first
  ''' row. With zero rows RedW keeps the row of an earlier read, so callers test the count first;
  ''' the pairs below work the same for the other variants.
  ''' </summary>
  Public BrojRedovaW, NajRB As Integer
  Public RedW As DataRow

  Public BrojRedovaW1 As Integer
  Public RedW1 As DataRow
  Public BrojRedovaW2 As Integer
  Public RedW2 As DataRow
  Public BrojRedovaWc As Integer
  Public RedWc As DataRow
  Public RedWM As DataRow
  Public BrojRedovaWM As Integer
  Public RedWK As DataRow
  Public BrojRedovaWK As Integer
  Public RedWL As DataRow
  Public BrojRedovaWL As Integer
  Public RedWS As DataRow
  Public BrojRedovaWS As Integer
  Public RedWSS As DataRow
  Public BrojRedovaWSS As Integer
  Public Godina As Integer
  Public vstrKORISNIK As String
  Public vbytNIVO As Byte
  Public Razno As Integer
  Public PosTex, ImePolja As String
  Public IdiNaTxt, vintIndexTB, PosTxt As TextBox
  Public ImeLabele As String
  Public cTb1 As Control
  Public SadrzajCelije, IzabranaSifra, FirmaDod As String
  Public strRedosled, strCeliBrojevi, strUslov As String
  Public vstrPDV_FIRME, vstrIME_FIRME As String
  Public vstrIME_RAC As String
  Public TipFakture As Integer         'Ako je jedan onda je 'VP' tj povrat u magacin ; Ako je dva 'VD' tj. izlaz iz mag. 
  Public Magacin As Integer
  Public TipObjekta As Integer         'Ako je jedan onda je magacin; ako je vece od 1 to je prodajno mesto
  Public Vd, ZadatBroj, PaziMag As Long
  Public PaziKonto As String
  Public KojiMag As Byte
  Public Konto As String
  Public KontoStari As String
  Public Konto_mag As String
  Public Konto_bla As String
  Public PKonto_bla As String
  Public VdBlagajna As String
  Public ArtKonto As Integer
  Public SifraGrupe As Integer
  Public vRacInd1 As String
  Public KojiBotton As String = " "
  Public Konto_mag1 As String
  Public vstrCENA_RAC As String


  ''' <summary>
  ''' The two key-help texts, one for entry mode and one for edit mode, differ in the mode key and
  ''' in edit mode's PageUp, PageDown and F11 entries.
  ''' </summary>
  Public TipkeUnos As String = "ENTER=Napred" & " " & "ESC=Nazad" & " " & "F2=Nalazenje" & " " & "F6=mod 'Ispravka i Brisanje'" & " " & "F8=Nov" & " "
  Public TipkeIspravka As String = "ENTER=Napred" & " " & "ESC=Nazad" & " " & "F2=Nalazenje" & " " & "F5=mod 'Unos i pregled'" & " " & "F8=Nov" & " " & "PageUP=Gore" & " " & "PageDown=Dole" & " " & "F11=Brisanje" & " "
  Public PromenaDokumenta As String = "Ovaj broj dokumenta je vec neko zauzeo VAS sam promenio u drugi  !"
  Public DugmeUGridu As Boolean = False

  Public vlngSifarnik As Long
  Public vlngGODINA As Integer
  Public vTabela, vTabelaP As String

  Public TipK, TipDok, PredlozenBroj As Integer     'tipk oznacava koji je glavni tip stanja na koga se odnosi, CET,KOM,AOP 
  'Tip dok oznacava podvrstu u odnosu na gornju. REAL,FIKT,TROSKOVI
  Public vIspravkaGrid As Boolean
  Public inde As Integer, Param As String, XX As Integer
  Public Greska As Boolean
  Public Gre As Integer
  Public Pravo As String

  'POLJA U CITANJU ZA FIRMU
  Public strSifra_cit As String
  Public strNaziv_cit As String
  Public strSifra2_cit As String
  Public booPostoji_cit As Boolean
  Public strIndikator_cit As String

  Public vIndAnal As Byte
  Public vIndAnalv As Byte

  'POLJA U CITANJU ZA KOMITENTA
  Public strMesto_cit As String
  Public vstrPDV_KOMITENTA As String
  Public strPIB_cit As String

  ''' <summary>
  ''' TbCit fills indexes 1 to 4: po with the tax codes of a tariff and pp with their rates; index 0
  ''' stays unused.
  ''' </summary>
  Public po(4), pp(4) As Double

  'POLJA U CITANJU ZA TABELU
  Public vstrJm As String
  Public vintTb As Integer
  Public vintTip As Integer
  Public vintIndikator As Integer
  Public vdouTaksa As Double
  Public vCena As Double


  ' promenljivaja za J/V za Stanja

  Public PromDok, StampaIzGrida, Stanje, Lager As Boolean ' Stanje je da se nigde ne bi zahtevalo stanje 
  Public Prijava As Integer   'Napravio sam proveru da li je prijavljeni korisnik legalan

  Public vIos As Integer ' U ovoj promenljivi je vrsta programa tj akoje 0 vrednos onda je ovo Cetvorovojni
  Public dd, mm, gg As String
  Public Tabela As String
  Public Mag As Boolean
  Public sNewFormat As String
  Public StariFormatDatuma As String


  ''' <summary>
  ''' Constants and ANSI kernel32 entry points for reading and setting locale data;
  ''' GetUserLocaleInfo calls GetLocaleInfo through them.
  ''' </summary>
  Public Const LOCALE_SLANGUAGE As Integer = &H2
  Public Const LOCALE_SSHORTDATE As Integer = &H1F
  Public Const LOCALE_SLONGDATE As Integer = &H20
  Public Declare Function EnumDateFormats Lib "kernel32" Alias "EnumDateFormatsA" (ByVal lpDateFmtEnumProc As Integer, ByVal Locale As Integer, ByVal dwFlags As Integer) As Integer
  Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
  Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
  Public Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Integer

  Public Const DATE_LONGDATE As Integer = &H2
  Public Const DATE_SHORTDATE As Integer = &H1
  Public Const HWND_BROADCAST As Integer = &HFFFF&
  Public Const WM_SETTINGCHANGE As Integer = &H1A

  Public Ispravno As Boolean
  Public OkidacZaLogo As Integer
  ''' <summary>
  ''' Pisac is the one writer that the receipt, article and command routines share: an open call
  ''' creates it and a close call closes it, so one routine's open-to-close sequence has to finish
  ''' before another begins, or the first file is left open.
  ''' </summary>
  Public Pisac, swFajlKomande As StreamWriter

  Public Gotovina, Cek, Kartica, RacunSuma, Kusur As Double
  Public Stampa As Boolean


  Public vlngSIFRA_FIRME As Integer
  Public vlngSIFRA_RAC As Integer
  Public vlngOdeljenje As Integer
  Public vlngKasa As Integer

  Public vTipKase As String
  Public vZaokruzi As String
  Public vFioka As String
  Public vDuzinaNaziva As String
  Public vPrviRedDis As String
  Public vDrugiRedDis As String
  Public vSistamKartica As String
  Public vPutKa, vPutIz, vPutKOMANDI As String
  Public vPutArhiva As String
  Public Par2 As String
  Public Par3 As String
  Public Par4 As String
  Public Par5 As String
  Public Par6 As String
  Public Par7 As String
  Public Par8 As String
  Public Par9 As String
  Public vKasaVeleprodaja As Integer
  Public vSifraMagVele As Integer
  Public vPrenosSamoInternihRacuna As Integer

  Public PoDruga, Zpp, ZppDruga As Double


  Public vlngKasir As Integer
  Public Placanje As String
  Public strLozinka As String
  Public strKasirIme As String
  Public Potvrda, SveOk As Boolean
  Public BrojFiskalnogIsecka As Integer
  Public dblIznosRacuna As Double


  ''' <summary>
  ''' KomandaCitaj stores here the four fields it cuts from the seventh to the tenth line of a
  ''' reply; for BROJ_RACUNA it combines them into one number.
  ''' </summary>
  Private SadrazajKomande As String
  Private SadrazajKomande1 As String
  Private SadrazajKomande2 As String
  Private SadrazajKomande3 As String
  Public PutKomande As String
  Private Linija As String

  Public Structure Cene
    Dim Firma As Integer
    Dim Magacin As Integer
    Dim Konto As Integer
    Dim SifArtikla As String
    Dim DatVeliko As DateTime
    Dim CenaVeliko As Double
    Dim MarzaVeliko As Double
    Dim Ztv As Double
    Dim Ulaz As Double
    Dim Izlaz As Double
    Dim Dug As Double
    Dim Pot As Double
    Dim NabCena As Double
    Dim Bpos As Short
    Dim Imar As Double
    Dim Omar As Double
    Dim MarzaIznos As Double
    Dim Sifarnik As Short
    Dim Korisnik As String
    Dim Postoji As Boolean
    Dim Novi As Boolean

  End Structure

  Public c, c_Stari, c_Novi As Cene
  Public c_Stari1, c_Novi1 As Cene
  Public vStanje, vCenaNabavna, vMarza As Double
  Public vNabavnaCena As Boolean
  Public BrisiSvega As Boolean
  Public VratiSvega As Double, NijeOdgovarajucaGodina As Boolean
  Public reportG As New CrystalDecisions.CrystalReports.Engine.ReportDocument
  '--------------------------------------------------------------------------------------------------------------------------------------------------

  Public Sub OtvoriBazu()

    ' The file path comes from putD, which has to be set before the call; Mode=Read|Write opens
    ' the file for both reading and writing.
    vstrCONNECTION_STRING = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & putD & ";Mode=Read|Write"

    ' Any failure is swallowed: a missing file leaves the connection closed with no message, and a
    ' call while it is already open fails on setting ConnectionString, so the open connection
    ' stays as it was. Lager is set either way.
    Try

      cnADONet1.ConnectionString = vstrCONNECTION_STRING
      cnADONet1.Open()
    Catch ex As Exception
    End Try
    Lager = True
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------
  Public Function ProveraNaziva(ByVal Naziv As String, ByVal Jm As String) As String 'vidi na parametre
    ' Builds a register item name: trimmed, cleaned by ZameniSlova, inner runs of spaces cut to
    ' one, shortened to vDuzinaNaziva minus 5 characters, then ' :' and at most three characters
    ' of the unit. With vDuzinaNaziva '40', the name '  Mleko   2,8%  ' and the unit 'litar' give
    ' 'Mleko 28% :lit'; the comma stays only for register types that skip ZameniSlova.
    Naziv = Trim(Naziv)
    Naziv = ZameniSlova(Naziv)
    ' One Replace pass turns three spaces into two, so the loop repeats until no pair is left.
    Do Until InStr(Naziv, "  ") = 0
      Naziv = Naziv.Replace("  ", " ")
    Loop
    Jm = Trim(Jm)
    Jm = ZameniSlova(Jm)
    ' vDuzinaNaziva is a string and is converted to a number for the subtraction; the 5 characters
    ' held back fit ' :' and the unit, so with 40 the result is at most 35 + 2 + 3 = 40
    ' characters.
    If Len(Naziv) > (vDuzinaNaziva - 5) Then Naziv = Mid(Naziv, 1, vDuzinaNaziva - 5)
    If Len(Jm) > 3 Then Jm = Mid(Jm, 1, 3)
    Naziv = Naziv & " :" & Jm

    ProveraNaziva = Naziv
  End Function
  '-------------------------------------------------------------------------------------------------------------------------
  Public Function ZameniSlova(ByVal Tekst As String) As String 'vidi na parametre

    ' For the two register types named here the text comes back unchanged; every other type gets
    ' double quote, apostrophe, comma and backtick removed and the Serbian Latin letters turned
    ' into ASCII, Đ and đ into two letters each. Example: 'Čačak, Đurđevo' becomes 'Cacak
    ' DJurdjevo'.
    If vTipKase = "GP550" Or vTipKase = "HCPKasa" Then
    Else

      Tekst = Tekst.Replace(Chr(34), "")
      Tekst = Tekst.Replace(Chr(39), "")
      Tekst = Tekst.Replace(Chr(44), "")
      Tekst = Tekst.Replace(Chr(96), "")

      Tekst = Tekst.Replace("Š", Chr(83))
      Tekst = Tekst.Replace("Đ", Chr(68) & Chr(74))
      Tekst = Tekst.Replace("Č", Chr(67))
      Tekst = Tekst.Replace("Ć", Chr(67))
      Tekst = Tekst.Replace("Ž", Chr(90))

      Tekst = Tekst.Replace("š", Chr(115))
      Tekst = Tekst.Replace("đ", Chr(100) & Chr(106))
      Tekst = Tekst.Replace("č", Chr(99))
      Tekst = Tekst.Replace("ć", Chr(99))
      Tekst = Tekst.Replace("ž", Chr(122))
    End If

    ZameniSlova = Tekst
  End Function

  '-------------------------------------------------------------------------------------------------------------------------
  Public Sub PisiArt(ByVal OtvoriZatvori As Integer, ByVal BrojStavke As Integer, ByVal Sifra As String, ByVal Tarifa As String, ByVal Naziv As String, ByVal Cena As String, ByVal Kolicina As String, ByVal Popust As String, ByVal PopustIznos As String, ByVal Indikator As String)
    ' Writes one line of a receipt file in the layout of the current register type. OtvoriZatvori
    ' 1 creates the file anew before writing, 2 closes it after writing, and any other value only
    ' writes, so a receipt is one call with 1, any number of middle calls and one with 2.
    ' BrojStavke picks the kind of line: below 1000 an item, from 2001 to 2998 a payment; the
    ' exact bounds per type are noted below.
    If OtvoriZatvori = 1 Then
      Pisac = File.CreateText("\EVRILIX\ABC.TXT")
    End If

    ' Discount fields are written as zero for this type. Each field is padded to a fixed width,
    ' but a longer value is not cut, so it shifts the fields after it.
    If vTipKase = "FP550" Then
      Popust = 0
      PopustIznos = 0
      Pisac.WriteLine(Sifra.PadRight(20) & Tarifa.PadRight(1) & Naziv.PadRight(50) & Cena.PadLeft(10) & Kolicina.PadLeft(10) & Popust.PadLeft(10) & PopustIznos.PadLeft(10) & Indikator.PadRight(10))
    End If

    If vTipKase = "GP550" Then
      ' For this type the three closing codes write no line; every other code is written with the
      ' columns of the branch above, minus the discount fields.
      If Sifra = "END_OF_SALE" Or Sifra = "END_OF_PAY" Or Sifra = "USER_ID" Then
      Else
        Pisac.WriteLine(Sifra.PadRight(20, " "c) & Tarifa.PadRight(1, " "c) & Naziv.PadRight(50, " "c) & Cena.PadLeft(10, " "c) & Kolicina.PadLeft(10, " "c))
      End If
    End If
    '--------------------------------------ZA FP550V7--------------------------------------------------------
    If vTipKase = "FP550V7" Then
      ' Numbers from 1001 to 2000, and 2999 itself, write nothing for this type. Items up to 1000
      ' rename the end-of-sale code; every other number is a payment whose code is renamed to a
      ' numbered one.
      If BrojStavke < 1001 Or (BrojStavke > 2000 And BrojStavke < 2999) Or BrojStavke > 2999 Then
        If BrojStavke < 1001 Then
          If Sifra = "END_OF_SALE" Then
            Sifra = "KRAJBONA"
          End If
          Pisac.WriteLine(Sifra.PadRight(20) & Tarifa.PadRight(1) & Naziv.PadRight(40) & Cena.PadLeft(10) & Kolicina.PadRight(10))
        Else
          If Sifra = "PAY_CHEQUE" Then Sifra = "PAY_1"
          If Sifra = "PAY_DEBIT" Then Sifra = "PAY_2"
          If Sifra = "PAY_CASH" Then Sifra = "PAY_3"

          Pisac.WriteLine(Sifra.PadRight(20) & Tarifa.PadRight(1) & Naziv.PadRight(40) & Cena.PadLeft(10) & Kolicina.PadLeft(10))
        End If

      End If
    End If
    '-------------------------------------------------------------------------------------------------------------------------
    If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
      ' Only items below 1000 and payments from 2001 to 2998 are written. The header with the time
      ' and the cashier goes out only when the opening call (OtvoriZatvori 1) is itself in that
      ' range.
      If BrojStavke < 1000 Or (BrojStavke > 2000 And BrojStavke < 2999) Then
        If OtvoriZatvori = 1 Then

          Pisac.WriteLine("100" & Format(Now, "ddMMyyyyHHmmss") & "000010" & vlngKasir)

        End If
        If BrojStavke < 1000 Then
          ' Price and quantity are zero-padded to 9 and 8 digits, so Cena '1250' and Kolicina
          ' '1000' give '000001250' and '00001000'; the name is padded to vDuzinaNaziva.
          Pisac.WriteLine("200" & Naziv.PadRight(vDuzinaNaziva) & Cena.PadLeft(9, "0"c) & Kolicina.PadLeft(8, "0"c) & "00" & Sifra.PadRight(13) & "0" & Tarifa.PadRight(1, "0"c))
        Else
          ' A payment code other than these three leaves Placanje as the last payment set, which
          ' may come from an earlier receipt.
          If Sifra = "PAY_CHEQUE" Then Placanje = "01"
          If Sifra = "PAY_DEBIT" Then Placanje = "02"
          If Sifra = "PAY_CASH" Then Placanje = "00"
          Pisac.WriteLine("300" & Cena.PadLeft(11, "0"c) & Placanje.PadRight(2, "0"c))
        End If


      End If
    End If

    '-----------------------------------------------------------------------------------------------
    If vTipKase = "HCPKasa" Then
      ' Same ranges as above, written as XML: the declaration and root open on call 1, each item
      ' or payment becomes one DATA element, and the root closes on call 2 whatever BrojStavke is.
      If BrojStavke < 1000 Or (BrojStavke > 2000 And BrojStavke < 2999) Then
        If OtvoriZatvori = 1 Then

          Pisac.WriteLine("<?xml version='1.0' encoding='UTF-8' standalone='yes'?>")
          Pisac.WriteLine("<RACUN>")
        End If
        If BrojStavke < 1000 Then
          Pisac.WriteLine("  <DATA BCR='" & Sifra & "' PRC='" & Cena & "' AMN='" & Kolicina & "'/>")
        Else
          If Sifra = "PAY_CHEQUE" Then Placanje = "C"
          If Sifra = "PAY_DEBIT" Then Placanje = "K"
          If Sifra = "PAY_CASH" Then Placanje = "G"
          Pisac.WriteLine("  <DATA PAY='" & Placanje & "' AMN='" & Cena & "'/>")
        End If
      End If
      If OtvoriZatvori = 2 Then

        Pisac.WriteLine("</RACUN>")
      End If
    End If

    ' The file is closed for every type, after that type's last line has been written.
    If OtvoriZatvori = 2 Then
      Pisac.Close()
    End If

  End Sub

  '-------------------------------------------------------------------------------------------------------------------------
  Public Function NadjiBrojFiskalnog() As Integer
    ' Returns the last fiscal receipt number that is found on disk; the way it is found depends on
    ' vTipKase, and a type with no branch returns 0.
    NadjiBrojFiskalnog = 0

    Dim sr As StreamReader
    ' This type reads no file here and returns 0; for it BrojFiskalnogIsecka is set by
    ' KomandaCitaj after HCPKomandaBROJ_RACUNA.
    If vTipKase = "HCPKasa" Then


    End If

    '-------------------------------------------------------------------------------------------------------------------------
    If vTipKase = "FP550" Or vTipKase = "GP550" Then
      If File.Exists("\EVRILIX\ABC_001.OK") = True Then
        sr = New StreamReader("\EVRILIX\ABC_001.OK")
        SadrazajKomande = ""
        SadrazajKomande = sr.ReadToEnd
        sr.Close()
        ' The number is the text after the first comma, converted on assignment: a file holding
        ' 'x,245' gives 245. With no comma InStr gives 0 and the whole content is converted.
        BrojFiskalnogIsecka = Mid(SadrazajKomande, InStr(SadrazajKomande, ",") + 1, Len(SadrazajKomande))
      Else
        BrojFiskalnogIsecka = 0
      End If
      Return BrojFiskalnogIsecka
    End If
    '----------------------------------------------------------------------------------------------------------------------------

    If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
      NadjiBrojFiskalnog = 0
      Dim Prvi, Dir As Integer
      Dim DirTekst As String
      Dim NizDirektorijuma() As String
      Dim DirInfo As IO.DirectoryInfo
      Dim ArrayFajlovaUDirektorijumu() As IO.FileInfo
      Dim FileInfo As IO.FileInfo
      Dim PrviFajl, NajveciFajlBroj As Integer
      Prvi = 0
      Dir = 0
      PrviFajl = 0
      NajveciFajlBroj = 0
      DirTekst = ""
      ' Every subdirectory of vPutArhiva is scanned, but not files lying directly in vPutArhiva,
      ' and the largest number found in a file name is returned.
      NizDirektorijuma = System.IO.Directory.GetDirectories(vPutArhiva)
      For Each DirTekst In NizDirektorijuma
        DirInfo = New IO.DirectoryInfo(DirTekst)
        ArrayFajlovaUDirektorijumu = DirInfo.GetFiles()

        For Each FileInfo In ArrayFajlovaUDirektorijumu
          ' Files whose name contains 'sys' are passed over, neither counted nor deleted.
          If InStr(FileInfo.Name, "sys") <> 0 Then
            GoTo Prodji
          End If
          ' Val reads from the seventh character and stops at the first character that is not part
          ' of a number, so a name 'ABCDEF000125.TXT' gives 125; the length argument only has to
          ' reach past the digits.
          PrviFajl = Val(Mid(FileInfo.Name, 7, Len(FileInfo.Name) - 4))
          ' A file whose name yields 0 is deleted, and its 0 is still seen by the maximum below.
          If PrviFajl = 0 Then
            System.IO.File.Delete(FileInfo.FullName)
          End If

          ' The first file seeds the maximum; after that only larger numbers replace it.
          If Prvi = 0 Then
            NajveciFajlBroj = PrviFajl
            Prvi = 1
          End If
          If PrviFajl > NajveciFajlBroj Then
            NajveciFajlBroj = PrviFajl
          End If
Prodji:
        Next
      Next
      ' DirTekst stays empty only when there are no subdirectories; the function then returns 0.
      If DirTekst = "" Then
        BrojFiskalnogIsecka = 0
      End If
      If NajveciFajlBroj <> 0 Then
        NadjiBrojFiskalnog = NajveciFajlBroj
      End If

    End If
  End Function
  '-------------------------------------------------------------------------------------------------------------------------
  Public Sub CitaArt()
    Dim linT As String

    Dim objReader As System.IO.StreamReader
    objReader = System.IO.File.OpenText("\UlaznaDatoteka.txt")

    Do While Not objReader.EndOfStream

      linT = objReader.ReadLine()

    Loop

    objReader.Close()


  End Sub
  '------------------------------------------------------------------------------------------------------------------------------
  Public Sub PosaljiNaKasuHCP(ByVal OtvoriZatvori As Integer, ByVal Sifra As String, ByVal Naziv As String, ByVal Tarifa As String, ByVal BarCode As String, ByVal Cena As String, ByVal DEP As String, ByVal JedinicaMere As String, ByVal Kolicina As String, ByVal Komanda As String)
    Dim Plu As String
    Dim CenaIzmena As Integer
    ' Quantity and department always go out as '0', whatever the caller passes.
    Kolicina = "0"
    DEP = "0"
    ' Writes an article list for the register as XML. OtvoriZatvori 1 creates the file and opens
    ' the root, 2 closes the root and the file and copies it to vPutKa, and 3 does both, giving a
    ' file for a single article; any other value only adds an element.
    If OtvoriZatvori = 1 Or OtvoriZatvori = 3 Then
      Pisac = File.CreateText("\EVRILIX\HCPART.xml")

      Pisac.WriteLine("<?xml version='1.0' encoding='UTF-8' standalone='yes'?>")
      Pisac.WriteLine("<ARTICAL>")
    End If

    ' Codes above 32000 go as a barcode with PLU 0, smaller codes as the PLU with barcode -1: code
    ' 45001 gives PLU 0 and BCR 45001, code 17 gives PLU 17 and BCR -1.
    If Val(Sifra) > 32000 Then
      BarCode = Sifra
      Plu = 0
    Else
      BarCode = -1
      Plu = Sifra
    End If
    ' For a firm whose PDV flag is 'DA', tariffs 1 and 2 become the numbers set in Par7 and Par8
    ' and other tariffs pass unchanged; for any other firm every tariff is 0. ArtCit maps tariffs
    ' the same way.
    If vstrPDV_FIRME = "DA" Then
      If Val(Tarifa) = 1 Then Tarifa = Val(Par7)
      If Val(Tarifa) = 2 Then Tarifa = Val(Par8)
    Else
      Tarifa = 0
    End If
    JedinicaMere = "0"
    ' The price goes out in hundredths: Val('12.5') is 12.5, times 100 gives 1250. Val reads only
    ' a dot as the decimal separator.
    CenaIzmena = Format(Val(Cena) * 100, "00")
    ' An element is written only for a non-empty name; SecurityElement.Escape turns the XML
    ' special characters in the name into entities.
    If Len(Naziv) > 0 Then Pisac.WriteLine("  <DATA PLU='" & Plu & "' DESC='" & System.Security.SecurityElement.Escape(Naziv) & "' VAT='" & Tarifa & "' BCR='" & BarCode & "' PRC='" & CenaIzmena & "' DEP='" & DEP & "' MES='" & JedinicaMere & "' AMN='" & Kolicina & "' CMD='" & Komanda & "' />")


    If OtvoriZatvori = 2 Or OtvoriZatvori = 3 Then
      Pisac.WriteLine("</ARTICAL>")
      Pisac.Close()
      ' The copy is named by hour, minute and second, and overwrite is on, so a second file closed
      ' within the same second replaces the first.
      File.Copy("\EVRILIX\HCPART.xml", vPutKa & "\ART_" & Format(Now, "hhmmss") & ".XML", True)
    End If
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------
  Public Sub Skok(ByVal StojiNaTB As TextBox)
    ' The current box is disabled and the next one in tab order enabled before focus moves,
    ' because SelectNextControl only stops on enabled controls. The next control has to be a
    ' TextBox: the result goes into SkociNaTB, so any other control type fails the conversion.
    StojiNaTB.Enabled = False 'pamtirmo ovu trotnutu lokaciju
    SkociNaTB = NazivForme.GetNextControl(StojiNaTB, True)
    SkociNaTB.Enabled = True
    ' Moves focus forward over tab stops, searching nested containers and not wrapping round to
    ' the first control.
    NazivForme.SelectNextControl(StojiNaTB, True, True, True, False)
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub Nazad(ByVal StojiNaTB As TextBox)
    ' The previous box is enabled before the current one is disabled and focus moves back, so
    ' focus has an enabled control to land on.
    SkociNaTB = NazivForme.GetNextControl(StojiNaTB, False) 'pamtirmo ovu trotnutu lokaciju
    SkociNaTB.Enabled = True
    StojiNaTB.Enabled = False
    NazivForme.SelectNextControl(StojiNaTB, False, True, True, False)
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub SkokS(ByVal StojiNaTB As TextBox)
    ' Moves focus like Skok, but leaves every Enabled state as it is.
    NazivForme.SelectNextControl(StojiNaTB, True, True, True, False)

  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub NazadS(ByVal StojiNaTB As TextBox)

    ' Moves focus back like Nazad, without enabling or disabling anything.
    NazivForme.SelectNextControl(StojiNaTB, False, True, True, False)
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------
  Public Sub BrisiFormu(ByVal OdPolja As Integer)
    Dim ctr As Control
    Dim i As Integer = 0
    ' Empties every TextBox placed directly on NazivForme whose TabIndex is OdPolja or more; with
    ' OdPolja 3, boxes at 0 to 2 keep their text. Boxes inside panels or group boxes are not in
    ' this Controls list, and the exact-type test passes over subclasses of TextBox.
    For z As Integer = NazivForme.Controls.Count - 1 To 0 Step -1
      ctr = NazivForme.Controls.Item(z)

      If ctr.GetType Is GetType(TextBox) Then
        i += 1
        If ctr.TabIndex >= OdPolja Then
          ctr.Text = ""

        End If
      End If


    Next z

  End Sub
  '-------------------------------------------------------------------------    
  Public Sub ObjekatMag(ByVal Firma As Integer, ByVal Sifra As Integer)
    Dim MT_Mag As New DataTable
    ' Loads the MatRac row for the firm and code. On a hit it sets the location code (also as
    ' Magacin), name, price indicator, konto and type, and Prijava 1; on a miss only Prijava
    ' becomes 0 and the other fields keep their old values.
    strSQL = "SELECT * FROM MatRac WHERE Firma = " & Firma & " AND Sifra = " & Sifra & ""
    Call CitajTabelu(MT_Mag, strSQL, " ")


    BrojRedova = BrojRedovaW
    If BrojRedova <> 0 Then
      vlngSIFRA_RAC = RedW!Sifra
      vstrIME_RAC = RedW!Naziv
      vstrCENA_RAC = RedW!Ind1
      Magacin = RedW!Sifra
      Konto = RedW!Vrac
      TipObjekta = RedW!Tip
      Prijava = 1
    Else
      Prijava = 0
    End If


  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub CitajTabelu(ByVal MyTable As DataTable, ByVal strSql As String, ByVal Par As String)

    ' Runs the query on the shared connection into the caller's table, which is cleared first, and
    ' leaves the row count in BrojRedovaW and the first row in RedW. The eight variants below work
    ' the same way, each with its own adapter and result fields, so reading one table does not
    ' disturb another's current row.
    myAdapter = New OleDbDataAdapter(strSql, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapter)
    ' RefreshSchema makes the builder drop any commands it made before and derive new ones from
    ' this query at the next Update.
    oleCB.RefreshSchema()

    ' Fill adds to the rows already present, so clearing first keeps rows from an earlier query
    ' out of the table.
    MyTable.Clear()
    myAdapter.Fill(MyTable)


    BrojRedovaW = MyTable.Rows.Count
    If BrojRedovaW > 0 Then
      RedW = MyTable.Rows(0)
    End If


  End Sub
  '------------------------------------------------------------------------------

  Public Sub CitajTabelu1(ByVal MyTable1 As DataTable, ByVal sSql As String, ByVal Par As String)

    ' Results go to BrojRedovaW1 and RedW1; FizickiUpis saves through this variant's adapter.
    myAdapter1 = New OleDbDataAdapter(sSql, cnADONet1)

    oleCB = New OleDbCommandBuilder(myAdapter1)
    oleCB.RefreshSchema()
    MyTable1.Clear()
    myAdapter1.Fill(MyTable1)
    BrojRedovaW1 = MyTable1.Rows.Count
    If BrojRedovaW1 > 0 Then
      RedW1 = MyTable1.Rows(0)
    End If

  End Sub
  '-----------------------------------------------------------------------------------------------------------------        

  Public Sub CitajTabelu2(ByVal MyTable2 As DataTable, ByVal sSql As String, ByVal Par As String)


    ' Results go to BrojRedovaW2 and RedW2, so a row from CitajTabelu or CitajTabelu1 stays
    ' current while a further table is read here.
    myAdapter2 = New OleDbDataAdapter(sSql, cnADONet1)

    oleCB = New OleDbCommandBuilder(myAdapter2)
    oleCB.RefreshSchema()
    MyTable2.Clear()
    myAdapter2.Fill(MyTable2)
    BrojRedovaW2 = MyTable2.Rows.Count
    If BrojRedovaW2 > 0 Then
      RedW2 = MyTable2.Rows(0)
    End If

  End Sub
  '--------------------------------------------------------------------------------------------------------------------------
  Public Sub CitajTabeluM(ByVal MyTableM As DataTable, ByVal sSql As String, ByVal Par As String)


    myAdapterM = New OleDbDataAdapter(sSql, cnADONet1)

    oleCB = New OleDbCommandBuilder(myAdapterM)
    oleCB.RefreshSchema()
    MyTableM.Clear()
    myAdapterM.Fill(MyTableM)
    BrojRedovaWM = MyTableM.Rows.Count
    If BrojRedovaWM > 0 Then
      RedWM = MyTableM.Rows(0)
    End If

  End Sub

  '-------------------------------------------------------------------------------------------------   
  Public Sub CitajTabeluC(ByVal MyTableC As DataTable, ByVal sSqlC As String, ByVal Par As String)

    myAdapterC = New OleDbDataAdapter(sSqlC, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapterC)
    oleCB.RefreshSchema()
    MyTableC.Clear()
    myAdapterC.Fill(MyTableC)


    BrojRedovaWc = MyTableC.Rows.Count
    If BrojRedovaWc > 0 Then
      RedWc = MyTableC.Rows(0)
    End If
  End Sub
  '----------------------------------------------------------------------------- 

  Public Sub CitajTabeluK(ByVal MyTableK As DataTable, ByVal sSqlK As String, ByVal Par As String)

    myAdapterK = New OleDbDataAdapter(sSqlK, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapterK)
    oleCB.RefreshSchema()
    MyTableK.Clear()
    myAdapterK.Fill(MyTableK)


    BrojRedovaWK = MyTableK.Rows.Count
    If BrojRedovaWK > 0 Then
      RedWK = MyTableK.Rows(0)
    End If
  End Sub

  '-------------------------------------------------------------------------------------------------   
  Public Sub CitajTabeluL(ByVal MyTableL As DataTable, ByVal sSqlL As String, ByVal Par As String)

    myAdapterL = New OleDbDataAdapter(sSqlL, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapterL)
    oleCB.RefreshSchema()
    MyTableL.Clear()
    myAdapterL.Fill(MyTableL)


    BrojRedovaWL = MyTableL.Rows.Count
    If BrojRedovaWL > 0 Then
      RedWL = MyTableL.Rows(0)
    End If
  End Sub

  '---------------------------------------------------------------------------------------------------------------
  Public Sub CitajTabeluS(ByVal MyTableS As DataTable, ByVal sSqlS As String, ByVal Par As String)

    myAdapterS = New OleDbDataAdapter(sSqlS, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapterS)
    oleCB.RefreshSchema()
    MyTableS.Clear()
    myAdapterS.Fill(MyTableS)


    BrojRedovaWS = MyTableS.Rows.Count
    If BrojRedovaWS > 0 Then
      RedWS = MyTableS.Rows(0)
    End If
  End Sub

  '---------------------------------------------------------------------------------------------------------
  Public Sub CitajTabeluSS(ByVal MyTableSS As DataTable, ByVal sSqlSS As String, ByVal Par As String)

    myAdapterSS = New OleDbDataAdapter(sSqlSS, cnADONet1)
    oleCB = New OleDbCommandBuilder(myAdapterSS)
    oleCB.RefreshSchema()
    MyTableSS.Clear()
    myAdapterSS.Fill(MyTableSS)


    BrojRedovaWSS = MyTableSS.Rows.Count
    If BrojRedovaWSS > 0 Then
      RedWSS = MyTableSS.Rows(0)
    End If
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub FirmaCit()
    Dim MT_Fir As New DataTable
    ' CLng fails on a code that is not a number; KomitentCit and TbCit pass the code through Val
    ' first, which gives 0 instead.
    strSQL = "SELECT * FROM MatFirma WHERE Sifra =" & CLng(strSifra_cit) & ""


    CitajTabelu(MT_Fir, strSQL, " ")


    BrojRedova = BrojRedovaW
    ' On a miss the name field shows the 'does not exist' text; on a hit only the name is taken.
    If BrojRedova < 1 Then
      strNaziv_cit = "Ne postoji !!!"
      booPostoji_cit = False

    Else
      With RedW
        strNaziv_cit = !Naziv
        booPostoji_cit = True
      End With
    End If
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub MagCit(ByVal firma As Integer)

    Dim MT_Mag As New DataTable
    ' The same lookup in MatRac as in ObjekatMag, but it only fills the name and the found flag.
    strSQL = "SELECT * FROM MatRac WHERE Firma  = " & firma & " And Sifra =" & CLng(strSifra_cit) & ""

    CitajTabelu(MT_Mag, strSQL, " ")

    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then
      strNaziv_cit = "Ne postoji !!!"
      booPostoji_cit = False
    Else
      With RedW
        strNaziv_cit = !Naziv
        booPostoji_cit = True
      End With
    End If
  End Sub
  '------------------------------------------------------------------------------------------------------------------------
  Public Sub KasirCit()

    Dim MT_Kas As New DataTable
    ' The password is matched in the query with each apostrophe doubled so that it stays inside
    ' the quotes; on a miss strKasirIme keeps its previous value.
    strSQL = "SELECT * FROM MatKasira WHERE Sifra  = " & vlngKasir & " And Lozinka ='" & Replace(strLozinka, "'", "''") & "'"

    CitajTabelu(MT_Kas, strSQL, " ")

    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then
      booPostoji_cit = False
    Else
      With RedW
        strKasirIme = !ImeIPrezime
        booPostoji_cit = True
      End With
    End If

  End Sub

  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub KomitentCit()

    Dim MT_Kom As New DataTable
    strSQL = "SELECT * FROM MatKomitent WHERE Sifra = " & CLng(Val(strSifra_cit)) & ""

    CitajTabelu(MT_Kom, strSQL, " ")

    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then
      strNaziv_cit = "Ne postoji !!!"
      booPostoji_cit = False
      ' With no such partner, PDV is taken as 'DA', while Mesto and PIB keep earlier values.
      vstrPDV_KOMITENTA = "DA"
    Else
      With RedW
        strNaziv_cit = !Naziv
        booPostoji_cit = True
        strMesto_cit = !Mesto
        vstrPDV_KOMITENTA = !PDV
        strPIB_cit = !PIB
      End With
    End If
  End Sub

  '------------------------------------------------------------------------------------------------------------------------
  Public Sub ArtCit()
    Dim MT_Art As New DataTable

    ' Article codes are text, so the code is quoted with its apostrophes doubled.
    strSQL = "SELECT * FROM KasaCenovnik  WHERE Sifra ='" & Replace(strSifra_cit, "'", "''") & "'"
    CitajTabelu(MT_Art, strSQL, " ")
    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then
      ArtKonto = 0
      strNaziv_cit = "Ne postoji !!!"
      booPostoji_cit = False
    Else
      With RedW
        strNaziv_cit = !Naziv
        booPostoji_cit = True
        vstrJm = !Jm
        vintTb = !Tarifa
        ' The same tariff mapping as in PosaljiNaKasuHCP: with the PDV flag 'DA', tariff 2 becomes
        ' Val(Par8).
        If vstrPDV_FIRME = "DA" Then
          If vintTb = 1 Then vintTb = Val(Par7)
          If vintTb = 2 Then vintTb = Val(Par8)
        Else
          vintTb = 0
        End If

        vCena = !Cena
        ' Konto goes through Val, so a text konto gives its leading digits, or 0.
        ArtKonto = Val(!Konto)
        SifraGrupe = !Grupa
      End With
    End If
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------

  Public Sub TbCit()

    Dim MT_Tb As New DataTable
    ' Reads a tariff and its four tax codes, then looks each code up in MatPoreza and adds the
    ' rates into Zpp: rates 20 and 5 found for two codes give Zpp 25. A code with no MatPoreza row
    ' adds nothing and leaves pp at that index from an earlier call.
    strSQL = "SELECT * FROM MatTb WHERE Sifra = " & CLng(Val(strSifra_cit)) & ""

    CitajTabelu(MT_Tb, strSQL, " ")

    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then
      strNaziv_cit = "Ne postoji !!!"
      booPostoji_cit = False
      vstrPDV_KOMITENTA = "DA"
    Else
      With RedW
        strNaziv_cit = !Naziv
        booPostoji_cit = True
        po(1) = !Por1
        po(2) = !Por2
        po(3) = !Por3
        po(4) = !Por4
        Zpp = 0
        Dim i As Integer
        For i = 1 To 4
          strSQL = "SELECT * FROM MatPoreza WHERE Sifra = " & po(i) & ""
          ' Reusing MT_Tb and RedW works here because the outer With already holds the tariff row
          ' and is not read again after the loop.
          CitajTabelu(MT_Tb, strSQL, " ")
          BrojRedova = BrojRedovaW
          If BrojRedova > 0 Then
            With RedW
              pp(i) = !StopaPoreza
              Zpp = Zpp + pp(i)
            End With
          End If
        Next i

      End With
    End If
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub NazivCit()
    Dim MT_Art As New DataTable

    strSifra2_cit = ""
    ' Looks up by exact name; strSifra2_cit is cleared first, so a miss leaves it empty.
    strSQL = "SELECT * FROM KasaCenovnik  WHERE Naziv ='" & Replace(strSifra_cit, "'", "''") & "'"


    CitajTabelu(MT_Art, strSQL, " ")


    BrojRedova = BrojRedovaW
    If BrojRedova < 1 Then

      booPostoji_cit = False
    Else
      With RedW
        strSifra2_cit = !Sifra
        booPostoji_cit = True
      End With
    End If

  End Sub

  '-------------------------------------------------------------------------------------------------------------------------------------
  Public Sub Najveca(ByVal Tabela As String)
    Dim MT_Najv As New DataTable
    ' MAX always returns one row, so RedW is set even for an empty table; the value is then null
    ' and the proposal starts at 1. A highest number of 57 gives 58. Tabela goes into the query as
    ' given.
    strSQL = "SELECT MAX(BrojRacuna) AS [NajvecaSifra] FROM " & Tabela
    CitajTabelu(MT_Najv, strSQL, " ")
    BrojRedova = BrojRedovaW
    With RedW
      If IsDBNull(!NajvecaSifra) Then
        PredlozenBroj = 1
      Else
        PredlozenBroj = !NajvecaSifra + 1
      End If
    End With
  End Sub

  '---------------------------------------------------------------------------------------------------------------------
  Public Sub NajveciRB(ByVal Tabela As String, ByVal BrDok As Long)
    Dim MT_NajvRB As New DataTable

    ' The same for item numbers inside one document: the next item number of document BrDok, or 1
    ' for a document with no items.
    strSQL = "SELECT MAX(BrojStavke) AS [NajRB] FROM " & Tabela & " WHERE BrojRacuna= " & BrDok & ""

    CitajTabelu(MT_NajvRB, strSQL, " ")

    With RedW
      If IsDBNull(!NajRB) Then
        NajRB = 1
      Else
        NajRB = !NajRB + 1
      End If
    End With
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------------------------

  Public Sub Izgled(ByVal Index As String, ByVal z As Integer)

    ' Rewrites the named control's text with z decimals, 2 to 5; any other z leaves it as it is.
    ' Val reads up to the first character that is not part of a number, with a dot as the decimal
    ' point, so '12.5' with z 3 gives '12.500' where the culture's decimal separator is a dot.
    Dim dec As Double
    dec = Val(NazivForme.Controls(Index).Text)
    If z = 2 Then NazivForme.Controls(Index).Text = Format(Val(NazivForme.Controls(Index).Text), "0.00") 'na 2 decimale
    If z = 3 Then NazivForme.Controls(Index).Text = Format(Val(NazivForme.Controls(Index).Text), "0.000") 'na 3 decimale
    If z = 4 Then NazivForme.Controls(Index).Text = Format(Val(NazivForme.Controls(Index).Text), "0.0000") 'na 4 decimale
    If z = 5 Then NazivForme.Controls(Index).Text = Format(Val(NazivForme.Controls(Index).Text), "0.00000") 'na 5 decimale
  End Sub

  '-----------------------------------------------------------------------------------------------------------------------------------------
  Public Sub danmesgod(ByRef datum As String, ByRef dd As String, ByRef mm As String, ByRef gg As String)
    ' Splits a date string into month and day without a leading zero ('3', not '03') and the last
    ' two digits of the year; the string is read by the current culture's date rules.
    mm = Month(datum)
    dd = DateAndTime.Day(datum)
    gg = Mid(CStr(Year(datum)), 3, 2)
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub FizickiUpis(ByVal MyTable1 As DataTable)
    ' Saves the changes in MyTable1 through myAdapter1, so the table has to have been filled by
    ' CitajTabelu1, with the adapter still from that read. Every catch branch ends with Exit Sub,
    ' so each call tries Update once; the outcome is left in Greska (True only for the first known
    ' error, where a new attempt is meant) and Ispravno (False only for an error that is not an
    ' OleDbException).
    Greska = False ' OVO JE DA HOCE LI POKUSAJ OJE OTPOCETKA
    Ispravno = True
    'Upis u bazu

    Do
      Try

        myAdapter1.Update(MyTable1)
        Exit Do
      Catch myException As System.Data.OleDb.OleDbException
        ' Only the first error in the collection decides the branch, compared by its native code
        ' as text.
        Select Case myException.Errors(0).NativeError.ToString
          Case "-105121349"
            ' The connection is closed and reopened only while Gre is 0; the other branches set
            ' Gre to 9, after which these resets are skipped until Gre is 0 again.
            If Gre = 0 Then
              cnADONet1.Close()
              cnADONet1.Open()
            End If
            MessageBox.Show(Gre.ToString & " " & "Guzva kod upisa u bazu," & "    " & "POKUSAVAM DA PRODJEM, DAJTE ENTER" & Chr(13) & myException.Message, "UPOZORENJE", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            Greska = True
          Case "-68551703"        ' Previse karaktera           
            MessageBox.Show(Gre.ToString & " " & "U nekom polju ima previse znakova " & "  " & "PREKIDAM" & Chr(13) & myException.Message, "UPOZORENJE", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            Greska = False
            Gre = 9 ' ovo je greska i zato ga iskljucujemo
          Case "-72156238"        ' red trenutno zakljucan
            If Gre = 0 Then
              cnADONet1.Close()
              cnADONet1.Open()
            End If
            MsgBox("RED TRENUTNO ZAKLJUCAN, VEROVATNO BAZA SPORA, DAJTE ENTER" & Chr(13) & myException.Message, MsgBoxStyle.OkOnly, "OBAVESTENJE")
            Greska = False
            Gre = 9 ' ovo je greska i zato ga iskljucujemo
          Case Else
            MessageBox.Show(Gre.ToString & myException.Errors(0).NativeError.ToString & Chr(13) & "NEOBICNA POJAVA , IZADJITE IZ PROGRAMA PA PONOVO UDJITE, AKO NE POMOGNE, ONDA NEKA SVI U MEZI ZATVORE PROGRAM PA VI POKUSAJTE" & Chr(13) & myException.Message, "UPOZORENJE", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            Greska = False
            Gre = 9 ' ovo je greska i zato ga iskljucujemo
        End Select
        Exit Sub
      Catch

        ' Any exception other than OleDbException lands here; Err.Description carries its message.
        MessageBox.Show(Err.Description, "GRESKA, zaustavljam program, zabelezite gde je i koja greska", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
        Ispravno = False
        Exit Sub
      Finally
      End Try

    Loop
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------
  Public Function DuzinaPoljaTabele(ByVal Tabela As String, ByVal NazivPolja As String) As Integer
    ' Returns the declared size of one column, read from the schema of a SELECT * over the table:
    ' item 0 of each schema row is the column name and item 2 its size. Names are compared
    ' exactly, case included, and no match gives 0; the reader's rows are never read.
    Dim cmdOLE_DB As New OleDbCommand
    cmdOLE_DB.Connection = cnADONet1
    cmdOLE_DB.CommandText = "SELECT * FROM " & Tabela
    Dim row As DataRow
    Dim odr As OleDbDataReader = cmdOLE_DB.ExecuteReader(CommandBehavior.KeyInfo)
    DuzinaPoljaTabele = 0
    Dim tblSema As DataTable = odr.GetSchemaTable()
    For Each row In tblSema.Rows
      If row.Item(0).ToString = NazivPolja Then
        DuzinaPoljaTabele = Val(row.Item(2))

      End If
    Next
    odr.Close()
    tblSema.Reset()
    cmdOLE_DB.Dispose()
  End Function
  '------------------------------------------------------------------------------

  Function ReceiveSerialData() As String
    ' Receive strings from a serial port.
    Dim Incoming As String
    Dim Returnstring As String = ""
    ' Opens COM1 with default settings for this call only. ReadLine waits up to ten seconds for a
    ' full line; when none comes, the sender has stopped and the reading ends.
    Using com1 As IO.Ports.SerialPort = My.Computer.Ports.OpenSerialPort("COM1")
      com1.ReadTimeout = 10000
      Do
        Try
          Incoming = com1.ReadLine()
        Catch ex As TimeoutException
          Incoming = Nothing
        End Try
        If Incoming Is Nothing Then
          Exit Do
        Else
          Returnstring &= Incoming & vbCrLf
        End If
      Loop
    End Using
    Return Returnstring
  End Function


  '------------------------------------------------------------------------------
  Sub SendSerialData(ByVal data As String)
    ' Send strings to a serial port.
    Using com1 As IO.Ports.SerialPort = My.Computer.Ports.OpenSerialPort("COM1")
      ' WriteLine adds the port's NewLine after the data; the port is opened and closed again on
      ' every call.
      com1.WriteLine(data)
    End Using
  End Sub

  '---------------------------------------------------------------------------------------------------
  Public Sub OleDbError(ByVal exception As OleDbException)
    ' Shows one message box per error in the exception, with its message, native code, source and
    ' SQL state.
    For i As Integer = 0 To exception.Errors.Count - 1
      MessageBox.Show("Index #" & i.ToString() & Chr(13) & _
                   "Message: " & exception.Errors(i).Message & Chr(13) & _
                   "Native: " & exception.Errors(i).NativeError.ToString() & Chr(13) & _
                   "Source: " & exception.Errors(i).Source & Chr(13) & _
                   "SQL: " & exception.Errors(i).SQLState & Chr(13))

    Next i
  End Sub
  '---------------------------------------------------------------------------------------------------
  Public Function GetUserLocaleInfo(ByVal dwLocaleID As Integer, ByVal dwLCType As Integer) As String
    ' The first call, with an empty buffer, returns the length needed including the closing null;
    ' the second fills a buffer of that many spaces, and the null is cut off, so a need of 11
    ' gives 10 characters. The result is also kept in StariFormatDatuma. On failure the 0 from the
    ' API comes back as '0'.
    Dim lpLCDataVar As String
    Dim Position As Integer
    lpLCDataVar = ""

    Position = GetLocaleInfo(dwLocaleID, dwLCType, lpLCDataVar, Len(lpLCDataVar))
    If Position <> 0 Then
      lpLCDataVar = Space$(Position)
      Position = GetLocaleInfo(dwLocaleID, dwLCType, lpLCDataVar, Len(lpLCDataVar))
      If Position <> 0 Then
        GetUserLocaleInfo = Left$(lpLCDataVar, Position - 1)
        StariFormatDatuma = GetUserLocaleInfo
        Exit Function
      End If
    End If

    GetUserLocaleInfo = Position
  End Function


  '-------------------------------------------------------------------------------------------------------------------------------------------

  Public Sub MinMaxForma(ByVal KojaForma As Form)

    ' Minimizing KojaForma hides every other open form, and a Normal state shows all of them
    ' again; Maximized changes nothing. Forms are matched by Name, so another form with the same
    ' Name is not hidden.
    If KojaForma.WindowState = FormWindowState.Minimized Then
      For Each vForm As Form In Application.OpenForms
        If vForm.Name <> KojaForma.Name Then
          vForm.Visible = False
        End If
      Next vForm
    Else
      If KojaForma.WindowState = FormWindowState.Normal Then
        For Each vForm As Form In Application.OpenForms
          vForm.Visible = True

        Next vForm
      End If
    End If
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub CloseMinForma(ByVal KojaForma As Form)
    ' Restores a minimized form first, so MinMaxForma then sees Normal and shows every form it had
    ' hidden.
    If KojaForma.WindowState = FormWindowState.Minimized Then
      KojaForma.WindowState = FormWindowState.Normal
      MinMaxForma(KojaForma)
    End If

  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Disposes a closed form. A dialog is disposed once ShowDialog has let its window go: one that closes itself
  ''' as it opens (in its Load or on its first focus) closes inside Mono's ShowDialog before the modal loop takes
  ''' its window, and disposed there it would end the program.
  ''' </summary>
  Public Sub DisposeForma(ByVal KojaForma As Form)
    ' Modal is True while the form runs under ShowDialog; only then is disposal put off until its
    ' handle is destroyed.
    If KojaForma.Modal Then
      AddHandler KojaForma.HandleDestroyed, Sub() KojaForma.BeginInvoke(New MethodInvoker(AddressOf KojaForma.Dispose))
    Else
      KojaForma.Dispose()
    End If
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------

  Public Sub TRAZI1(ByVal e As System.EventArgs, ByVal TekstBox As String, ByVal Konto As String)


    ' Sets the shared strSQL, sort column and FirmaDod for the grid dialog and opens it modally;
    ' IzabranaSifra is cleared first, so it stays empty unless the dialog sets it. Case K lists
    ' partners with their balance, Dug minus Pot, for one firm and konto; case A lists articles
    ' with stock, Ulaz minus Izlaz, for the firm, the current location vlngSIFRA_RAC and the
    ' konto. Konto here is the parameter, not the module field; any other key does nothing.
    Select Case TekstBox
      Case "K"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = ""
        strSQL = "SELECT MatKomitent.Sifra, MatKomitent.Naziv, MatKomitent.Mesto, [Dug]-[Pot] AS Saldo  " & _
        "FROM FaStanje INNER JOIN MatKomitent ON FaStanje.SifAnal = MatKomitent.Sifra " & _
         " WHERE (((FaStanje.Firma)=" & vlngSIFRA_FIRME & ") AND ((FaStanje.Konto)='" & Konto & "')) "
        frmGridF1.ShowDialog()


      Case "A"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = vlngSifarnik
        strSQL = " SELECT MatArtikla.Sifra, MatArtikla.Naziv, MatArtikla.Jm, [Ulaz]-[Izlaz] AS Stanje " & _
          "FROM RobCene INNER JOIN MatArtikla ON (RobCene.Sifarnik = MatArtikla.Firma) AND (RobCene.SifArtikla = MatArtikla.Sifra) " & _
           " WHERE (((RobCene.Firma)= " & vlngSIFRA_FIRME & ") AND ((RobCene.Magacin)= " & vlngSIFRA_RAC & ") AND ((RobCene.Konto)='" & Konto & "')) "

        frmGridF1.ShowDialog()
    End Select
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub TRAZI2(ByVal KogaTrazim As String)

    ' The same pattern with frmGridF2 and plain code lists from MatRac, MatVp, MatVd, MatKomitent,
    ' MatKonto and MatArtikla. Only FirmaDod differs: the firm for Rac, vlngSifarnik for A, the
    ' fixed 99999999 for Kon, and empty otherwise; no WHERE is added here.
    Select Case KogaTrazim
      Case "Rac"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = vlngSIFRA_FIRME
        strSQL = "SELECT Sifra, Naziv, VRac FROM MatRac"
        frmGridF2.ShowDialog()
      Case "Vp"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = ""
        strSQL = "SELECT Sifra, Naziv FROM MatVp"
        frmGridF2.ShowDialog()
      Case "Vd"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = ""
        strSQL = "SELECT Sifra, Naziv FROM MatVd"
        frmGridF2.ShowDialog()

      Case "K"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = ""
        strSQL = "SELECT Sifra, Naziv FROM MatKomitent"
        frmGridF2.ShowDialog()

      Case "Kon"
        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = 99999999
        strSQL = "SELECT Sifra, Naziv FROM MatKonto"
        frmGridF2.ShowDialog()

      Case "A"

        IzabranaSifra = ""
        strRedosled = "Naziv"
        FirmaDod = vlngSifarnik
        strSQL = "SELECT Sifra, Naziv, Jm FROM MatArtikla"
        frmGridF2.ShowDialog()
    End Select
  End Sub

  '-------------------------------------------------------------------------------------------------------------------------------------------

  Public Sub HCPKomandaSTANJE_KASE()
    '-------------------------------------------------------------------------------------------------------------------------------------------
    Pisac = File.CreateText("\EVRILIX\HCPKOM.xml")
    ' Writes a one-command file, copies it into vPutKa under a name made from the current time,
    ' then has KomandaCitaj wait for registar_state.XML in vPutIz; this reply is neither converted
    ' nor deleted. The shared Pisac is replaced, so no receipt file may be open at the time.
    Pisac.WriteLine("<?xml version='1.0' encoding='UTF-8' standalone='yes'?>")
    Pisac.WriteLine("<KOMANDE>")
    Pisac.WriteLine("  <DATA CMD='STANJE_KASE'/>")
    Pisac.WriteLine("</KOMANDE>")
    Pisac.Close()
    File.Copy("\EVRILIX\HCPKOM.xml", vPutKa & "\KOM_" & Format(Now, "hhmmss") & ".XML", True)
    PutKomande = vPutIz & "\registar_state.XML"
    KomandaCitaj(PutKomande, "STANJE_KASE")
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub HCPKomandaBROJ_RACUNA()
    '-------------------------------------------------------------------------------------------------------------------------------------------
    Pisac = File.CreateText("\EVRILIX\HCPKOM.xml")
    ' Sends a USER_COMMAND with a fixed byte and value, then waits for user_command_reply.xml,
    ' which KomandaCitaj turns into BrojFiskalnogIsecka and deletes.
    Pisac.WriteLine("<?xml version='1.0' encoding='UTF-8' standalone='yes'?>")
    Pisac.WriteLine("<KOMANDE>")
    Pisac.WriteLine("  <DATA CMD='USER_COMMAND' COMMAND_BYTE='9'>")
    Pisac.WriteLine("   <COMMAND_DATA LENGTH='4' VALUE='1005684' />")
    Pisac.WriteLine("  </DATA>")
    Pisac.WriteLine("</KOMANDE>")
    Pisac.Close()
    File.Copy("\EVRILIX\HCPKOM.xml", vPutKa & "\KOM_" & Format(Now, "hhmmss") & ".XML", True)
    PutKomande = vPutIz & "\user_command_reply.xml"
    KomandaCitaj(PutKomande, "BROJ_RACUNA")
  End Sub


  '--------------------------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub KomandaCitaj(ByVal Put As String, ByVal Komanda As String)
    Dim jus, drugi, treci, cetvrti As Integer

    ' Polls for the reply file up to eleven times, 199 ms apart, about 2.2 seconds in all; setting
    ' i to 10 ends the loop once the file has been read.
    For i As Integer = 0 To 10
      Thread.Sleep(199)
      If File.Exists(Put) = True Then
        i = 10
        Try
          Dim sr As StreamReader = New StreamReader(Put)
          SadrazajKomande = ""
          Dim BrojacLinija As Integer = 0
          Do

            Linija = sr.ReadLine

            ' Only the lines counted 6 to 9 from 0 are kept, and of each the text from character
            ' 15 up to the last 4 characters: a 22-character line gives characters 15 to 18.
            If BrojacLinija > 5 And BrojacLinija < 10 Then
              If BrojacLinija = 6 Then SadrazajKomande = Mid(Linija, 15, Len(Linija) - 4 - 14)
              If BrojacLinija = 7 Then SadrazajKomande1 = Mid(Linija, 15, Len(Linija) - 4 - 14)
              If BrojacLinija = 8 Then SadrazajKomande2 = Mid(Linija, 15, Len(Linija) - 4 - 14)
              If BrojacLinija = 9 Then SadrazajKomande3 = Mid(Linija, 15, Len(Linija) - 4 - 14)
            End If


            BrojacLinija += 1
          Loop While sr.EndOfStream = False

          sr.Close()

        Catch e As ApplicationException
        End Try
        ' Only ApplicationException is caught above, so an I/O error while opening or reading
        ' passes to the caller.
        If Komanda = "BROJ_RACUNA" Then
          jus = Val(SadrazajKomande)
          drugi = Val(SadrazajKomande1)
          treci = Val(SadrazajKomande2)
          cetvrti = Val(SadrazajKomande3)
          ' The four values are the bytes of one number, lowest first: 57, 1, 0 and 0 give 57 +
          ' 256 = 313. The reply file is then deleted so the next command cannot read it again.
          BrojFiskalnogIsecka = jus + (drugi * 256) + (treci * 65536) + (cetvrti * 16777216)
          File.Delete(Put)

        End If

      Else
        ' For this command each try that finds no file sets the number to 0, so a reply that never
        ' comes leaves 0.
        If Komanda = "BROJ_RACUNA" Then
          BrojFiskalnogIsecka = 0
        End If
      End If
    Next i

  End Sub
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Public Function DaLiPostojiTabela(ByVal NazivTabela As String) As Boolean
    Dim tblTable As DataTable
    ' empty(3) declares four entries, for catalog, schema, table name and table type; only the
    ' table name is set, so any object of that name listed under Tables counts, whatever its type.
    Dim empty(3) As String

    DaLiPostojiTabela = False
    empty(2) = NazivTabela
    tblTable = cnADONet1.GetSchema("Tables", empty)
    Select Case tblTable.Rows.Count
      Case 0
        DaLiPostojiTabela = False
      Case Else
        DaLiPostojiTabela = True
    End Select
  End Function
  '---------------------------------------------------------------------------------------------------------------------------------------
  Public Sub PraviTabeluKasaParametri2()
    mySelectComand.CommandType = System.Data.CommandType.Text
    ' Creates KasaParametri2 with an integer key and 23 compressed text columns, P201 to P223; Jet
    ' rejects the statement when the table already exists, which DaLiPostojiTabela can check
    ' first. The count returned goes into Razno.
    mySelectComand.CommandText = "CREATE TABLE KasaParametri2 " & _
     " ([RedniBroj] int NOT NULL PRIMARY KEY, " & _
     "[P201] TEXT(255) WITH COMP, [P202] TEXT(255) WITH COMP, [P203] TEXT(255) WITH COMP, [P204] TEXT(255) WITH COMP, [P205] TEXT(255) WITH COMP, [P206] TEXT(255) WITH COMP, [P207] TEXT(255) WITH COMP, [P208] TEXT(255) WITH COMP, [P209] TEXT(255) WITH COMP, [P210] TEXT(255) WITH COMP, " & _
      "[P211] TEXT(255) WITH COMP, [P212] TEXT(255) WITH COMP, [P213] TEXT(255) WITH COMP, [P214] TEXT(255) WITH COMP, [P215] TEXT(255) WITH COMP, [P216] TEXT(255) WITH COMP, [P217] TEXT(255) WITH COMP, [P218] TEXT(255) WITH COMP, [P219] TEXT(255) WITH COMP, [P220] TEXT(255) WITH COMP, " & _
      "[P221] TEXT(255) WITH COMP, [P222] TEXT(255) WITH COMP, [P223] TEXT(255) WITH COMP)"


    mySelectComand.Connection = cnADONet1
    Razno = mySelectComand.ExecuteNonQuery()


  End Sub
  '------------------------------------------------------------------------------------------------------------------------------------------------
  Public Function DaLiJeStartovanLink() As Boolean
    ' True when any process named as in Par3 is running; GetProcessesByName takes the name without
    ' its extension.
    If Not Diagnostics.Process.GetProcessesByName(Par3).Length = 0 Then
      DaLiJeStartovanLink = True
    Else
      DaLiJeStartovanLink = False
    End If
  End Function

  '-----------------------------------------------------------------------------------------------------------------------------------------

  Public Sub RekonstrukcijaBaze(ByVal putStara As String, ByVal putNova As String)
    ' The connection is closed first because compaction needs the file free. The backup copy drops
    ' the last four characters of the name, such as '.mdb', and appends '_' and the current time
    ' as yyyyMMddhhmmss, with no extension. OtvoriBazu then sets the connection string again and
    ' opens putD, not putStara.
    cnADONet1.Close()
    cnADONet1.Dispose()
    File.Copy(putStara, Mid(putStara, 1, Len(putStara) - 4) & "_" & Format(Now, "yyyyMMddhhmmss"))
    PrviPokusajPopravke(putStara, putNova)
    OtvoriBazu()

  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub PrviPokusajPopravke(ByVal Stara As String, ByVal Nova As String)

    Dim dbe As Object
    Try
      ' Compacts Stara into Nova with the DAO engine, then deletes Stara and renames Nova to its
      ' name, so the path stays the same. A failure shows a message and passes on to the second
      ' attempt, and that one to the third; each does the same delete and rename on success.
      dbe = CreateObject("DAO.DBEngine.36")
      dbe.CompactDatabase(Stara, Nova)
      dbe = Nothing
      Kill(Stara)
      Rename(Nova, Stara)

    Catch ex As Exception
      MsgBox("Probacu u drugom koraku da rekontstuisem " & ex.Message, MsgBoxStyle.OkOnly, "Jet OLEDB.4.O")
      DrugiPokusajPopravke(Stara, Nova)
    End Try
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub DrugiPokusajPopravke(ByVal Stara As String, ByVal Nova As String)
    Dim dbe As Object
    Try

      ' The second attempt compacts through JRO with the ACE provider, naming both files in
      ' connection strings.
      dbe = CreateObject("JRO.JetEngine")

      dbe.CompactDatabase("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Stara & ";Jet OLEDB:Engine Type=5", "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Nova & ";Jet OLEDB:Engine Type=5")
      Kill(Stara)
      Rename(Nova, Stara)
    Catch ex As Exception

      MsgBox("Probacu u trecem koraku da rekontstuisem " & ex.Message, MsgBoxStyle.OkOnly, "GRESKA !")
      TreciPokusajPopravke(Stara, Nova)
    End Try
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub TreciPokusajPopravke(ByVal Stara As String, ByVal Nova As String)
    Dim dbe As Object
    Dim uString As String

    Try

      ' The third attempt uses JRO with the Jet 4 provider; if it fails too, only a message is
      ' shown.
      dbe = CreateObject("JRO.JetEngine")
      uString = dbe.ToString
      dbe.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Stara & ";Jet OLEDB:Engine Type=5", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Nova & ";Jet OLEDB:Engine Type=5")
      Kill(Stara)
      Rename(Nova, Stara)
    Catch ex3 As Exception
      MsgBox("NIJE USPELA POPRAVKA " & ex3.Message, MsgBoxStyle.OkOnly, "Jet OLEDB.4.O")
    End Try
  End Sub
  '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
End Module
