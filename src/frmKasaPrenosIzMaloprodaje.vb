' Refreshes a cash register's price list from the retail database for year Godina, and can first
' pull documents, partners and articles from a wholesale database into that retail database.
' cmdPrenesi_Click drives every stage. It moves the shared connection cnADONet1 between the
' retail, wholesale and register databases by setting putD and calling OtvoriBazu; each exit after
' the first switch points putD back at putDoKase. Prices from four document tables are merged into
' the staging table KasaCenovnikUlaz, which is then compared with KasaCenovnik to add, rename or
' reprice articles. Changes go to an HCP register through SaljiKasi, to labels through Nalepnica
' and to a text report through IzvestajOPromenama, all working through the form's fields.
Imports System.IO
Public Class frmKasaPrenosIzMaloprodaje
    ''' <summary>
    ''' Full path of the retail database file, built from Par6 and Godina; putD is set to it
    ''' whenever the retail database must be open.
    ''' </summary>
    Dim putDoMaloprodaje As String
    Dim vSQL As String
    Dim myTable1c As New DataTable
    ''' <summary>
    ''' Value of putD saved on entry, the register database path; putD is set back to it before
    ''' returning once the connection has been moved.
    ''' </summary>
    Dim putDoKase As String
    Dim vSQL1 As String
    Dim myTable1 As New DataTable
    ''' <summary>
    ''' Key of the article being processed: the article code, or its barcode when Par9 is "DA" and
    ''' the barcode is longer than seven characters; Nalepnica also reads it.
    ''' </summary>
    Dim Sifra As String
    Dim vSQL2 As String
    Dim myTable2 As New DataTable
    Dim vSQLM As String
    Dim myTableM As New DataTable
    Dim myTableK As New DataTable
    Dim vSQLK As String
    Dim myTableL As New DataTable
    Dim vSQLL As String
    Dim myTableS As New DataTable
    Dim vSQLS As String
    Dim Naziv As String
    Dim NazivS As String
    Dim Jm As String
    ''' <summary>
    ''' Validity flag for the current price-list row; the checks set it False, and it gates saving,
    ''' adding and sending to the register.
    ''' </summary>
    Dim Dobro As Boolean
    Dim Cena As Double
    Dim Konto As String
    ''' <summary>
    ''' Set when a name, tariff or SifraUVel changed or a renamed article was re-added, so the user
    ''' is told at the end to delete articles in the register.
    ''' </summary>
    Dim MoraLiBrisanjeIzFP As Boolean
    ''' <summary>
    ''' Set for an existing article when its price changed, so a label is queued only after the row
    ''' is saved.
    ''' </summary>
    Dim StampajNalepnicu As Boolean
    ''' <summary>
    ''' Count of labels queued by Nalepnica in this form instance; SaljiKasi also uses it to pick
    ''' its first-call flag, and it decides whether the closing HCP call is sent.
    ''' </summary>
    Dim BrojNalepnica As Integer
    Dim SifraKom As Integer
    Dim SifArtikla As String
    Dim Barkod As String
    Dim FirmaArtikla As String
    Dim Sta As String
    ''' <summary>
    ''' Set by SaljiKasi after the first HCP send with flag 1, so later sends pass 0.
    ''' </summary>
    Dim Otvoren As Boolean
    ''' <summary>
    ''' Writer for the change report, created by IzvestajOPromenama on its first line and closed at
    ''' the end of cmdPrenesi_Click.
    ''' </summary>
    Dim PisiTekst As StreamWriter
    ''' <summary>
    ''' Number of report lines written; 0 means the report file has not been created in this run.
    ''' </summary>
    Dim BrojIzmena As Integer
    ''' <summary>
    ''' Pending report line; IzvestajOPromenama writes it and clears it.
    ''' </summary>
    Dim Dodatak As String
    ''' <summary>
    ''' Runs the whole transfer in stages: an optional wholesale copy, the merge of retail prices
    ''' into KasaCenovnikUlaz, and reconciliation with KasaCenovnik. Both buttons stay disabled and
    ''' the wait cursor stays on until the normal end.
    ''' </summary>
    Private Sub cmdPrenesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrenesi.Click
        MoraLiBrisanjeIzFP = False
        StampajNalepnicu = False
        cmdPrenesi.Enabled = False
        cmdKraj.Enabled = False
        ' The report counter is reset so that the first change in this run recreates the report
        ' file.
        BrojIzmena = 0
        Dodatak = ""
        Me.Cursor = Cursors.WaitCursor
        ' The file name is EVRILIX followed by the year, inside the folder Par6.
        putDoMaloprodaje = Par6 & "\EVRILIX" & Godina & ".mdb"
        If System.IO.File.Exists(putDoMaloprodaje) = False Then
            MsgBox("GODINA IZ koje zelite PRENOS NE POSTOJI", MsgBoxStyle.Information, "Obavestenje")
            Me.Cursor = Cursors.Default
            cmdKraj.Enabled = True
            Exit Sub
        End If
        ' The shared connection is closed and putD is saved so the retail database can be opened
        ' in its place; the register path comes back later from putDoKase.
        cnADONet1.Close()
        cnADONet1.Dispose()
        putDoKase = putD
        putD = putDoMaloprodaje
        Call OtvoriBazu()
        ' A wholesale folder counts as configured only when Par5 is longer than three characters;
        ' otherwise the whole wholesale stage is skipped.
        If Len(Par5) > 3 Then
            Dim putDoVeleprodaje As String = Par5 & "\EVRILIX" & Godina & ".mdb"
            ' If wholesale and retail resolve to the same file, each DELETE below would empty the
            ' very table the following INSERT reads from, so the run stops and the register
            ' database is reopened.
            If putDoVeleprodaje = putDoMaloprodaje Then
                MsgBox("Ne sme da postoji put do veleprodaje, PREKIDAM RAD", MsgBoxStyle.OkOnly, " GRESKA")
                cnADONet1.Close()
                putD = putDoKase
                Call OtvoriBazu()
                Me.Cursor = Cursors.Default
                cmdKraj.Enabled = True
                Exit Sub
            End If
            ' A missing wholesale file only produces a notice; the run continues with whatever the
            ' retail database already holds.
            If System.IO.File.Exists(putDoVeleprodaje) = False Then
                MsgBox("BAZA VELEPRODAJE NIJE ONLINE ILI NE POSTOJI!", MsgBoxStyle.Information, "Obavestenje")
            Else

                Label3.Text = "PRENOS IZ VELEPRODAJE u MALOPRODAJU"
                ' With vKasaVeleprodaja 0, the retail copies of the document tables are replaced
                ' by this firm's and store's rows from wholesale. RobIRac is filtered on
                ' Prodavnica and the other tables on Magacin, both compared with Val(Par4).
                If vKasaVeleprodaja = 0 Then
                    'VUCI IZ VELEPRODAJE
                    'RobIRac
                    Label2.Text = "BRISEM RobIRac"
                    Me.Refresh()
                    mySelectComand.CommandType = CommandType.Text
                    ' Every row is deleted, not only this firm's, so after the INSERT the local
                    ' table holds exactly the rows selected from wholesale.
                    mySelectComand.CommandText = "DELETE  FROM RobIRac"
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery

                    Label2.Text = " RobIRac "
                    Me.Refresh()
                    mySelectComand.CommandType = CommandType.Text
                    ' The IN 'path' clause lets the Access engine read RobIrac straight from the
                    ' wholesale file over the current connection; SELECT * needs both tables to
                    ' have the same columns in the same order.
                    mySelectComand.CommandText = "INSERT INTO RobIRac SELECT * FROM RobIrac in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Prodavnica = " & Val(Par4)
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery
                    Me.Refresh()
                    ' When vPrenosSamoInternihRacuna is nonzero, only RobIRac is refreshed;
                    ' RobKalM, RobNiveM and RobOst stay as they were in retail.
                    If vPrenosSamoInternihRacuna = 0 Then
                        'RobKalM
                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "DELETE  FROM RobKalM"
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery

                        Label2.Text = " RobKalM "
                        Me.Refresh()
                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "INSERT INTO RobKalM SELECT * FROM RobKalM in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Magacin = " & Val(Par4)
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery

                        'RobNiveM


                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "DELETE  FROM RobNiveM"
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery

                        Label2.Text = " RobNiveM "
                        Me.Refresh()
                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "INSERT INTO RobNiveM SELECT * FROM RobNiveM in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Magacin = " & Val(Par4)
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery

                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "DELETE  FROM RobOst"
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery

                        Label2.Text = " RobOst "
                        Me.Refresh()
                        mySelectComand.CommandType = CommandType.Text
                        mySelectComand.CommandText = "INSERT INTO RobOst SELECT * FROM RobOst in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Magacin = " & Val(Par4)
                        mySelectComand.Connection = cnADONet1
                        Razno = mySelectComand.ExecuteNonQuery
                    End If
                End If

                ' With vKasaVeleprodaja 1, only RobNiveM and RobIRac are refreshed; RobKalM and
                ' RobOst keep their retail contents.
                If vKasaVeleprodaja = 1 Then
                    mySelectComand.CommandType = CommandType.Text
                    mySelectComand.CommandText = "DELETE  FROM RobNiveM"
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery

                    Label2.Text = " RobNiveM u MAL"
                    Me.Refresh()
                    mySelectComand.CommandType = CommandType.Text
                    mySelectComand.CommandText = "INSERT INTO RobNiveM SELECT * FROM RobNiveM in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Magacin = " & Val(Par4)
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery

                    Label2.Text = "BRISEM RobIRac u MAL"
                    Me.Refresh()
                    mySelectComand.CommandType = CommandType.Text
                    mySelectComand.CommandText = "DELETE  FROM RobIRac"
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery

                    Label2.Text = " RobIRac u MAL"
                    Me.Refresh()
                    mySelectComand.CommandType = CommandType.Text
                    mySelectComand.CommandText = "INSERT INTO RobIRac SELECT * FROM RobIrac in '" & putDoVeleprodaje & "' WHERE Firma = " & vlngSIFRA_FIRME & " AND Prodavnica = " & Val(Par4)
                    mySelectComand.Connection = cnADONet1
                    Razno = mySelectComand.ExecuteNonQuery

                    Me.Refresh()

                End If
                'MatKomitent

                Label2.Text = " KOMITENTI"
                Me.Refresh()
                ' Partners are read from wholesale through IN while the retail database is still
                ' open, so Komitenti inserts the missing ones into retail.
                vSQLL = "SELECT * FROM MatKomitent in '" & putDoVeleprodaje & "'"
                CitajTabeluL(myTableL, vSQLL, " ")
                Call Komitenti()
                myTableL.Reset()


                'MatArtikla
                Label2.Text = " ARTIKLI "
                Me.Refresh()
                myTableL.Reset()

                ' The article query below names no external file, so the connection is moved to
                ' wholesale to run it and moved back to retail right after.
                cnADONet1.Close()
                cnADONet1.Dispose()
                putD = putDoVeleprodaje
                Call OtvoriBazu()

                vSQLL = "SELECT MatArtikla.Firma, MatArtikla.Sifra, MatArtikla.Naziv, " & _
                         " MatArtikla.Jm, MatArtikla.Tb, MatArtikla.Tip, MatArtikla.Indikator," & _
                         " MatArtikla.Taksa, MatArtikla.Kalo, MatArtikla.AkcizaUp, MatArtikla.AkcizaUDin," & _
                         " MatArtikla.IndikatorVA, MatArtikla.Tezina, MatArtikla.BrojUPakovanju, MatArtikla.Grupa," & _
                         " MatArtikla.Barkod, MatArtikla.ValutaDana, MatArtikla.Zamena, MatArtikla.Koeficijent," & _
                         " MatArtikla.Rezerva, MatArtikla.Rezerva1, MatArtikla.Rezerva2, MatArtikla.PlanskaCena," & _
                         " MatArtikla.Korisnik " & _
                         " FROM   MatArtikla   ORDER BY MatArtikla.Sifra;"
                ' In this mode only articles that appear in this firm's and store's RobNiveM rows
                ' are taken, grouped by Firma and Sifra; Min picks one value per column when the
                ' join yields several rows for one article. The column order matches the plain
                ' query, which the positional copy below relies on.
                If vKasaVeleprodaja = 1 Then
                    vSQLL = "SELECT MatArtikla.Firma, MatArtikla.Sifra, Min(MatArtikla.Naziv) AS MinOfNaziv, " & _
                           "Min(MatArtikla.Jm) AS MinOfJm, Min(MatArtikla.Tb) AS MinOfTb, Min(MatArtikla.Tip) AS MinOfTip, " & _
                           "Min(MatArtikla.Indikator) AS MinOfIndikator, Min(MatArtikla.Taksa) AS MinOfTaksa, Min(MatArtikla.Kalo) AS MinOfKalo, " & _
                           "Min(MatArtikla.AkcizaUp) AS MinOfAkcizaUp, Min(MatArtikla.AkcizaUDin) AS MinOfAkcizaUDin, " & _
                           "Min(MatArtikla.IndikatorVA) AS MinOfIndikatorVA, Min(MatArtikla.Tezina) AS MinOfTezina, " & _
                           "Min(MatArtikla.BrojUPakovanju) AS MinOfBrojUPakovanju, Min(MatArtikla.Grupa) AS MinOfGrupa, " & _
                           "Min(MatArtikla.Barkod) AS MinOfBarkod, Min(MatArtikla.ValutaDana) AS MinOfValutaDana, " & _
                           "Min(MatArtikla.Zamena) AS MinOfZamena, Min(MatArtikla.Koeficijent) AS MinOfKoeficijent, " & _
                           "Min(MatArtikla.Rezerva) AS MinOfRezerva, Min(MatArtikla.Rezerva1) AS MinOfRezerva1, " & _
                           "Min(MatArtikla.Rezerva2) AS MinOfRezerva2, Min(MatArtikla.PlanskaCena) AS MinOfPlanskaCena, " & _
                           "Min(MatArtikla.Korisnik) AS MinOfKorisnik " & _
                           " FROM RobNiveM INNER JOIN MatArtikla ON (RobNiveM.Sifarnik = MatArtikla.Firma) " & _
                           "AND (RobNiveM.SifArtikla = MatArtikla.Sifra) " & _
                           " WHERE RobNiveM.Firma =" & vlngSIFRA_FIRME & " AND RobNiveM.Magacin = " & Val(Par4) & _
                           " GROUP BY MatArtikla.Firma, MatArtikla.Sifra " & _
                           " ORDER BY MatArtikla.Sifra;"
                End If
                CitajTabeluL(myTableL, vSQLL, " ")

                cnADONet1.Close()
                cnADONet1.Dispose()
                putD = putDoMaloprodaje
                Call OtvoriBazu()
                ' Math.Max keeps the maximum at 0 when no rows were read, since BrojRedovaWL - 1
                ' would then be -1.
                ProgressBar1.Maximum = Math.Max(BrojRedovaWL - 1, 0)
                ProgressBar1.Value = 0
                For i As Integer = 0 To BrojRedovaWL - 1
                    ProgressBar1.Value = i
                    RedWL = myTableL.Rows.Item(i)
                    FirmaArtikla = RedWL.Item("Firma")
                    SifArtikla = RedWL.Item("Sifra")
                    ' Each wholesale article is matched in retail MatArtikla by Firma and Sifra;
                    ' the code is quoted because Sifra is compared as text here.
                    vSQLS = "SELECT * FROM MatArtikla WHERE Firma  = " & FirmaArtikla & " And Sifra ='" & SifArtikla & "'"
                    CitajTabeluS(myTableS, vSQLS, " ")
                    ' With no match a new row is built and appended; with a match, the row held in
                    ' RedWS is overwritten in place.
                    If BrojRedovaWS = 0 Then
                        RedWS = myTableS.NewRow
                    End If
                    Dim ix As Integer = 0
                    ' Columns are copied by position, not by name, so the wholesale query must
                    ' list its columns in the retail table's order and have at least as many. For
                    ' example, target column 2 receives source column 2 (Naziv or MinOfNaziv).
                    For Each kol As DataColumn In myTableS.Columns
                        RedWS.Item(ix) = RedWL.Item(ix)
                        ix = ix + 1
                    Next
                    If BrojRedovaWS = 0 Then
                        myTableS.Rows.Add(RedWS)
                    End If
                    ' Each article is saved before the next lookup through CitajTabeluS.
                    myAdapterS.Update(myTableS)
                Next i
                myTableL.Reset()

            End If
        End If

        ' Builds one list of prices from four sources, each joined to MatArtikla on code and firm
        ' and limited to this firm and store. RobIRac gives MpCena and KontoP, RobKalM gives
        ' VpCena, RobNiveM gives VpCenaN except rows with VP 47, and RobOst gives Cena but only
        ' for a nonzero price, positive Ulaz and a date other than the first of January of Godina.
        ' All four selects must return the same eleven columns in the same order, with the price
        ' aliased to MpCena.
        vSQL = "SELECT RobIRac.Firma, RobIRac.SifArtikla, MatArtikla.Naziv, MatArtikla.Jm, MatArtikla.Tb, MatArtikla.Barkod, KontoP AS Konto, " & _
                          "RobIRac.MpCena, RobIRac.DatDokumenta,  RobIRac.BrojDokumenta, RobIRac.NazivTabele " & _
                          "FROM (RobIRac INNER JOIN MatArtikla ON (RobIRac.SifArtikla = MatArtikla.Sifra) " & _
                          "AND (RobIRac.Sifarnik = MatArtikla.Firma)) WHERE RobIRac.Firma =" & vlngSIFRA_FIRME & _
                          " AND RobIRac.Prodavnica =" & Val(Par4) & " UNION ALL " & _
                          " SELECT RobKalM.Firma, RobKalM.SifArtikla, MatArtikla.Naziv, MatArtikla.Jm, MatArtikla.Tb, MatArtikla.Barkod, RobKalM.Konto, RobKalM.VpCena as MpCena, " & _
                          "RobKalM.DatDokumenta, RobKalM.BrojDokumenta, RobKalM.NazivTabele " & _
                          "FROM RobKalM INNER JOIN MatArtikla ON (RobKalM.SifArtikla = MatArtikla.Sifra) " & _
                          "AND (RobKalM.Sifarnik = MatArtikla.Firma) WHERE RobKalM.Firma =" & vlngSIFRA_FIRME & _
                          " AND RobKalM.Magacin = " & Val(Par4) & " UNION ALL " & _
                          "SELECT RobNiveM.Firma, RobNiveM.SifArtikla, MatArtikla.Naziv, MatArtikla.Jm, MatArtikla.Tb, MatArtikla.Barkod, RobNiveM.Konto, RobNiveM.VpCenaN as MpCena, " & _
                          "RobNiveM.DatDokumenta, RobNiveM.BrojDokumenta, RobNiveM.NazivTabele " & _
                          "FROM RobNiveM INNER JOIN MatArtikla ON (RobNiveM.SifArtikla = MatArtikla.Sifra) " & _
                          "AND (RobNiveM.Sifarnik = MatArtikla.Firma) WHERE RobNiveM.Firma =" & vlngSIFRA_FIRME & _
                          " AND RobNiveM.Magacin = " & Val(Par4) & _
                          " AND VP <> 47 UNION ALL " & _
                          "SELECT RobOst.Firma, RobOst.SifArtikla, MatArtikla.Naziv, MatArtikla.Jm, MatArtikla.Tb, MatArtikla.Barkod, RobOst.Konto, RobOst.Cena as MpCena, " & _
                          "RobOst.DatDokumenta, RobOst.BrojDokumenta, RobOst.NazivTabele " & _
                          "FROM RobOst INNER JOIN MatArtikla ON (RobOst.SifArtikla = MatArtikla.Sifra) " & _
                          "AND (RobOst.Sifarnik = MatArtikla.Firma) WHERE RobOst.Firma =" & vlngSIFRA_FIRME & _
                          " AND RobOst.Magacin = " & Val(Par4) & " AND RobOst.Cena<>0 AND RobOst.Ulaz>0 AND RobOst.DatDokumenta <> #01/01/" & Godina & "#;"
        CitajTabeluC(myTable1c, vSQL, " ")
        ' With nothing to transfer, the register database is reopened and the form is closed.
        If BrojRedovaWc = 0 Then
            MsgBox("NEMA PODATAKA ZA PRENOS", MsgBoxStyle.OkOnly, "GREKA")
            cnADONet1.Close()
            putD = putDoKase
            Call OtvoriBazu()
            Me.Close()
            Exit Sub
        End If

        ' Retail partners are read while retail is still open; after the switch to the register
        ' database, Komitenti inserts the ones missing there.
        vSQLL = "SELECT * FROM MatKomitent"
        CitajTabeluL(myTableL, vSQLL, " ")

        cnADONet1.Close()
        cnADONet1.Dispose()
        putD = putDoKase
        Call OtvoriBazu()

        Label3.Text = "PUNJENJE KASE IZ MALOPRODAJE"

        Label2.Text = "KOMITENTI"
        Me.Refresh()
        Call Komitenti()

        mySelectComand.CommandType = CommandType.Text
        ' The staging table is emptied on each run so it holds only prices rebuilt from the query
        ' above.
        mySelectComand.CommandText = "DELETE * FROM KasaCenovnikUlaz"
        mySelectComand.Connection = cnADONet1
        Razno = mySelectComand.ExecuteNonQuery

        mySelectComand.CommandType = CommandType.Text
        ' Today's labels are removed first so a repeated run on the same day does not queue
        ' duplicates; the emptied set is then loaded into myTableM so Nalepnica can append to it.
        mySelectComand.CommandText = "DELETE  FROM Nalepnice WHERE Datum =#" & Now.Date & "#"
        mySelectComand.Connection = cnADONet1
        Razno = mySelectComand.ExecuteNonQuery

        vSQLM = "SELECT * FROM Nalepnice WHERE Datum =#" & Now.Date & "#"
        CitajTabeluM(myTableM, vSQLM, " ")

        Label2.Text = "RADNA"
        Me.Refresh()

        ' BrojRedovaWc is at least 1 here because the empty case exited above.
        ProgressBar1.Maximum = BrojRedovaWc - 1
        ProgressBar1.Value = 0
        For i As Integer = 0 To BrojRedovaWc - 1
            RedWc = myTable1c.Rows.Item(i)
            ProgressBar1.Value = i
            ' Each union row is folded into KasaCenovnikUlaz under its key Sifra, so several
            ' documents for one article end up as one staging row.
            Sifra = Trim(RedWc.Item("SifArtikla"))
            If Not IsDBNull(RedWc.Item("Barkod")) Then
                Barkod = Trim(RedWc.Item("Barkod"))
            Else
                Barkod = ""
            End If
            ' With Par9 "DA", a barcode of eight or more characters replaces the article code as
            ' the register key; shorter or missing barcodes keep the code. The article code itself
            ' is kept in SifraUVel either way.
            If Par9 = "DA" Then
                If Len(Barkod) > 7 Then
                    Sifra = Barkod
                End If
            End If

            vSQL1 = "SELECT * FROM KasaCenovnikUlaz WHERE Sifra = '" & Sifra & "'"
            CitajTabelu1(myTable1, vSQL1, " ")
            ' For the first document with this key its data is copied as is; Grupa is always 0 in
            ' staging.
            If BrojRedovaW1 = 0 Then
                RedW1 = myTable1.NewRow
                With RedW1
                    .Item("Sifra") = Sifra
                    .Item("Naziv") = Trim(RedWc.Item("Naziv")).ToString
                    .Item("Jm") = Trim(RedWc.Item("Jm")).ToString
                    .Item("Tarifa") = Trim(RedWc.Item("Tb"))
                    .Item("Konto") = RedWc.Item("Konto")
                    .Item("Grupa") = 0
                    .Item("SifraUVel") = Trim(RedWc.Item("SifArtikla"))
                    .Item("Cena") = RedWc.Item("MpCena")
                    .Item("DatumPoslednjeCene") = RedWc.Item("DatDokumenta")
                    .Item("BrojDokumenta") = RedWc.Item("BrojDokumenta")
                    .Item("NazivTabele") = RedWc.Item("NazivTabele").ToString
                End With
                myTable1.Rows.Add(RedW1)
            Else

                ' A later document replaces the price only if it ranks higher. A later
                ' DatDokumenta wins; on the same date the greater NazivTabele wins; on the same
                ' date and table the greater BrojDokumenta wins. For example, two rows from the
                ' same table and day with document numbers 12 and 15 leave the price of document
                ' 15, whichever comes first.
                If RedWc.Item("DatDokumenta") > RedW1.Item("DatumPoslednjeCene") Then
                    RedW1.Item("Cena") = RedWc.Item("MpCena")
                    RedW1.Item("NazivTabele") = RedWc.Item("NazivTabele")
                    RedW1.Item("BrojDokumenta") = RedWc.Item("BrojDokumenta")
                    RedW1.Item("DatumPoslednjeCene") = RedWc.Item("DatDokumenta")
                Else
                    If RedWc.Item("DatDokumenta") = RedW1.Item("DatumPoslednjeCene") Then

                        If RedWc.Item("NazivTabele") > RedW1.Item("NazivTabele") Then
                            RedW1.Item("Cena") = RedWc.Item("MpCena")
                            RedW1.Item("DatumPoslednjeCene") = RedWc.Item("DatDokumenta")
                            RedW1.Item("NazivTabele") = RedWc.Item("NazivTabele")
                            RedW1.Item("BrojDokumenta") = RedWc.Item("BrojDokumenta")
                        Else
                            If RedWc.Item("NazivTabele") = RedW1.Item("NazivTabele") Then

                                If RedWc.Item("BrojDokumenta") > RedW1.Item("BrojDokumenta") Then
                                    RedW1.Item("Cena") = RedWc.Item("MpCena")
                                    RedW1.Item("DatumPoslednjeCene") = RedWc.Item("DatDokumenta")
                                    RedW1.Item("BrojDokumenta") = RedWc.Item("BrojDokumenta")
                                End If

                            End If
                        End If
                    End If
                End If

            End If
            ' Each row is saved right away because the next iteration looks its key up again
            ' through CitajTabelu1, and a repeated key must find the row just written.
            myAdapter1.Update(myTable1)
        Next i
        Label2.Text = "CENOVNIK"
        Me.Refresh()
        ' The complete staging table is reloaded so each entry can be reconciled against the
        ' register price list KasaCenovnik.
        vSQL1 = "SELECT * FROM KasaCenovnikUlaz "
        CitajTabelu1(myTable1, vSQL1, " ")
        ' An empty staging table ends the run here, with the register database open.
        If BrojRedovaW1 = 0 Then
            Exit Sub
        End If
        Dobro = True
        ProgressBar1.Maximum = BrojRedovaW1 - 1
        ProgressBar1.Value = 0
        For i As Integer = 0 To BrojRedovaW1 - 1
            ProgressBar1.Value = i
            RedW1 = myTable1.Rows.Item(i)
            Dobro = True
            ' CitajCenovnik sets Sifra from the staging row and loads the matching KasaCenovnik
            ' rows into myTable2; none found means the article is new.
            Call CitajCenovnik()
            If BrojRedovaW2 = 0 Then
                Call NoviArtikal()
            Else

                Naziv = Trim(RedW1.Item("Naziv"))
                NazivS = Trim(RedW2.Item("Naziv"))
                Jm = Trim(RedW1.Item("Jm"))
                Konto = Trim(RedW1.Item("Konto"))
                StampajNalepnicu = False
                ' Stored names are the output of ProveraNaziva(Naziv, Jm), so the staging name
                ' goes through the same function before the comparison. A changed name is not
                ' edited in place: the register is sent "D", the last matching row is deleted, and
                ' NoviArtikal re-adds the article, sends it and queues a label.
                If ProveraNaziva(Naziv, Jm) <> NazivS Then

                    Dodatak = RedW2.Item("Sifra").PadRight(15, " ") & NazivS.PadRight(40, " ") & ((Trim(Naziv)) & " :" & Jm).ToString.PadRight(40, " ") & " NAZIV"
                    Call IzvestajOPromenama()

                    Call SaljiKasi("D")
                    myTable2.Rows.Item(BrojRedovaW2 - 1).Delete()
                    myAdapter2.Update(myTable2)
                    Dobro = True
                    Call CitajCenovnik()
                    Call NoviArtikal()
                    MoraLiBrisanjeIzFP = True

                    ' Dobro False skips the price, tariff and other updates below, because
                    ' NoviArtikal has already written the new row.
                    Dobro = False
                End If
                If Dobro Then
                    ' Format rounds the staging price to two decimals before the range check and
                    ' the comparison; for example, 99.999 becomes 100.00 and 12.344 becomes 12.34.
                    ' Prices from 0.01 to 999999 are accepted.
                    Cena = Format(Val(RedW1.Item("Cena")), "0.00")

                    If Val(Cena) < 0.01 Or Val(Cena) > 999999 Then
                        MsgBox("NE VALJA CENA NA  SIFRI " & Sifra & " NE SME BITI " & Cena & "  Promenite je.")
                        Dobro = False

                    End If


                    ' A price change is reported with the old and new price right-aligned in 20
                    ' characters each, so a change from 120 to 135.5 prints 120.00 and 135.50. The
                    ' change is then sent to the register as "P" and marked for a label.
                    If Dobro And Cena <> RedW2.Item("Cena") Then
                        Dodatak = RedW2.Item("Sifra").PadRight(15, " ") & NazivS.PadRight(40, " ") & Format(RedW2.Item("Cena"), "0.00").ToString.PadLeft(20, " ") & Format(Cena, "0.00").ToString.PadLeft(20, " ") & " CENA"
                        Call IzvestajOPromenama()
                        RedW2.Item("Cena") = Cena
                        Call SaljiKasi("P")
                        StampajNalepnicu = True
                    End If
                    ' Val of the trimmed tariff must lie between 1 and 2; "3" fails, and so does
                    ' an empty value, which Val turns into 0. A failure blocks the save at the end
                    ' of this row.
                    If Val(Trim(RedW1.Item("Tarifa"))) < 1 Or Val(Trim(RedW1.Item("Tarifa"))) > 2 Then
                        MsgBox("NE VALJA TARIFA NA  SIFRI " & Sifra & " NE SME BITI " & Trim(RedW1.Item("Tarifa")) & "  Promenite je.")
                        Dobro = False
                    End If
                    ' A tariff difference is reported and stored as a number; it is not sent to
                    ' the register here, and MoraLiBrisanjeIzFP is set instead.
                    If Val(Trim(RedW1.Item("Tarifa"))) <> Val(Trim(RedW2.Item("Tarifa"))) Then
                        Dodatak = RedW2.Item("Sifra").PadRight(15, " ") & NazivS.PadRight(40, " ") & Val(Trim(RedW2.Item("Tarifa"))).ToString.PadRight(10, " ") & Val(Trim(RedW1.Item("Tarifa"))).ToString.PadRight(10, " ") & "                     TARIFA"
                        Call IzvestajOPromenama()
                        RedW2.Item("Tarifa") = Val(Trim(RedW1.Item("Tarifa")))
                        MoraLiBrisanjeIzFP = True
                    End If

                    ' SifraUVel is compared and stored as a number through Val, so "007" and "7"
                    ' count as equal.
                    If Val(Trim(RedW1.Item("SifraUVel"))) <> Val(Trim(RedW2.Item("SifraUVel"))) Then
                        RedW2.Item("SifraUVel") = Val(Trim(RedW1.Item("SifraUVel")))
                        MoraLiBrisanjeIzFP = True
                    End If

                    ' DatumPoslednjeCene only moves forward: a null stored date takes the staging
                    ' date, and otherwise the later of the two is kept.
                    If Not IsDBNull(RedW2.Item("DatumPoslednjeCene")) Then
                        If RedW1.Item("DatumPoslednjeCene") > RedW2.Item("DatumPoslednjeCene") Then
                            RedW2.Item("DatumPoslednjeCene") = RedW1.Item("DatumPoslednjeCene")
                        End If
                    Else
                        RedW2.Item("DatumPoslednjeCene") = RedW1.Item("DatumPoslednjeCene")
                    End If

                    ' Konto is taken from staging whenever the stored value differs or is null.
                    If Not IsDBNull(RedW2.Item("Konto")) Then
                        If Konto <> RedW2.Item("Konto") Then
                            RedW2.Item("Konto") = Konto
                        End If
                    Else
                        RedW2.Item("Konto") = Konto
                    End If
                    ' Nothing is written unless every check passed, and the label is queued only
                    ' after the save, so it carries the saved price.
                    If Dobro Then
                        myAdapter2.Update(myTable2)
                        If StampajNalepnicu Then
                            Call Nalepnica()
                        End If

                    End If

                End If
            End If
        Next i
        myTable1c.Reset()
        ' For an HCP register a closing call with flag "2" is sent once, and only when at least
        ' one label was queued in this form instance.
        If vTipKase = "HCPKasa" Then
            If BrojNalepnica > 0 Then
                PosaljiNaKasuHCP("2", "", "", "", "", "0", "", "", "", "")
            End If
        End If
        ' BrojNalepnica counts the new articles plus the price changes.
        Label1.Text = "Promenjeno cena : " & BrojNalepnica
        If MoraLiBrisanjeIzFP Then
            MsgBox("DOSLO JE DO IZMENE U NAZIVU, CIM BUDE MOGUCE BRISITE ARTIKLE U KASI", MsgBoxStyle.OkOnly, "ZAKLJUCITE DAN PRE BRISANJA")
        End If
        ' The report file exists only if a line was written, so it is closed and opened in Notepad
        ' only in that case.
        If BrojIzmena > 0 Then
            PisiTekst.Close()
            System.Diagnostics.Process.Start("notepad.exe", "\EVRILIX\IzvestajOPromenama.TXT")
        End If
        Me.Cursor = Cursors.Default
        cmdKraj.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads the KasaCenovnik rows for the current staging key into myTable2 and leaves that key in
    ''' Sifra for the later steps and for Nalepnica.
    ''' </summary>
    Private Sub CitajCenovnik()
        Sifra = Trim(RedW1.Item("Sifra"))
        vSQL2 = "SELECT * FROM KasaCenovnik WHERE Sifra = '" & Sifra & "'"
        CitajTabelu2(myTable2, vSQL2, " ")
    End Sub
    ''' <summary>
    ''' Adds staging row RedW1 to KasaCenovnik when its name, tariff and price pass, then sends it
    ''' to the register as "N", queues a label and reports it as NOVI. The caller sets Dobro True
    ''' beforehand; if a check fails, RedW2 stays unfilled and nothing is saved.
    ''' </summary>
    Private Sub NoviArtikal()

        RedW2 = myTable2.NewRow
        With RedW2
            Naziv = Trim(RedW1.Item("Naziv"))
            Jm = Trim(RedW1.Item("Jm"))
            ' ProveriNazivIJm clears Dobro for an empty name or unit, or when the name is already
            ' used under another code.
            Call ProveriNazivIJm()
            ' For GP550 and HCPKasa, Dobro is set True here, so the result of ProveriNazivIJm is
            ' discarded for those register types. Other types also get a message whenever NazivCit
            ' found a match.
            If vTipKase = "GP550" Or vTipKase = "HCPKasa" Then
                Dobro = True
            Else
                If booPostoji_cit Then
                    MsgBox("ISTI NAZIV NA SIFRAMA " & Sifra & " i " & strSifra2_cit & "  Promenite naziv.")
                    Dobro = False
                End If
            End If


            If Val(Trim(RedW1.Item("Tarifa"))) < 1 Or Val(Trim(RedW1.Item("Tarifa"))) > 2 Then
                MsgBox("NE VALJA TARIFA NA  SIFRI " & Sifra & " NE SME BITI " & Trim(RedW1.Item("Tarifa")) & "  Promenite je.")
                Dobro = False
            End If
            Cena = Format(Val(RedW1.Item("Cena")), "0.00")

            If Val(Cena) < 0.01 Or Val(Cena) > 999999 Then
                MsgBox("NE VALJA CENA NA  SIFRI " & Sifra & " NE SME BITI " & Cena & "  Promenite je.")
                Dobro = False

            End If
            If Dobro Then
                .Item("Sifra") = Sifra
                ' The name is stored in the ProveraNaziva form, which the rename check in
                ' cmdPrenesi_Click compares against.
                .Item("Naziv") = ProveraNaziva(Naziv, Jm)
                .Item("Jm") = Jm
                .Item("Tarifa") = Trim(RedW1.Item("Tarifa"))
                .Item("Konto") = RedW1.Item("Konto")
                .Item("Grupa") = RedW1.Item("Grupa")
                .Item("SifraUVel") = RedW1.Item("SifraUVel")
                .Item("Cena") = Cena
                ' A new article starts with zero stock, no discount and no discount period.
                .Item("Stanje") = 0
                .Item("PopustZnak") = " "
                .Item("PopustProcenat") = 0
                .Item("PopustOd") = DBNull.Value
                .Item("PopustDo") = DBNull.Value
                .Item("Vrsta") = " "
                .Item("LagerMin") = 0
                .Item("DatumPoslednjeCene") = RedW1.Item("DatumPoslednjeCene")
            End If
        End With
        If Dobro Then
            myTable2.Rows.Add(RedW2)
            myAdapter2.Update(myTable2)

            ' The send comes before Nalepnica raises BrojNalepnica, so on the first send of a run
            ' SaljiKasi still sees 0 and passes the opening flag.
            Call SaljiKasi("N")

            Call Nalepnica()
            Dodatak = RedW2.Item("Sifra").PadRight(15, " ") & RedW2.Item("Naziv").PadRight(40, " ") & Format(RedW2.Item("Cena"), "0.00").ToString.PadLeft(20, " ") & "                     NOVI"
            Call IzvestajOPromenama()
        End If
    End Sub
    ''' <summary>
    ''' Sends RedW2 to an HCP register along with the code in Sta; the callers pass "N" for a new
    ''' article, "P" for a price change and "D" before a rename. Other register types get nothing.
    ''' The first argument is 1 only on the first send while no label is queued, and 0 after that;
    ''' the closing 2 is sent from cmdPrenesi_Click.
    ''' </summary>
    Private Sub SaljiKasi(ByVal Sta As String)
        If vTipKase = "HCPKasa" Then
            Dim Int As Integer = 0
            If Not Otvoren Then
                If BrojNalepnica = 0 Then
                    Int = 1
                    Otvoren = True
                End If
            End If
            Call PosaljiNaKasuHCP(Int, Val(RedW2.Item("Sifra")), RedW2.Item("Naziv"), RedW2.Item("Tarifa"), "", RedW2.Item("Cena"), "", RedW2.Item("Jm"), "", Sta)
        End If
    End Sub
    ''' <summary>
    ''' Validates Naziv and Jm for a new article; either one being empty clears Dobro. The
    ''' ProveraNaziva form of the name goes to NazivCit through strSifra_cit, and the result is read
    ''' back from booPostoji_cit and strSifra2_cit. A match under the same code is accepted, while a
    ''' match under another code clears Dobro.
    ''' </summary>
    Private Sub ProveriNazivIJm()
        If Len(Naziv) < 1 Then
            Dobro = False
        End If
        If Len(Jm) < 1 Then
            Dobro = False
        End If

        strSifra_cit = ProveraNaziva(Naziv, Jm)

        Call NazivCit()
        If booPostoji_cit = False Then
            Exit Sub
        End If
        If Sifra = strSifra2_cit Then
            Dim stop001 As Integer = 1
        Else
            Dobro = False
        End If

    End Sub
    ''' <summary>
    ''' Queues one label for today from the fields Sifra, Naziv and Cena, so callers must set them
    ''' first; it is saved at once and counted in BrojNalepnica.
    ''' </summary>
    Private Sub Nalepnica()
        RedWM = myTableM.NewRow
        With RedWM
            .Item("Datum") = Now.Date
            .Item("Sifra") = Sifra
            .Item("Naziv") = Naziv
            .Item("Cena") = Cena
            .Item("Ind1") = 0
            .Item("Ind2") = 0
        End With
        myTableM.Rows.Add(RedWM)
        myAdapterM.Update(myTableM)
        BrojNalepnica = BrojNalepnica + 1
    End Sub

    ''' <summary>
    ''' Copies partners from myTableL into MatKomitent of whichever database is currently open,
    ''' inserting only codes not found there; existing partners are left unchanged. Each code is
    ''' looked up with its own query, and each insert is saved at once.
    ''' </summary>
    Private Sub Komitenti()
        ProgressBar1.Maximum = Math.Max(BrojRedovaWL - 1, 0)
        ProgressBar1.Value = 0
        For i As Integer = 0 To BrojRedovaWL - 1
            ProgressBar1.Value = i
            RedWL = myTableL.Rows.Item(i)
            With RedWL
                ' Sifra is numeric here, so the lookup is unquoted; a code that appears twice in
                ' myTableL finds the row saved on the earlier pass.
                SifraKom = .Item("sifra")
                vSQLK = "SELECT * FROM MatKomitent WHERE Sifra = " & SifraKom
                CitajTabeluK(myTableK, vSQLK, " ")
                If BrojRedovaWK = 0 Then
                    RedWK = myTableK.NewRow
                    RedWK("Sifra") = .Item("Sifra")
                    RedWK("Naziv") = .Item("Naziv")
                    RedWK("Adresa") = .Item("Adresa")
                    RedWK("PTT") = .Item("PTT")
                    RedWK("Mesto") = .Item("Mesto")
                    RedWK("Ziro") = .Item("Ziro")
                    RedWK("Ziro1") = .Item("Ziro1")
                    RedWK("MB") = .Item("MB")
                    RedWK("SD") = .Item("SD")
                    RedWK("PIB") = .Item("PIB")
                    RedWK("PDV") = .Item("PDV")
                    RedWK("TeL") = .Item("TeL")
                    RedWK("Tel3") = .Item("Tel3")
                    RedWK("Tel4") = .Item("Tel4")
                    RedWK("Email") = .Item("Email")
                    RedWK("Tip") = .Item("Tip")
                    RedWK("Region") = .Item("Region")
                    RedWK("Teren") = .Item("Teren")
                    RedWK("Drzava") = .Item("Drzava")
                    RedWK("TipRabata") = .Item("TipRabata")
                    RedWK("ValutaDana") = .Item("ValutaDana")
                    RedWK("Opis") = .Item("Opis")
                    RedWK("Indikator") = .Item("Indikator")
                    RedWK("Indikator1") = .Item("Indikator1")
                    RedWK("Logo") = .Item("Logo")
                    RedWK("Korisnik") = .Item("Korisnik")
                    myTableK.Rows.Add(RedWK)
                    myAdapterK.Update(myTableK)
                End If
            End With
        Next i

    End Sub
    ''' <summary>
    ''' Appends Dodatak to the change report. The first call of a run creates or overwrites the file
    ''' under \EVRILIX on the current drive and writes a timestamp header; later calls see
    ''' BrojIzmena above 0 and write to the open writer.
    ''' </summary>
    Private Sub IzvestajOPromenama()

        If BrojIzmena = 0 Then

            PisiTekst = System.IO.File.CreateText("\EVRILIX\IzvestajOPromenama.TXT")
            PisiTekst.WriteLine(Now.ToString("dd/MM/yyyy HH:mm"))

        End If
        BrojIzmena = BrojIzmena + 1
        PisiTekst.WriteLine(Dodatak)
        Dodatak = ""
    End Sub
    ''' <summary>
    ''' Escape on the form or on any of the listed controls closes the form.
    ''' </summary>
    Private Sub frmKasaMaticne_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, cmdPrenesi.KeyDown, cmdKraj.KeyDown, _
        ProgressBar1.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Hands the form to CloseMinForma and then releases it.
    ''' </summary>
    Private Sub frmKasaPrenosIzMaloprodaje_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call CloseMinForma(Me)
        Me.Dispose()
    End Sub



    ''' <summary>
    ''' Passes the form to MinMaxForma on every resize.
    ''' </summary>
    Private Sub ResizeMinMax(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call MinMaxForma(Me)

    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click

        Me.Close()
    End Sub
End Class
