' Keeps one cash-register bill in the KasaRacunRadni table and drives a fiscal printer or display
' through files. On the first focus of T1 it looks for files left by the printer link, asks the
' cashier about them, then either passes on or drops any bill rows left from an earlier run and
' starts a new bill number. Each confirmed quantity adds a row through myAdapter1, and myTable1,
' BrojRedova and Svega are kept in step with it. Escape on T1 takes payment, appends control rows,
' hands all but the last row to PisiArt and waits on frmCeka before the working rows are deleted.
Imports System.Data.SqlClient
''' <summary>
''' T1_KeyDown serves Enter, Escape and the function keys for all four text boxes. StojiNaTB is set
''' on each Enter and KeyDown, and it tells the shared handlers which box is active. vTipKase
''' selects the device branch (FP550, FP550V7, GP550, COLIBRI, FAVORITE or HCPKasa) wherever printer
''' files are read or written.
''' </summary>
Public Class frmOsnovna

    ''' <summary>
    ''' myTable1 holds the working rows of the current bill as loaded by CitajPromene. Rows are
    ''' added to it and deleted from it, then saved with myAdapter1.Update, and TekuciRed indexes
    ''' into it when an item is removed. myTable2 only feeds the grid, and myTableP is read by
    ''' CitajParametre.
    ''' </summary>
    Private myTable1 As New DataTable
    Private myTable2 As New DataTable
    Private myTable3 As New DataTable
    Private myTableP As New DataTable
    Dim Red1 As DataRow
    Dim gSQL, gSQL2, gSQL3, gSQLP As String
    Dim prvaSirina, LokCMDZatvoriX, LokCMDZatvoriY, progress As Integer
    Dim broj As Integer = 0
    ''' <summary>
    ''' BrojRedova follows myTable1.Rows.Count and gates the item limit, the Escape action and the
    ''' help text. TekuciRed is the row picked for deletion, or the last grid row after NalogGrid.
    ''' </summary>
    Dim BrojRedova, TekuciRed As Integer
    Dim Selektovano As Boolean
    Dim NazivArtikla As String
    ''' <summary>
    ''' Svega is the running bill total: each written item adds its Vrednost, a deleted item
    ''' subtracts it, and it goes back to 0 on a new bill or after payment.
    ''' </summary>
    Dim Iznos, IznosPrePopusta, CenaNova, PopustIznos, PopustProcenat, Svega As Double
    ''' <summary>
    ''' NajRB1, Kolona1, Kolona3 and Kolona4 are set by UpisiPlacanje just before each UpisiOstalo
    ''' call and become BrojStavke, SifraArtikla, NazivArtikla and Cena of the control row.
    ''' </summary>
    Dim NajRB1 As Integer
    Dim Kolona1, Kolona3 As String
    Dim Kolona4 As Double
    ''' <summary>
    ''' Device-specific text for price and quantity, rebuilt for every row in SaljiNaStampac; an
    ''' empty string means the value was zero.
    ''' </summary>
    Dim FCena, FKolicina, FPopust As String
    Dim BrisanIznos As Double
    ''' <summary>
    ''' IndikatorPetlje lets CitajPromene recover a leftover bill only once. DaLiCitati and
    ''' DaLiCitati2 keep the startup checks in T1_GotFocus to the first pass.
    ''' </summary>
    Dim IndikatorPetlje, DaLiCitati, DaLiCitati2 As Boolean
    Private Naslova As String
    ''' <summary>
    ''' Pomoc1 is shown while the bill is empty and Pomoc3 once it has items; Pomoc2 adds the
    ''' T2-only keys and Pomoc4 the delete keys.
    ''' </summary>
    Private Pomoc1 As String = "ESC=Kraj,  F2=Nadji artikal, F8=Novi artikal, F9=Racun, F6=Zadaj FB, Ctrl+F7=Vrati "
    Private Pomoc2 As String = " F3=Deblokiraj cenu, F4=Deblokiraj popust"
    Private Pomoc3 As String = "ESC=PLATI,  F2=Nadji artikal, F8=Novi artikal, F9=Racun , F6=Zadaj FB, F7=Odlozi, Ctrl+F7=Vrati"
    Private Pomoc4 As String = " , F5=Brsi sve, F11/Selektuj=Brisi stavku "
    ''' <summary>
    ''' Set True by IzbrisiZaostala only when ABC_001.OK was found at startup; CitajPromene reads it
    ''' to decide what happens to a leftover bill.
    ''' </summary>
    Dim PotvrdaDaJeOdstampano As Boolean
    Dim SamoJednom As Boolean
    Dim DodatakNalovu As String
    ''' <summary>
    ''' BrojFiska of the leftover row, compared with NadjiBrojFiskalnog() during recovery.
    ''' </summary>
    Dim BrojFiskalnogUKasaRacunRadniKodGreske As Integer
    Dim BriseSeArtikal As String
    Dim DatoReturn As Boolean
    Dim PrviPut As Boolean
    ''' <summary>
    ''' Holds the startup answer. It is assigned only when a leftover file exists, so otherwise it
    ''' keeps its initial value, which is not No.
    ''' </summary>
    Dim ODG As MsgBoxResult
    ''' <summary>
    ''' Set after a failed leftover bill so the next slip number is raised one extra.
    ''' </summary>
    Dim BrojFisPosleGreske As Boolean
    Dim DupliSaRazlicitomCenom As Boolean

    ''' <summary>
    ''' Closes the form at once when NijeOdgovarajucaGodina returns False. Otherwise it resets the
    ''' one-shot flags so T1_GotFocus runs its startup checks on the first focus only. The grid
    ''' starts disabled; only F11 enables it for picking a row to delete.
    ''' </summary>
    Private Sub frmOsnovna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If NijeOdgovarajucaGodina = False Then
            MsgBox("NISTE U TEKUCOJ GODINI", MsgBoxStyle.Exclamation, "PRIJAVITE SE ISPRAVNO")
            Me.Close()
            Exit Sub
        End If

        PotvrdaDaJeOdstampano = False
        SamoJednom = True
        PrviPut = True
        BrojFiskalnogIsecka = 0
        BrojFisPosleGreske = False
        DodatakNalovu = ""
        DataGridView1.Enabled = False
        DataGridView1.BackgroundColor = Color.Lavender
        DatoReturn = False
        Selektovano = False
        Me.Cursor = Cursors.Hand
        DaLiCitati = True
        DaLiCitati2 = True
        lblPomoc.Text = Pomoc1
        IndikatorPetlje = True


    End Sub

    ''' <summary>
    ''' Runs on every activation, including the return from each dialog. It sets vTabela, which
    ''' UpisiZapis passes to NajveciRB, and refreshes the title with the current time.
    ''' </summary>
    Private Sub frmOsnovna_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        NazivForme = Me
        vTabela = "KasaRacunRadni"
        Naslov()


    End Sub

    ''' <summary>
    ''' Startup runs here rather than in Load, and PrviPut keeps it to the first time T1 gets focus.
    ''' </summary>
    Private Sub T1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.GotFocus

        If PrviPut = True Then
            PrviPut = False
            If DaLiJeStartovanLink() = False Then MsgBox("Nije startovan LINK PREKIDAM RAD") : Me.Close() : Exit Sub
            If DaLiCitati = True Then
                ' ProveraZaostalihOdgovora must run before IzbrisiZaostala, because
                ' IzbrisiZaostala deletes the very files it checks. IzbrisiZaostala in turn sets
                ' PotvrdaDaJeOdstampano, which InicirajRacun reads through CitajPromene.
                Najveca("KasaRacun")
                ProveraZaostalihOdgovora()
                ' A No answer, given for a leftover file, closes the form before anything is
                ' deleted.
                If ODG = MsgBoxResult.No Then Me.Close() : Exit Sub
            End If
            If SamoJednom = True Then IzbrisiZaostala()
            If DaLiCitati2 = True Then InicirajRacun() : Naslov()
            DaLiCitati = False
            DaLiCitati2 = False
            SamoJednom = False
        End If

    End Sub
    ''' <summary>
    ''' Looks for files a previous run may have left with the printer link. When one exists, it
    ''' beeps three times and asks a Yes/No question whose answer goes to ODG. File names are built
    ''' from PredlozenBroj as it stands after Najveca: for 42, the COLIBRI/FAVORITE file is
    ''' 00042.BON and the HCPKasa file is RAC_000042.XML.
    ''' </summary>
    Private Sub ProveraZaostalihOdgovora()

        ' Cleared here as well, so this check cannot run a second time.
        DaLiCitati = False
        Dim Ind As Boolean
        If vTipKase = "FP550" Or vTipKase = "FP550V7" Or vTipKase = "GP550" Then
            Ind = (IO.File.Exists(vPutIz & "\ABC_001.OK") Or IO.File.Exists(vPutIz & "\COMM.ERR") Or IO.File.Exists(vPutIz & "\NOPAPER.ERR"))
            If Ind = True Then
                System.Console.Beep()
                System.Console.Beep()
                System.Console.Beep()
                ODG = MsgBox("Da li JE ODSTAMPAN FISKALNI ISECAK NA KOJEM JE BIO ZASTOJ ?", MsgBoxStyle.YesNo Or MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "STARTUJTE LINK i SACEKAJTE DA SE ODSTAMA")
            End If
        End If
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            If IO.File.Exists(vPutKa & "\" & Format(PredlozenBroj, "00000") & ".BON") Then
                System.Console.Beep()
                System.Console.Beep()
                System.Console.Beep()
                ODG = MsgBox("DA LI STE STARTOVALI POSLINK ? AKO NISTE DAJTE No", MsgBoxStyle.YesNo Or MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, " PROVERI POSLINK ")
            End If
        End If
        If vTipKase = "HCPKasa" Then
            If IO.File.Exists(vPutKa & "\RAC_" & Format(PredlozenBroj, "000000") & ".XML") Then
                System.Console.Beep()
                System.Console.Beep()
                System.Console.Beep()
                ODG = MsgBox("DA LI STE STARTOVALI LINK ? AKO NISTE DAJTE No", MsgBoxStyle.YesNo Or MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, " PROVERI POSLINK ")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Removes the leftover link files and records in PotvrdaDaJeOdstampano what they imply.
    ''' ABC_001.OK from the FP550 family sets it True; a leftover .BON or RAC_ .XML for the current
    ''' PredlozenBroj sets it False. COMM.ERR and NOPAPER.ERR are deleted without touching the flag.
    ''' </summary>
    Private Sub IzbrisiZaostala()

        SamoJednom = False
        Dim Ind1 As Boolean
        If vTipKase = "FP550" Or vTipKase = "FP550V7" Or vTipKase = "GP550" Then
            Ind1 = IO.File.Exists(vPutIz & "\ABC_001.OK")
            If Ind1 = True Then
                ' Only FP550 and GP550 keep a copy of the reply in \EVRILIX before it is deleted;
                ' FP550V7 only deletes it.
                If vTipKase = "FP550" Or vTipKase = "GP550" Then
                    IO.File.Copy((vPutIz & "\ABC_001.OK"), "\EVRILIX\ABC_001.OK", True)
                End If
                Threading.Thread.Sleep(500)
                IO.File.Delete(vPutIz & "\ABC_001.OK")
                PotvrdaDaJeOdstampano = True
            End If
            If IO.File.Exists(vPutIz & "\COMM.ERR") Then
                Threading.Thread.Sleep(500)
                IO.File.Delete(vPutIz & "\COMM.ERR")
            End If
            If IO.File.Exists(vPutIz & "\NOPAPER.ERR") Then
                Threading.Thread.Sleep(500)
                IO.File.Delete(vPutIz & "\NOPAPER.ERR")
            End If
        End If
        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
            Ind1 = IO.File.Exists(vPutKa & "\" & Format(PredlozenBroj, "00000") & ".BON")
            If Ind1 = True Then
                Threading.Thread.Sleep(500)
                IO.File.Delete(vPutKa & "\" & Format(PredlozenBroj, "00000") & ".BON")
                PotvrdaDaJeOdstampano = False
            End If
        End If
        If vTipKase = "HCPKasa" Then
            Ind1 = IO.File.Exists(vPutKa & "\RAC_" & Format(PredlozenBroj, "000000") & ".XML")
            If Ind1 = True Then
                Threading.Thread.Sleep(500)
                IO.File.Delete(vPutKa & "\RAC_" & Format(PredlozenBroj, "000000") & ".XML")
                PotvrdaDaJeOdstampano = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' StojiNaTB and ImePolja are set before the key is examined, so every branch below knows which
    ''' box the key came from.
    ''' </summary>
    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
      Handles T1.KeyDown, T3.KeyDown, T2.KeyDown, T4.KeyDown
        StojiNaTB = CType(sender, TextBox)
        ImePolja = StojiNaTB.Name
        Dim Ulaz, gSQL, Poruka As String
        Dim pom As Double

        Select Case e.KeyCode
            Case Keys.Enter
                Select Case ImePolja
                    Case "T1"
                        T4.Text = ""
                        If DaLiJeStartovanLink() = False Then Label10.Visible = True Else Label10.Visible = False
                        DataGridView1.Enabled = False
                        DataGridView1.BackgroundColor = Color.Lavender
                        ' The limit is checked before a new item. With Par2 = 30, once 29 rows
                        ' exist the next item is refused, while UpisiZapis already warns from the
                        ' 26th row on.
                        If BrojRedova > Par2 - 2 Then
                            MsgBox("UNELI STE MAKSIMALAN BROJ STAVKI, STAMPAJTE RACUN", MsgBoxStyle.OkOnly, "UPOZORENJE")
                            T1.Focus()
                            Exit Sub
                        End If
                        StojiNaTB.Text = Trim(StojiNaTB.Text)
                        If Len(StojiNaTB.Text) = 0 Then
                            StojiNaTB.Focus()
                        End If
                        ' ArtCit gets the code through strSifra_cit. Afterwards booPostoji_cit,
                        ' strNaziv_cit and vCena are read as its result, and vCena remains the
                        ' list price that the T3, T4 and UpisiZapis discount math compares
                        ' against.
                        strSifra_cit = StojiNaTB.Text
                        ArtCit()
                        If booPostoji_cit = True Then
                            NazivArtikla = strNaziv_cit
                            lblNaziv.Text = strNaziv_cit
                            T3.Text = Format(vCena, "0.00")
                            Skok(StojiNaTB)
                        Else
                            lblNaziv.Text = "****************************************"
                            System.Console.Beep()
                            System.Console.Beep()
                            System.Console.Beep()
                            ' An unknown code shows stars in lblNaziv and reselects T1's text so
                            ' it can be typed over.
                            T1_Enter(T1, Nothing)
                        End If
                    Case "T2"
                        T2.Text = Trim(T2.Text)
                        ' The quantity must be non-zero, at most 99999 and at most five characters
                        ' after trimming: 1.000 and 12.5 pass, while 0 and 123456 are cleared. A
                        ' negative value such as -2 is not caught here.
                        If Val(StojiNaTB.Text) = 0 Or Val(StojiNaTB.Text) > 99999 Or Len(T2.Text) > 5 Then
                            System.Console.Beep()
                            StojiNaTB.Text = ""
                            StojiNaTB.Focus()
                            Exit Sub
                        End If

                        If vTipKase = "FP550V7" Or vTipKase = "COLIBRI" Then
                            If Len(T2.Text) > 5 Then Exit Sub '57584
                        End If
                        ' For FP550 and GP550 ProveriDuple is skipped, so the flag keeps its
                        ' initial False and the same code may be entered at different prices.
                        If vTipKase = "FP550" Or vTipKase = "GP550" Then '57584
                        Else '57584
                            ProveriDuple()
                        End If '57584
                        If DupliSaRazlicitomCenom = True Then
                            MsgBox("Ovaj artikal vec postoji sa drugom cenom", MsgBoxStyle.OkOnly, "NIJE DOZVOLJENO!!!")
                            T4.Text = ""
                            Nazad(StojiNaTB)
                            Exit Sub
                        End If

                        ' UpisiZapis saves the row before the display files are written, and both
                        ' run before BrisiFormu clears the boxes whose text they use.
                        UpisiZapis()

                        If vTipKase = "FP550V7" Then
                            ' Writes a two-line display command to \EVRILIX\CMD.TXT and copies it
                            ' over CMD_001.TXT in vPutKOMANDI. Quantity 2 at price 1234.5 gives a
                            ' second line of 2X   1,234.50, with separators from the current
                            ' culture.
                            swFajlKomande = IO.File.CreateText("\EVRILIX\CMD.TXT")
                            swFajlKomande.WriteLine("10 " & NazivArtikla)
                            swFajlKomande.WriteLine("20 " & Val(T2.Text).ToString() & "X   " & Format(Val(T3.Text), "###,###,##0.00"))
                            swFajlKomande.Close()
                            IO.File.Copy("\EVRILIX\CMD.TXT", vPutKOMANDI & "\CMD_001.TXT", True)
                        End If

                        ' Same two-line command for FP550, with DSP47 and DSP35 prefixes.
                        If vTipKase = "FP550" Then
                            swFajlKomande = IO.File.CreateText("\EVRILIX\CMD.TXT")
                            swFajlKomande.WriteLine("DSP47     " & NazivArtikla)
                            swFajlKomande.WriteLine("DSP35     " & Val(T2.Text).ToString() & "X   " & Format(Val(T3.Text), "###,###,##0.00"))
                            swFajlKomande.Close()
                            IO.File.Copy("\EVRILIX\CMD.TXT", vPutKOMANDI & "\CMD_001.TXT", True)
                        End If

                        BrisiFormu(0)
                        ' The quantity box goes back to 1.000 and is disabled, so the next input
                        ' is a new code in T1.
                        T2.Text = "1.000"
                        T1.Enabled = True
                        T2.Enabled = False
                        T1.Focus()
                        lblNaziv.Text = ""
                    Case "T3"
                        ' A typed price in T3 gives the discount percent against vCena: a list
                        ' price of 200 and a typed 150 give PopustIznos 50 and T4 25.00. A price
                        ' above list gives a negative percent. Anything below 0.01 restores the
                        ' list price.
                        If Val(T3.Text) < 0.01 Then T3.Text = Format(vCena, "0.00") : Exit Sub
                        PopustIznos = vCena - Val(T3.Text)
                        PopustProcenat = (PopustIznos / vCena * 100)
                        T4.Text = Format(PopustProcenat, "0.00")
                        Nazad(StojiNaTB)
                    Case "T4"
                        ' T4 accepts -99 to 99 percent and derives the price: 10 on a list price
                        ' of 200 gives PopustIznos 20 and T3 180.00. Outside that range T4 resets
                        ' to 0.00 and T3 is left unchanged.
                        If Val(T4.Text) < -99 Or Val(T4.Text) > 99 Then T4.Text = Format(0, "0.00") : Exit Sub
                        PopustIznos = vCena * (Val(T4.Text) / 100)
                        CenaNova = Val(vCena) - PopustIznos
                        T3.Text = Format(CenaNova, "0.00")
                        Nazad(StojiNaTB) : Nazad(StojiNaTB)
                    Case Else
                End Select
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        ' The payment dialog reads RacunSuma and reports through Stampa.
                        ' UpisiPlacanje runs first so the control rows exist when SaljiNaStampac
                        ' walks myTable1. With no items, Escape closes the form instead.
                        If BrojRedova > 0 Then
                            RacunSuma = Format(Svega, "0.00")
                            frmKasaPlacanje.ShowDialog()
                            If Stampa = True Then
                                UpisiPlacanje()
                                SaljiNaStampac()
                                SveOk = False
                                Potvrda = False
                                ' IndikatorCekanja 1 marks the bill as sent. If the program stops
                                ' while frmCeka is open, the next start's CitajPromene sees the
                                ' non-zero flag and checks the fiscal number instead of dropping
                                ' the bill outright.
                                IndikatorCekanja1()
                                frmCeka.ShowDialog()
                                ' frmCeka reports through Potvrda and SveOk. Without Potvrda the
                                ' form closes and leaves the rows in place; with SveOk False the
                                ' bill is dropped through BrisiNezavrsenRacun; with both True the
                                ' working rows are deleted and the next bill starts.
                                If Potvrda = False Then
                                    MsgBox("NESTO NE VALJA, PREKIDAM RAD", MsgBoxStyle.OkOnly, " POTRABNA SPOLJNA INTERVENCIJA")
                                    Me.Close()
                                    Exit Sub
                                Else
                                    Svega = 0
                                    If SveOk = False Then
                                        BrisiNezavrsenRacun()
                                        Exit Sub
                                    Else
                                        PrenesiIIzbrisi()
                                        Naslov()
                                    End If
                                End If
                            End If
                            T1.Enabled = True
                            T1_Enter(T1, Nothing)
                        Else
                            Me.Close()
                        End If
                    Case Else
                        Nazad(StojiNaTB)

                End Select
            Case Keys.F1
                Select Case ImePolja
                    Case "T1" To PosTex
                End Select
            Case Keys.F2
                vintIndexTB = StojiNaTB
                TRAZI(e)
            ' F3 and F4 act only from T2, enabling T3 or T4 respectively so the price or discount
            ' can be edited.
            Case Keys.F3
                vintIndexTB = StojiNaTB
                Select Case ImePolja
                    Case "T2"
                        T3.Enabled = True
                        Skok(StojiNaTB)
                End Select
                vintIndexTB.Focus()
            Case Keys.F4
                vintIndexTB = StojiNaTB
                Select Case ImePolja
                    Case "T2"
                        T4.Enabled = True
                        Skok(StojiNaTB)
                        Skok(StojiNaTB)
                End Select
                vintIndexTB.Focus()
            Case Keys.F5
                ' Asks before clearing the whole bill, with No as the default button.
                If MsgBox("Da li ste sigurni ?", MsgBoxStyle.YesNo Or MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "Brisanje celog racuna ") = MsgBoxResult.No Then Exit Sub
                BrisiSve()
                T1.Enabled = True
                T1.Focus()
            Case Keys.F6
                vintIndexTB = StojiNaTB
                Select Case ImePolja
                    Case "T1"
                        ' A new slip number can be set only before the first item, and only
                        ' upward: with 120 current, entering 130 sets 130 and shows it in the
                        ' title, while 110 or non-numeric text (Val gives 0) is ignored.
                        If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Or vTipKase = "FP550" Or vTipKase = "GP550" Or vTipKase = "HCPKasa" Then
                            If BrojRedova = 0 Then
                                Ulaz = InputBox("Unesite sledeci broj fiskalnog isecka : ", "MORA BITI VECI OD POSTOJECEG")
                                If Val(Ulaz) > BrojFiskalnogIsecka Then
                                    BrojFiskalnogIsecka = Val(Ulaz)
                                    DodatakNalovu = "  Broj Fiskalnog isecka " & BrojFiskalnogIsecka
                                    Naslov()
                                End If
                            End If
                        End If
                End Select
                vintIndexTB.Focus()
            Case Keys.F7
                vintIndexTB = StojiNaTB
                ' Ctrl+F7 works only on an empty bill and opens frmGridDok with TipDok 2. When it
                ' reports BrisiSvega, IndikatorPetlje is cleared first, so CitajPromene only
                ' reloads KasaRacunRadni and skips leftover-bill recovery; the total is then taken
                ' from VratiSvega rather than summed.
                If My.Computer.Keyboard.CtrlKeyDown Then
                    If BrojRedova <> 0 Then Exit Sub
                    TipDok = 2
                    frmGridDok.ShowDialog()
                    If vintIndexTB.Name = "T2" Then
                        T2.Enabled = False
                    End If
                    If BrisiSvega = True Then
                        IndikatorPetlje = False
                        CitajPromene()
                        Svega = VratiSvega
                        lblSvega.Text = Format(Svega, "#,##0.00")
                    End If
                    T1.Enabled = True
                    T1.Focus()
                Else
                    ' Plain F7 needs at least one item and opens frmGridDok with TipDok 1; when it
                    ' reports BrisiSvega, a fresh bill is started.
                    If BrojRedova = 0 Then Exit Sub
                    TipDok = 1
                    frmGridDok.ShowDialog()
                    If BrisiSvega = True Then
                        InicirajRacun()
                    End If
                    If vintIndexTB.Name = "T2" Then
                        T2.Enabled = False
                    End If
                    T1.Enabled = True
                    T1.Focus()
                End If
            Case Keys.F8
                vintIndexTB = StojiNaTB
                Select Case ImePolja
                    Case "T1"
                        frmKasaCenovnik.ShowDialog()
                End Select
                vintIndexTB.Focus()
            Case Keys.F9
                TipDok = 0
                frmGridDok.ShowDialog()
            Case Keys.F10
                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")
            Case Keys.F11
                ' F11 is the only key that enables the grid; clicking or pressing Enter on a row
                ' then leads to the delete question.
                BriseSeArtikal = ""
                DataGridView1.Enabled = True
                DataGridView1.BackgroundColor = Color.LightSteelBlue
            Case Keys.F12
                Select Case ImePolja
                    Case StojiNaTB.Name
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Highlights the box being entered and selects its text so typing replaces it. For T1 and T2
    ''' it switches the help line between the empty-bill and open-bill sets, and T2 also shows the
    ''' F3/F4 keys.
    ''' </summary>
    Private Sub T1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Enter, T2.Enter, T3.Enter, T4.Enter
        StojiNaTB = CType(sender, TextBox)
        StojiNaTB.Select(0, Len(StojiNaTB.Text))
        StojiNaTB.BackColor = Color.Yellow
        StojiNaTB.Focus()
        If StojiNaTB.Name = "T1" Then
            If BrojRedova > 0 Then lblPomoc.Text = Pomoc3 & Pomoc4 Else lblPomoc.Text = Pomoc1
        End If
        If StojiNaTB.Name = "T2" Then
            If BrojRedova > 0 Then lblPomoc.Text = Pomoc3 & Pomoc2 & Pomoc4 Else lblPomoc.Text = Pomoc1 & Pomoc2
        End If

    End Sub

    Private Sub T1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Leave, T2.Leave, T3.Leave, T4.Leave
        ' Leave fires before the next box's Enter, so StojiNaTB still points at the box being
        ' left.
        StojiNaTB.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads row 1 of KasaParametri through CitajTabelu2 and copies Firma, Objekat, Odeljenje and
    ''' Kasa into the globals that UpisiZapis, UpisiOstalo and Naslov use. With no such row it shows
    ''' a message and closes the form.
    ''' </summary>
    Private Sub CitajParametre()

        gSQLP = "SELECT * FROM KasaParametri  WHERE RedniBroj =1"
        CitajTabelu2(myTableP, gSQLP, " ")
        If BrojRedovaW2 = 0 Then
            MsgBox("ZADAJTE PARAMETRE ZA KASU", MsgBoxStyle.OkOnly, "POSAO ZA ADMINISTRATORA")
            Me.Close()
            Exit Sub
        End If
        With RedW2
            vlngSIFRA_FIRME = .Item("Firma")
            vlngSIFRA_RAC = .Item("Objekat")
            vlngOdeljenje = .Item("Odeljenje")
            vlngKasa = .Item("Kasa")
        End With

    End Sub
    ''' <summary>
    ''' Reloads every row of KasaRacunRadni into myTable1. On the first call that finds rows while
    ''' IndikatorPetlje is True, it decides what happens to a bill left by an earlier run.
    ''' </summary>
    Private Sub CitajPromene()

        gSQL = "SELECT * FROM KasaRacunRadni "
        CitajTabelu1(myTable1, gSQL, " ")
        BrojRedova = BrojRedovaW1
        BrojFisPosleGreske = False
        If BrojRedova > 0 Then
            If IndikatorPetlje = True Then
                ' The flag is cleared before the branches because BrisiNezavrsenRacun and
                ' PrenesiIIzbrisi call InicirajRacun, which calls this method again; the cleared
                ' flag stops that nested call from repeating the recovery.
                IndikatorPetlje = False
                PredlozenBroj = RedW1.Item("BrojRacuna")
                BrojFiskalnogUKasaRacunRadniKodGreske = RedW1.Item("BrojFiskala")
                ' IndikatorCekanja 0 means the bill was never marked by IndikatorCekanja1, so it
                ' is dropped. Otherwise PrenesiIIzbrisi handles it when BrojFiska is 0 with
                ' ABC_001.OK seen, or when BrojFiska equals NadjiBrojFiskalnog(), e.g. both 120.
                ' Every other case is dropped, with a message when ABC_001.OK was not seen.
                If RedW1.Item("IndikatorCekanja") = 0 Then
                    BrisiNezavrsenRacun()
                Else
                    If PotvrdaDaJeOdstampano = True Then
                        If BrojFiskalnogUKasaRacunRadniKodGreske = 0 Then
                            PrenesiIIzbrisi()
                        Else
                            If NadjiBrojFiskalnog() = BrojFiskalnogUKasaRacunRadniKodGreske Then
                                PrenesiIIzbrisi()
                            Else
                                BrisiNezavrsenRacun()
                            End If
                        End If
                    Else
                        If BrojFiskalnogUKasaRacunRadniKodGreske = 0 Then
                            MsgBox("Nije zavrsen prethoni racun, ZAPISITE KOJI I DAJTE OK ", MsgBoxStyle.OkOnly, "ZBOG RANIJE GRESKE ")
                            BrisiNezavrsenRacun()
                        Else
                            If NadjiBrojFiskalnog() = BrojFiskalnogUKasaRacunRadniKodGreske Then
                                PrenesiIIzbrisi()
                            Else
                                MsgBox("NE VALJA PRETHODNI RACUN, ZAPISITE KOJI I DAJTE OK ", MsgBoxStyle.OkOnly, "ZBOG RANIJE GRESKE ")
                                BrisiNezavrsenRacun()
                                ' Set only after BrisiNezavrsenRacun returns, because its nested
                                ' InicirajRacun resets the flag. The InicirajRacun that called
                                ' this method then reads it: with NadjiBrojFiskalnog() at 120, the
                                ' next slip becomes 122 instead of 121.
                                BrojFisPosleGreske = True
                            End If
                        End If
                    End If
                End If
            End If
        End If
        NalogGrid()

    End Sub

    ''' <summary>
    ''' Drops bill PredlozenBroj: marks it with IndikatorCekanja 9 in KasaRacun, deletes its rows
    ''' from KasaRacunRadni on cnADONet1, then starts a new bill.
    ''' </summary>
    Private Sub BrisiNezavrsenRacun()

        gSQL = "UPDATE KasaRacun SET IndikatorCekanja=9 WHERE BrojRacuna=" & PredlozenBroj
        CitajTabelu1(myTable1, gSQL, " ")
        mySelectComand.CommandType = System.Data.CommandType.Text
        mySelectComand.CommandText = "DELETE  FROM KasaRacunRadni WHERE KasaRacunRadni.BrojRacuna=" & PredlozenBroj
        mySelectComand.Connection = cnADONet1
        Razno = mySelectComand.ExecuteNonQuery()

        InicirajRacun()

    End Sub

    ''' <summary>
    ''' PrenesiIIzbrisi already runs InicirajRacun, so here InicirajRacun runs a second time with
    ''' IndikatorPetlje cleared.
    ''' </summary>
    Private Sub PrenesiNezavrsenRacun()

        PrenesiIIzbrisi()
        IndikatorPetlje = False
        InicirajRacun()

    End Sub

    ''' <summary>
    ''' Starts a bill. It reloads the working rows (which may first resolve a leftover bill), zeroes
    ''' the total, calls Najveca on KasaRacun and puts the next slip number, shown through
    ''' DodatakNalovu, into the title.
    ''' </summary>
    Private Sub InicirajRacun()

        CitajPromene()
        Svega = 0
        T2.Text = "1.000"
        Najveca("KasaRacun")
        BrojFiskalnogIsecka = 0
        ' The next slip is one past NadjiBrojFiskalnog(): 120 gives 121, or 122 when
        ' BrojFisPosleGreske is set.
        BrojFiskalnogIsecka = (NadjiBrojFiskalnog() + 1)
        If BrojFisPosleGreske = True Then BrojFiskalnogIsecka = BrojFiskalnogIsecka + 1
        BrojFisPosleGreske = False
        DodatakNalovu = "  Broj Fiskalnog isecka " & BrojFiskalnogIsecka
        NalogGrid()

    End Sub

    ''' <summary>
    ''' Deletes the working rows of PredlozenBroj from KasaRacunRadni and starts the next bill; this
    ''' method copies no rows anywhere.
    ''' </summary>
    Private Sub PrenesiIIzbrisi()

        mySelectComand.CommandType = System.Data.CommandType.Text
        mySelectComand.CommandText = "DELETE  FROM KasaRacunRadni WHERE KasaRacunRadni.BrojRacuna=" & PredlozenBroj
        mySelectComand.Connection = cnADONet1
        Razno = mySelectComand.ExecuteNonQuery()
        InicirajRacun()

    End Sub

    ''' <summary>
    ''' Marks every working row of the current bill with IndikatorCekanja 1; CitajPromene reads this
    ''' flag on the next start.
    ''' </summary>
    Private Sub IndikatorCekanja1()
        gSQL = "UPDATE KasaRacunRadni SET IndikatorCekanja=1 WHERE KasaRacunRadni.BrojRacuna=" & PredlozenBroj
        CitajTabelu1(myTable1, gSQL, " ")
    End Sub

    ''' <summary>
    ''' Builds the title from the shop, department, register, bill and cashier globals plus
    ''' DodatakNalovu. The clock in it is the time of the call and changes only when Naslov runs
    ''' again, for example on Activated.
    ''' </summary>
    Private Sub Naslov()

        Me.Text = "Prodavnica: " & vlngSIFRA_RAC & DodatakNalovu & "  Od. : " & vlngOdeljenje & " Kasa : " & vlngKasa & " Racun broj : " & PredlozenBroj & " Kasir :  " & vlngKasir & " " & strKasirIme & " " & Format(Now, "dd/MM/yyyy  HH:mm:ss")

    End Sub

    ''' <summary>
    ''' Refreshes the total label and rebinds the grid to a fresh read of KasaRacunRadni, ordered by
    ''' BrojStavke.
    ''' </summary>
    Private Sub NalogGrid()
        lblSvega.Text = Format(Svega, "#,##0.00")
        gSQL2 = "SELECT BrojStavke, SifraArtikla, NazivArtikla, Kolicina, Cena, Vrednost, " & _
            " PopustProcenat FROM KasaRacunRadni ORDER BY BrojStavke"
        CitajTabeluC(myTable2, gSQL2, " ")
        DataGridView1.DataSource = myTable2
        ' Column indexes follow the SELECT list: 3 is Kolicina with three decimals, and 4 to 6 are
        ' Cena, Vrednost and PopustProcenat with two.
        DataGridView1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns.Item(3).DefaultCellStyle.Format = "#,##0.000"
        DataGridView1.Columns.Item(4).DefaultCellStyle.Format = "#,##0.00"
        DataGridView1.Columns.Item(5).DefaultCellStyle.Format = "#,##0.00"
        DataGridView1.Columns.Item(6).DefaultCellStyle.Format = "#,##0.00"
        ' BrisiStavku takes the picked grid row's index in myTable1, so a header click may not sort the grid.
        For Each Kolona As DataGridViewColumn In DataGridView1.Columns
            Kolona.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' The last row is selected and scrolled into view so the newest entry stays visible; with
        ' no rows TekuciRed is -1 and nothing is selected.
        TekuciRed = myTable2.Rows.Count - 1
        DataGridView1.ClearSelection()
        If TekuciRed > -1 Then
            DataGridView1.Rows(TekuciRed).Selected = True
            DataGridView1.FirstDisplayedScrollingRowIndex = TekuciRed
            DataGridView1.FirstDisplayedScrollingRowIndex = TekuciRed
        End If
        strSifra_cit = 0
        KomitentCit()

    End Sub

    ''' <summary>
    ''' Builds an item row from the boxes and the lookup result, saves it at once, adds its value to
    ''' Svega and refreshes the grid. Quantity 2, typed price 150 and list price vCena 200 give
    ''' Vrednost 300.00, VrednostPrePopusta 400.00, PopustVrednost 100 and PopustZnak -.
    ''' </summary>
    Private Sub UpisiZapis()

        Red1 = myTable1.NewRow
        With Red1
            .Item("BrojRacuna") = PredlozenBroj
            ' NajRB is read right after NajveciRB(vTabela, PredlozenBroj) and becomes the item's
            ' BrojStavke.
            NajveciRB(vTabela, PredlozenBroj)
            .Item("BrojStavke") = NajRB
            .Item("DatumRacuna") = Now
            .Item("SifraArtikla") = T1.Text
            .Item("Tarifa") = vintTb
            .Item("NazivArtikla") = NazivArtikla
            .Item("Cena") = Val(T3.Text)
            .Item("Kolicina") = Val(T2.Text)
            ' Both amounts are rounded to two decimals through Format before the difference is
            ' taken, so PopustIznos is a difference of rounded values.
            Iznos = Format(Val(T2.Text) * Val(T3.Text), "0.00")
            IznosPrePopusta = Format(Val(T2.Text) * vCena, "0.00")
            PopustIznos = IznosPrePopusta - Iznos
            .Item("Vrednost") = Iznos
            ' A price above the list price makes PopustIznos negative and the sign +.
            If PopustIznos > 0 Then
                .Item("PopustZnak") = "-"
            Else
                .Item("PopustZnak") = "+"
            End If
            If Val(T4.Text) > 0 Then
                .Item("PopustProcenat") = (Val(T4.Text))
            Else
                .Item("PopustProcenat") = (Val(T4.Text) * -1)
            End If
            .Item("PopustProcenat") = (Val(T4.Text))
            .Item("PopustVrednost") = PopustIznos
            .Item("CenaPrePopusta") = vCena
            .Item("VrednostPrePopusta") = (Iznos + PopustIznos)
            .Item("IdikatorProdaje") = ArtKonto
            .Item("IndikatorStorniranja") = 0
            .Item("Firma") = vlngSIFRA_FIRME
            .Item("Objekat") = vlngSIFRA_RAC
            .Item("Odeljenje") = vlngOdeljenje
            .Item("BrojKase") = vlngKasa
            .Item("SifraKasira") = vlngKasir
            .Item("IndikatorCekanja") = 0
            .Item("SifraKomitenta") = 0
            .Item("BrojFakture") = 0
            .Item("BrojNaseKartice") = 0
            .Item("ValutaPlacanja") = "01/01/01"
            ' Stores the slip number the row was written under; CitajPromene compares it with
            ' NadjiBrojFiskalnog() after a failure.
            .Item("BrojFiskala") = BrojFiskalnogIsecka
            .Item("Konto") = ""
            .Item("IndPrenFaktrue") = 0
            .Item("IndPrenPazara") = 0
        End With
        myTable1.Rows.Add(Red1)
        ' Saving each row at once keeps KasaRacunRadni complete if the program stops, and that is
        ' what the startup recovery reads.
        myAdapter1.Update(myTable1)
        BrojRedova = myTable1.Rows.Count
        Svega = Svega + Iznos
        lblPomoc.Text = Pomoc3 & Pomoc2 & Pomoc4
        If BrojRedova > Par2 - 5 Then MsgBox("UNELI STE DOVOLJNO STAVKI, ZAVRSAVAJE RACUN", MsgBoxStyle.OkOnly, "PAZITE BLIZU JE KRAJ RACUNA")
        NalogGrid()

    End Sub

    ''' <summary>
    ''' Writes a control row: the tag goes in SifraArtikla, the text in NazivArtikla and the amount
    ''' in Cena, with Kolicina and Vrednost 0 so Svega is unchanged. BrojStavke comes from NajRB1,
    ''' which the caller sets.
    ''' </summary>
    Private Sub UpisiOstalo()

        Red1 = myTable1.NewRow
        With Red1
            .Item("BrojRacuna") = PredlozenBroj
            .Item("BrojStavke") = NajRB1
            .Item("DatumRacuna") = Now
            .Item("SifraArtikla") = Kolona1
            .Item("Tarifa") = ""
            .Item("NazivArtikla") = Kolona3
            .Item("Cena") = Kolona4
            .Item("Kolicina") = 0
            .Item("Vrednost") = 0
            .Item("PopustZnak") = ""
            .Item("PopustProcenat") = 0
            .Item("PopustVrednost") = 0
            .Item("CenaPrePopusta") = 0
            .Item("VrednostPrePopusta") = 0
            .Item("IdikatorProdaje") = ""
            .Item("IndikatorStorniranja") = 0
            .Item("Firma") = vlngSIFRA_FIRME
            .Item("Objekat") = vlngSIFRA_RAC
            .Item("Odeljenje") = vlngOdeljenje
            .Item("BrojKase") = vlngKasa
            .Item("SifraKasira") = vlngKasir
            .Item("IndikatorCekanja") = 0

            .Item("SifraKomitenta") = 0
            .Item("BrojFakture") = 0
            .Item("BrojNaseKartice") = 0
            .Item("ValutaPlacanja") = "01/01/01"
            .Item("BrojFiskala") = BrojFiskalnogIsecka
            .Item("Konto") = ""
            .Item("IndPrenFaktrue") = 0
            .Item("IndPrenPazara") = 0
        End With
        myTable1.Rows.Add(Red1)
        myAdapter1.Update(myTable1)
        BrojRedova = myTable1.Rows.Count

    End Sub

    ''' <summary>
    ''' Records the row as TekuciRed and its NazivArtikla (cell 2) in BriseSeArtikal, then locks the
    ''' grid again. Selektovano is not set here, so the delete question appears only if it is
    ''' already True.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        inde = 0
        inde = e.RowIndex
        ' A header cell gives RowIndex -1.
        If inde < 0 Then Exit Sub
        TekuciRed = inde
        BriseSeArtikal = DataGridView1.Rows(TekuciRed).Cells(2).Value
        StojiNaTB.Enabled = False
        DataGridView1.Enabled = False
        DataGridView1.BackgroundColor = Color.Lavender
        T1.Enabled = True
        T1.Focus()
        SelektovanoZaBrisanjeStavke()

    End Sub

    ''' <summary>
    ''' Same as the double-click path, but it sets Selektovano, so a single click on a row goes
    ''' straight to the delete question.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        inde = 0
        inde = e.RowIndex
        If inde < 0 Then Exit Sub
        TekuciRed = inde
        BriseSeArtikal = DataGridView1.Rows(TekuciRed).Cells(2).Value
        Selektovano = True
        StojiNaTB.Enabled = False
        DataGridView1.Enabled = False
        DataGridView1.BackgroundColor = Color.Lavender
        T1.Enabled = True
        T1.Focus()
        SelektovanoZaBrisanjeStavke()

    End Sub

    ''' <summary>
    ''' Ee keeps the last entered row for DataGridView1_KeyDown. After Enter is pressed in the grid
    ''' (DatoReturn), the selection on the newly entered row moves one row up, but only when that
    ''' row's index is above 1.
    ''' </summary>
    Private Sub DataGridView1_rowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter

        Ee = e
        If DatoReturn = True Then
            DatoReturn = False
            If Ee.RowIndex > 1 Then
                DataGridView1.Rows(Ee.RowIndex).Selected = False
                DataGridView1.Rows(Ee.RowIndex - 1).Selected = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter deletes the row recorded in Ee by the last RowEnter, so RowEnter must have fired at
    ''' least once before.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyCode = Keys.Enter Then
            inde = 0
            inde = Ee.RowIndex
            If inde < 0 Then Exit Sub
            TekuciRed = inde
            BriseSeArtikal = DataGridView1.Rows(TekuciRed).Cells(2).Value
            Selektovano = True
            StojiNaTB.Enabled = False
            DataGridView1.Enabled = False
            DataGridView1.BackgroundColor = Color.Lavender
            T1.Enabled = True
            T1.Focus()
            DatoReturn = True
            SelektovanoZaBrisanjeStavke()
        End If

    End Sub

    ''' <summary>
    ''' Asks with No as the default. On Yes it removes TekuciRed through BrisiStavku and clears
    ''' Selektovano; a No exits early and leaves Selektovano True.
    ''' </summary>
    Private Sub SelektovanoZaBrisanjeStavke()

        If Selektovano = True Then
            If MsgBox("Brisati : " & BriseSeArtikal, MsgBoxStyle.YesNo Or MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "Brisanje stavke ") = MsgBoxResult.No Then Exit Sub
            BrisiStavku()
            DataGridView1.Enabled = False
            DataGridView1.BackgroundColor = Color.Lavender
            T1.Enabled = True
            T1.Focus()
        End If
        Selektovano = False

    End Sub

    ''' <summary>
    ''' Subtracts the removed row's Vrednost from Svega: a total of 450 with a 150 row removed
    ''' leaves 300. Update removes the deleted row from myTable1, so Rows.Count afterwards is the
    ''' new BrojRedova; an empty bill also resets the boxes and the help line.
    ''' </summary>
    Private Sub BrisiStavku()

        BrisanIznos = myTable1.Rows.Item(TekuciRed).Item("Vrednost")
        myTable1.Rows.Item(TekuciRed).Delete()
        myAdapter1.Update(myTable1)
        BrojRedova = myTable1.Rows.Count
        Svega = Svega - BrisanIznos
        NalogGrid()
        StojiNaTB.Enabled = False
        If BrojRedova = 0 Then
            BrisiFormu(0)
            lblPomoc.Text = Pomoc1
        End If
        DataGridView1.Enabled = False
        DataGridView1.BackgroundColor = Color.Lavender
        T1.Enabled = True
        T1.Focus()

    End Sub

    ''' <summary>
    ''' Marks every row deleted and saves once. Rows already saved by Update are only marked by
    ''' Delete, so the indexes stay valid through the loop.
    ''' </summary>
    Private Sub BrisiSve()

        For z As Integer = 0 To (BrojRedova - 1)
            myTable1.Rows.Item(z).Delete()
        Next
        myAdapter1.Update(myTable1)
        Svega = 0
        BrojRedova = myTable1.Rows.Count
        BrisiFormu(0)
        NalogGrid()
        StojiNaTB.Enabled = False
        lblPomoc.Text = Pomoc1
        T1.Enabled = True
        T1.Focus()

    End Sub

    Private Sub Zatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    ''' <summary>
    ''' F2 search works for T1 only. It sets strRedosled, FirmaDod and strSQL for frmGridF2, a
    ''' non-empty IzabranaSifra replaces the box text, and T1_Enter reselects it so Enter looks it
    ''' up.
    ''' </summary>
    Private Sub TRAZI(ByVal e As System.EventArgs)
        Select Case ImePolja
            Case "T1"
                IzabranaSifra = ""
                strRedosled = "Naziv"
                FirmaDod = "Cene"
                strSQL = "SELECT Sifra, Naziv, Cena FROM KasaCenovnik"
                frmGridF2.ShowDialog()
                If Len(IzabranaSifra) > 0 Then
                    StojiNaTB.Text = IzabranaSifra
                End If

                T1_Enter(StojiNaTB, e)
        End Select

    End Sub

    ''' <summary>
    ''' Appends the payment block as control rows with fixed BrojStavke: 1000 END_OF_SALE, 2001 to
    ''' 2003 for each non-zero Cek, Kartica and Gotovina, 2999 END_OF_PAY, 3001 and 3002 for the
    ''' user, and a closing 9999 row that SaljiNaStampac leaves out.
    ''' </summary>
    Private Sub UpisiPlacanje()

        NajRB1 = 1000
        Kolona1 = "END_OF_SALE"
        Kolona3 = ""
        Kolona4 = 0
        UpisiOstalo()

        If Cek <> 0 Then
            NajRB1 = 2001
            Kolona1 = "PAY_CHEQUE"
            Kolona3 = ""
            Kolona4 = Cek
            UpisiOstalo()
        End If

        If Kartica <> 0 Then
            NajRB1 = 2002
            Kolona1 = "PAY_DEBIT"
            Kolona3 = ""
            Kolona4 = Kartica
            UpisiOstalo()
        End If

        If Gotovina <> 0 Then
            NajRB1 = 2003
            Kolona1 = "PAY_CASH"
            Kolona3 = ""
            ' The cash row stores cash minus change: Gotovina 1000 with Kusur 150 stores 850, and
            ' SaljiNaStampac adds Kusur back to send 1000.
            Kolona4 = Gotovina - Kusur
            UpisiOstalo()
        End If

        NajRB1 = 2999
        Kolona1 = "END_OF_PAY"
        Kolona3 = ""
        Kolona4 = 0
        UpisiOstalo()

        NajRB1 = 3001
        Kolona1 = "USER_ID"
        Kolona3 = "1"
        Kolona4 = 0
        UpisiOstalo()

        NajRB1 = 3002
        Kolona1 = "USER_NAME"
        Kolona3 = vlngKasir & strKasirIme
        Kolona4 = 0
        UpisiOstalo()

        NajRB1 = 9999
        Kolona1 = ""
        Kolona3 = ""
        Kolona4 = 0
        UpisiOstalo()


    End Sub
    ''' <summary>
    ''' Sends rows 0 to BrojRedova - 2 through PisiArt in the order they sit in myTable1, so the
    ''' last row, the 9999 row from UpisiPlacanje, is not sent. Ind is 1 for the first row, 2 for
    ''' the last row sent and 0 for those between.
    ''' </summary>
    Private Sub SaljiNaStampac()
        Dim Ind As Integer
        For a As Integer = 0 To BrojRedova - 2
            Red1 = myTable1.Rows(a)
            Ind = 0
            ' With only two rows, the single row sent gets 2, because the second test overrides
            ' the first.
            If a = 0 Then Ind = 1
            If a = BrojRedova - 2 Then Ind = 2
            With Red1
                ' A zero price or quantity leaves FCena or FKolicina empty, which is what the
                ' control rows from UpisiOstalo produce.
                FCena = "" : FKolicina = ""
                If vTipKase = "FP550" Or vTipKase = "FP550V7" Or vTipKase = "GP550" Then
                    If (Val(.Item("Cena"))) <> 0 Then
                        If (.Item("BrojStavke")) = 2003 Then
                            FCena = Format((.Item("Cena") + Kusur), "0.00")
                        Else
                            FCena = Format(.Item("Cena"), "0.00")
                        End If
                    End If
                    If (Val(.Item("Kolicina"))) <> 0 Then FKolicina = Format(.Item("Kolicina"), "0.000")
                End If

                ' COLIBRI and FAVORITE take whole units: price 12.50 is sent as 1250 and quantity
                ' 1.500 as 1500.
                If vTipKase = "COLIBRI" Or vTipKase = "FAVORITE" Then
                    If (Val(.Item("Cena"))) <> 0 Then
                        If (.Item("BrojStavke")) = 2003 Then
                            FCena = Format(((.Item("Cena") + Kusur) * 100), "00")
                        Else
                            FCena = Format((.Item("Cena") * 100), "00")
                        End If
                    End If
                    If (Val(.Item("Kolicina"))) <> 0 Then FKolicina = Format((.Item("Kolicina") * 1000), "00")
                End If

                If vTipKase = "HCPKasa" Then
                    If (Val(.Item("Cena"))) <> 0 Then
                        If (.Item("BrojStavke")) = 2003 Then
                            FCena = Format((.Item("Cena") + Kusur), "0.00")
                        Else
                            FCena = Format(.Item("Cena"), "0.00")
                        End If
                    End If
                    If (Val(.Item("Kolicina"))) <> 0 Then FKolicina = Format(.Item("Kolicina"), "0.000")
                End If

                PisiArt(Ind, .Item("BrojStavke"), .Item("SifraArtikla").ToString(), .Item("Tarifa").ToString(), .Item("NazivArtikla").ToString(), FCena, FKolicina, "", "", "")

            End With
        Next

    End Sub

    ''' <summary>
    ''' Scans the grid, where column 1 is SifraArtikla and column 4 is Cena, for T1's code in any
    ''' letter case. The flag is set only when a match has a different price from T3, so the same
    ''' item at the same price can be added again.
    ''' </summary>
    Private Sub ProveriDuple()
        DupliSaRazlicitomCenom = False
        Dim PR As Integer = DataGridView1.RowCount
        If PR > 0 Then
            For A As Integer = 0 To PR - 1
                If UCase(DataGridView1.Rows(A).Cells(1).Value) = UCase(T1.Text) Then
                    If Val(DataGridView1.Rows(A).Cells(4).Value) <> Val(T3.Text) Then
                        DupliSaRazlicitomCenom = True
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' MinMaxForma is called on every resize.
    ''' </summary>
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)

    End Sub

    ''' <summary>
    ''' CloseMinForma and DisposeForma run once the form has closed, whichever path closed it.
    ''' </summary>
    Private Sub frmOsnovna_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        DisposeForma(Me)

    End Sub

    Private Sub T1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T1.KeyPress

    End Sub
End Class
