' Lets the user attach customer, card, payment-term, fiscal and account data to a till receipt
' stored as rows of KasaRacun, then save it, print it as an invoice, or fill a Word contract for
' the customer. On load, PrikaziZapis reads every row of the receipt into myTable1 and NalogGrid
' shows the item rows in the grid. The Enter key walks the text boxes T1 to T6; on T6, UpisiZapis
' copies the form values into every row of myTable1 and saves them through myAdapterM.
' vbooZapisPostoji is set by PrikaziZapis and gates saving, deleting and the contract, and
' BrojRedova must come from the same read as myTable1. Printing first saves when T5 has text, then
' filters a Crystal report to BrojRacuna.
Imports Microsoft.Office.Interop
Public Class frmFaktura
    ''' <summary>
    ''' Holds all KasaRacun rows of the current receipt, item and non-item rows alike; UpisiZapis
    ''' edits and saves exactly these rows.
    ''' </summary>
    Private myTable1 As New DataTable
    Private myTable3 As New DataTable
    Private Red1 As DataRow
    ''' <summary>
    ''' Row count from the last PrikaziZapis read; UpisiZapis loops over this many rows of myTable1,
    ''' so both must come from the same read.
    ''' </summary>
    Private BrojRedova As Integer
    Private gSQL As String
    Private gSQL1 As String
    Private gSQL2 As String
    ''' <summary>
    ''' True only after PrikaziZapis has loaded a receipt; UpisiZapis, BrisiZapis, the F11 key and
    ''' the contract button do nothing useful while it is False.
    ''' </summary>
    Private vbooZapisPostoji As Boolean
    Private TekuciRed As Integer
    Private myTable2 As New DataTable
    Private IznosRacuna As Double
    Private BrojRacuna As Integer
    ''' <summary>
    ''' Receipt date read from the stored row; the payment due date is this date plus the number of
    ''' days typed in T3.
    ''' </summary>
    Private DatumRacuna As Date
    Private BrojFiskal As Integer
    Private NajFak As Long
    Private datum As Date
    Private GreskaUUnosu As Boolean
    ''' <summary>
    ''' Receives the BrojStavke of a payment row found by UpisiZapis, for the check on account 2020.
    ''' </summary>
    Private KakoJePlacenRacun As String
    Dim sDocName As String
    Private Naziv As String
    Private Adresa As String
    Private Telefon As String

    Private Sub frmFaktura_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        NazivForme = Me

        ' Cleared on every activation so an earlier failed check does not carry over.
        GreskaUUnosu = False
    End Sub
    Private Sub frmFaktura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NazivForme = Me
        ' Val turns non-numeric text into 0; for a receipt number with no rows, PrikaziZapis
        ' clears the form and leaves vbooZapisPostoji False.
        BrojRacuna = Val(IzabranaSifra)
        IznosRacuna = dblIznosRacuna
        lblBrojRacuna.Text = BrojRacuna
        lblIznos.Text = Format(IznosRacuna, "#,##0.00")
        PrikaziZapis(BrojRacuna)
        vTabelaP = "KasaRacun"
        NalogGrid()
        ' A receipt without an invoice number only gets the next free number shown here; it is
        ' stored when UpisiZapis runs.
        If Val(lblFaktura.Text) = 0 Then
            Call NajveciFaktura()
            lblFaktura.Text = NajFak
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all six boxes: Enter checks the current box and moves on with Skok,
    ''' Escape goes back with Nazad (or closes from T1), F2 searches, F8 opens the customer list,
    ''' F11 deletes and F12 closes.
    ''' </summary>
    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1.KeyDown, T2.KeyDown, T3.KeyDown, T4.KeyDown, T5.KeyDown, T6.KeyDown
        Dim Broj As Double
        StojiNaTB = sender
        ImePolja = StojiNaTB.Name
        Select Case e.KeyCode
            Case Keys.Enter
                Select Case ImePolja
                    Case "T1"
                        ' A customer number of 0 keeps the cursor in T1.
                        If Val(StojiNaTB.Text) = 0 Then
                            StojiNaTB.Focus()
                            Exit Sub
                        End If
                        ' KomitentCit looks up StrSifra_cit and fills StrNaziv_cit, StrMesto_cit
                        ' and BooPostoji_cit; an unknown customer keeps the cursor in T1.
                        StrSifra_cit = Val(T1.Text)
                        KomitentCit()
                        lblSifraKupca.Text = StrNaziv_cit
                        lblMestoKomitent.Text = StrMesto_cit
                        If Not BooPostoji_cit Then Exit Sub
                        Skok(StojiNaTB)
                    Case "T2"
                        ' Unlike T1, T2 moves on even when no customer matches; the card labels
                        ' then keep their previous text.
                        StrSifra_cit = Val(T2.Text)
                        KomitentCit()
                        If BooPostoji_cit Then
                            lblNazivKartica.Text = StrNaziv_cit
                            lblMestoKartica.Text = StrMesto_cit
                        End If
                        Skok(StojiNaTB)
                    Case "T3"
                        Broj = Val(T3.Text)
                        ' T3 is a day count, so a receipt on the 10th with T3 = 15 shows a due
                        ' date on the 25th of the same month.
                        datum = DateAdd("d", Val(T3.Text), DatumRacuna)
                        lblValuta.Text = Format(datum, "dd/MM/yyyy")
                        Skok(StojiNaTB)
                    Case "T5"
                        ' An empty T5 skips the customer check.
                        If Len(StojiNaTB.Text) > 0 Then
                            GreskaUUnosu = False
                            Call ProveraUnosa()
                            If GreskaUUnosu Then
                                T1.Focus()
                                Exit Sub
                            End If
                            Skok(StojiNaTB)
                        Else
                            Skok(StojiNaTB)
                        End If
                    Case "T6"
                        ' T6 is the last box: saving happens here, then focus goes to printing.
                        Call UpisiZapis()
                        cmdStampaj.Focus()
                    Case Else
                        Skok(StojiNaTB)
                End Select
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        Me.Close()
                    Case Else
                        Nazad(StojiNaTB)
                End Select
            Case Keys.F1
                Select Case ImePolja
                    Case Is < "T1", Is > PosTex
                        'ako je polje unosa
                End Select
            Case Keys.F2
                ' Remembers the box so focus can return to it after the dialog.
                vintIndexTB = StojiNaTB
                Call TRAZI(e)
            Case Keys.F8
                vintIndexTB = StojiNaTB
                Select Case ImePolja
                    Case "T1", "T2"
                        frmMatKomitent.ShowDialog()
                End Select
                vintIndexTB.Focus()
            Case Keys.F10
                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")
            Case Keys.F11 'Brisanje   
                Select Case ImePolja
                    Case "T2", "T3", "T4"
                        If vbooZapisPostoji Then
                            Call BrisiZapis()
                            ' Still True means the user answered No, so the form is left
                            ' untouched.
                            If vbooZapisPostoji Then Exit Sub
                            BrisiFormu(0)
                            StojiNaTB.Enabled = False
                            T1.Enabled = True
                            T1.Focus()
                        Else
                            MsgBox("Faktura ne postoji!", MsgBoxStyle.Information, "Brisanje fakture")
                            Exit Sub
                        End If
                End Select
            Case Keys.F12 'kraj rada
                Select Case ImePolja
                    ' ImePolja was taken from StojiNaTB.Name above, so this case always matches
                    ' and F12 closes from any box.
                    Case StojiNaTB.Name
                        Call cmdKraj_Click(cmdKraj, New System.EventArgs)
                End Select
        End Select
    End Sub
    Private Sub Cmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdStampaj.KeyDown
        ' Escape on the print button returns to T5, the last editable box before T6.
        If e.KeyCode = Keys.Escape Then
            T5.Enabled = True
            T5.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub CmdKraj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdKraj.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close() : Exit Sub
    End Sub
    ''' <summary>
    ''' The form's header fields are read from RedWM, the row supplied by CitajTabeluM, while
    ''' myTable1 keeps all rows for saving.
    ''' </summary>
    Private Sub PrikaziZapis(ByRef vvarSifra As Long)
        gSQL = "SELECT * FROM KasaRacun WHERE BrojRacuna = " & vvarSifra & ""
        CitajTabeluM(myTable1, gSQL, " ")
        BrojRedova = BrojRedovaWM
        If BrojRedova = 0 Then
            BrisiFormu(1)
            vbooZapisPostoji = False
            Exit Sub
        End If
        Red1 = RedWM
        Try
            With Red1
                ' A DBNull in any of these columns raises an exception, which is handled below by
                ' showing the message and closing the form.
                lblFaktura.Text = .Item("BrojFakture")
                lblDatum.Text = Format(.Item("DatumRacuna"), "dd/MM/yyyy") 'ovo su konstante
                DatumRacuna = .Item("DatumRacuna")
                T1.Text = .Item("SifraKomitenta")
                StrSifra_cit = Val(T1.Text)
                If Not StrSifra_cit = 0 Then
                    KomitentCit()
                    lblSifraKupca.Text = StrNaziv_cit
                    lblMestoKomitent.Text = StrMesto_cit
                End If
                T2.Text = .Item("BrojNaseKartice")
                StrSifra_cit = Val(T2.Text)
                If Not StrSifra_cit = 0 Then
                    KomitentCit()
                    lblNazivKartica.Text = StrNaziv_cit
                    lblMestoKartica.Text = StrMesto_cit
                End If
                ' The date 1/1/2001 marks "no due date" and is shown as 0 days; otherwise the day
                ' difference is shown, e.g. a due date 30 days after the receipt gives 30.
                If .Item("ValutaPlacanja") = DateValue("1/1/2001") Then
                    T3.Text = 0
                Else
                    T3.Text = Val(DateDiff(DateInterval.Day, DatumRacuna, .Item("ValutaPlacanja")))
                End If
                lblValuta.Text = Format(.Item("ValutaPlacanja"), "dd/MM/yyyy")
                T4.Text = .Item("BrojFiskala")
                T5.Text = .Item("Konto")
                vbooZapisPostoji = True
            End With
        Catch myErr As Exception
            vIspravkaGrid = False
            MessageBox.Show(myErr.Message, "GRESKA", MessageBoxButtons.OK, _
             MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            Me.Close()
        Finally
            'obriši objekte prepušteni uprvljav.memoriji
        End Try
    End Sub
    ''' <summary>
    ''' Only rule checked: the customer number must be at least 1.
    ''' </summary>
    Private Sub ProveraUnosa()
        If Val(T1.Text) < 1 Then
            MsgBox("Nije uneta sifra kupca")
            GreskaUUnosu = True
        End If
    End Sub
    Private Sub UpisiZapis()
        ' Without a loaded receipt nothing is written.
        If Not vbooZapisPostoji Then MsgBox("Greska", MsgBoxStyle.Critical) : Exit Sub
        KakoJePlacenRacun = ""
        ' Every row of the receipt receives the same header values, so all rows of one receipt
        ' agree.
        For i = 0 To BrojRedova - 1
            Red1 = myTable1.Rows.Item(i)
            With Red1
                ' Rows numbered strictly between 2000 and 2100 describe payment; if several exist,
                ' the last one in table order wins.
                If ((.Item("BrojStavke")) > 2000) And ((.Item("BrojStavke")) < 2100) Then
                    KakoJePlacenRacun = .Item("BrojStavke")
                End If
                .Item("SifraKomitenta") = Val(T1.Text)
                .Item("BrojNaseKartice") = Val(T2.Text)
                ' Compared as text, so "4" or "30" sort above "3" but "2020" does not; in those
                ' cases the invoice number is stored as 0.
                If T5.Text > "3" Then
                    lblFaktura.Text = 0
                End If
                .Item("BrojFakture") = Val(lblFaktura.Text)
                ' Without a customer the due date is stored as the 1/1/2001 marker, which
                ' PrikaziZapis turns back into 0 days.
                If Val(T1.Text) = 0 Then
                    .Item("ValutaPlacanja") = DateValue("1/1/2001")
                Else
                    datum = DateAdd("d", Val(T3.Text), DatumRacuna)
                    .Item("ValutaPlacanja") = datum
                End If
                .Item("BrojFiskala") = Val(T4.Text)
                .Item("Konto") = T5.Text & ""
            End With
        Next
        ' All edited rows are written in one Update call; the grid is then reloaded from the
        ' database.
        myAdapterM.Update(myTable1)
        NalogGrid()
        ' For account 2020 the receipt must contain payment row 2001, otherwise only a warning is
        ' shown and the data stays saved.
        If T5.Text = "2020" Then
            If Val(KakoJePlacenRacun) = 2001 Then
            Else : MsgBox("FISKALNI RACUN NIJE PLACEN CEKOM !!!!!", MsgBoxStyle.Critical, " IZVBRISITE BEZGOTOVINSKI RACUN ODNOSNO KONTO 2020")

            End If
        End If
    End Sub
    ''' <summary>
    ''' Item rows are those with BrojStavke below 1000; the column indexes below follow the SELECT
    ''' order, so changing the column list means changing the widths and formats too.
    ''' </summary>
    Private Sub NalogGrid()
        gSQL1 = "SELECT BrojStavke, SifraArtikla, NazivArtikla, Kolicina, Cena, Vrednost, PopustProcenat  " & _
            " FROM KasaRacun " & _
            "WHERE BrojRacuna = " & BrojRacuna & " and BrojStavke < 1000 ORDER BY BrojStavke "
        CitajTabeluC(myTable2, gSQL1, " ")
        DataGridView1.DataSource = myTable2
        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(1).Width = 60
        DataGridView1.Columns(2).Width = 205
        DataGridView1.Columns(3).Width = 80
        DataGridView1.Columns(4).Width = 100
        DataGridView1.Columns(5).Width = 100
        DataGridView1.Columns(6).Width = 60
        DataGridView1.Columns(6).HeaderText = "Popust%"
        'Poravnanje
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        'Format
        DataGridView1.Columns(3).DefaultCellStyle.Format = "#,##0.000"
        DataGridView1.Columns(4).DefaultCellStyle.Format = "#,##0.00"
        DataGridView1.Columns(5).DefaultCellStyle.Format = "#,##0.00"
        DataGridView1.Columns(6).DefaultCellStyle.Format = "#,##0.00"
        ' The last item is selected and scrolled into view; an empty result gives -1 and skips
        ' this.
        TekuciRed = myTable2.Rows.Count - 1
        DataGridView1.ClearSelection()
        If TekuciRed > -1 Then
            DataGridView1.Rows(TekuciRed).Selected = True
            DataGridView1.FirstDisplayedScrollingRowIndex = TekuciRed
            DataGridView1.FirstDisplayedScrollingRowIndex = TekuciRed
        End If
        StrSifra_cit = 0
        KomitentCit()
    End Sub
    ''' <summary>
    ''' Deleting does not remove rows: it clears the form and calls UpisiZapis, which writes
    ''' customer 0, card 0, invoice 0, an empty Konto and the due-date marker into every row. T4 is
    ''' not cleared, so BrojFiskala is written unchanged.
    ''' </summary>
    Private Sub BrisiZapis()
        If Not vbooZapisPostoji Then Exit Sub
        Dim odgovor As Short
        odgovor = MsgBox("Da li ste sigurni ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + _
            MsgBoxStyle.DefaultButton2, "Brisanje fakture")
        If odgovor = vbNo Then Exit Sub
        T1.Text = ""
        T2.Text = ""
        T3.Text = ""
        T5.Text = ""
        lblBrojRacuna.Text = ""
        lblDatum.Text = ""
        lblFaktura.Text = ""
        lblIznos.Text = ""
        lblMestoKartica.Text = ""
        lblMestoKomitent.Text = ""
        lblNazivKartica.Text = ""
        lblOd.Text = ""
        lblSifraKupca.Text = ""
        lblValuta.Text = ""
        ' BrojRacuna is 0 before UpisiZapis, so the grid reload inside it queries receipt 0.
        BrojRacuna = 0
        datum = "1/1/2001"
        Call UpisiZapis()
        T1.Enabled = False
        T2.Enabled = False
        T3.Enabled = False
        T4.Enabled = False
        T5.Enabled = False
        cmdStampaj.Enabled = False
        cmdBrisi.Enabled = False
        ' Cleared only after saving, because UpisiZapis writes nothing while this flag is False.
        vbooZapisPostoji = False
    End Sub
    ''' <summary>
    ''' ImePolja is set in KeyDown, which fires before KeyPress; T1 accepts only digits and
    ''' Backspace, and "[" is blocked in both boxes.
    ''' </summary>
    Private Sub T1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T1.KeyPress, T2.KeyPress
        If e.KeyChar = vbBack Then Exit Sub
        If e.KeyChar = "[" Then e.KeyChar = Nothing
        If ImePolja = "T1" Then
            strCeliBrojevi = "0123456789"
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then e.KeyChar = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text and highlights the box; TRAZI also calls this directly to reselect
    ''' the text after a search.
    ''' </summary>
    Private Sub T1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles T1.Enter, T2.Enter, T3.Enter, T4.Enter, T5.Enter, T6.Enter
        StojiNaTB = sender
        StojiNaTB.Select(0, Len(StojiNaTB.Text))
        StojiNaTB.BackColor = Color.Yellow
        StojiNaTB.Focus()
    End Sub
    Private Sub T1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles T1.Leave, T2.Leave, T3.Leave, T4.Leave, T5.Leave, T6.Leave
        StojiNaTB.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Takes MAX over the whole table; when it is 0, numbering starts at vlngSIFRA_RAC * 10000 + 1,
    ''' so 5 gives 50001, otherwise max 50012 gives 50013.
    ''' </summary>
    Public Sub NajveciFaktura()
        Dim tblMajveciFakt As New DataTable
        strSQL = "SELECT MAX(BrojFakture) AS [NajFak] FROM KasaRacun"
        CitajTabelu(tblMajveciFakt, _
            strSQL, " ")
        Dim Red2 As DataRow = Module1.RedW
        If Red2("NajFak") = 0 Then
            NajFak = (vlngSIFRA_RAC * 10000) + 1
        Else : NajFak = Red2("NajFak") + 1
        End If
    End Sub
    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()

    End Sub
    Private Sub frmMatRac_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Me.Resize
        MinMaxForma(Me)
    End Sub
    Private Sub cmdBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click
        Call BrisiZapis()
    End Sub
    ''' <summary>
    ''' Saves only when T5 has text; TipFakture 104 selects the other report layout.
    ''' </summary>
    Private Sub cmdStampaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampaj.Click
        If Len(T5.Text) > 0 Then Call UpisiZapis()
        Select Case TipFakture
            Case 104
                Dim myReport As New rptFaktura104
                Call Stampa(myReport)
            Case Else
                Dim myReport As New rptFaktura
                Call Stampa(myReport)
        End Select

        cmdKraj.Focus()
    End Sub
    ''' <summary>
    ''' T6 text goes to the report parameter "Proba", and the selection formula limits the report to
    ''' one receipt, e.g. BrojRacuna 17 gives {KasaRacun.BrojRacuna}=17.
    ''' </summary>
    Private Sub Stampa(ByVal report1 As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim myParameterValues As New CrystalDecisions.Shared.ParameterValues
        Dim myParameterDiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue()
        myParameterDiscreteValue.Value = T6.Text
        myParameterValues.Add(myParameterDiscreteValue)
        report1.SetParameterValue("Proba", myParameterValues)
        report1.DataSourceConnections(0).SetConnection(putD, putD, False)
        strUslov = "{KasaRacun.BrojRacuna}=" & BrojRacuna
        report1.RecordSelectionFormula = strUslov
        frmIzvestaj.CrystalReportViewer1.DisplayGroupTree = False
        frmIzvestaj.CrystalReportViewer1.ReportSource = report1
        frmIzvestaj.ShowDialog()
        ' The report is disposed only after the modal viewer is closed.
        report1.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the customer search sorted by Naziv; the chosen number is written into the box only
    ''' when one was picked.
    ''' </summary>
    Private Sub TRAZI(ByVal e As EventArgs)
        Select Case ImePolja
            Case "T1", "T2"
                IzabranaSifra = ""
                strRedosled = "Naziv"
                FirmaDod = ""
                strSQL = _
                    "SELECT Sifra, Naziv, Mesto FROM MatKomitent"
                frmGridF2.ShowDialog()
                If Len(IzabranaSifra) > 0 Then StojiNaTB.Text = IzabranaSifra
                T1_Enter(StojiNaTB, e)
        End Select
    End Sub
    ''' <summary>
    ''' Works only for a loaded receipt. Directory.CreateDirectory does not fail if the folder
    ''' exists, and File.Copy with True overwrites an earlier contract for the same receipt.
    ''' </summary>
    Private Sub cmdUgovor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUgovor.Click
        If vbooZapisPostoji Then
            Dim putanja As String = "\UgovorEVRILIX" & Godina
            System.IO.Directory.CreateDirectory(putanja)
            sDocName = putanja & "\UGOVOR-" & BrojRacuna & ".doc"
            System.IO.File.Copy("\EVRILIX\UGOVORsablon.doc", sDocName, True)
            gSQL2 = "SELECT * FROM MatKomitent WHERE Sifra = " & Val(T1.Text)
            CitajTabeluL(myTable3, _
            gSQL2, " ")
            ' With no customer found, the copied template stays unfilled.
            If BrojRedovaWL = 0 Then Exit Sub
            Naziv = RedWL("Naziv")
            Adresa = RedWL("Mesto") & " " & RedWL("Adresa")
            Telefon = RedWL("Tel") & " " & RedWL("Tel3") & " " & RedWL("Tel4")
            UpdateDoc()
        End If
    End Sub
    ''' <summary>
    ''' Fills the copy sDocName through Word: the template's placeholders become the customer's
    ''' Naziv, Adresa and Telefon, and the document is saved in place.
    ''' </summary>
    Private Sub UpdateDoc()
        Dim oWord As New Word.Application
        Dim oDoc As Word.Document = oWord.Documents.Open(sDocName)
        oDoc.Content.Find.Execute(FindText:="<Naziv>", ReplaceWith:=Naziv, Replace:=Word.WdReplace.wdReplaceAll)
        oDoc.Content.Find.Execute(FindText:="<Adresa>", ReplaceWith:=Adresa, Replace:=Word.WdReplace.wdReplaceAll)
        oDoc.Content.Find.Execute(FindText:="<Telefon>", ReplaceWith:=Telefon, Replace:=Word.WdReplace.wdReplaceAll)
        oDoc.Save()
        oDoc.Close()
        ' Quitting ends the Word instance started in this method.
        oWord.Quit()
    End Sub
End Class
