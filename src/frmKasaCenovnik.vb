''' <summary>
''' Maintains the KasaCenovnik price list one article at a time through the boxes T1 to T22, moving
''' from box to box on Enter and saving when Enter is pressed in T22. Enter in T1 loads the article
''' by code into myTable1 and Red1 and sets vbooZapisPostoji. The checks on T2 to T4, the save in
''' UpisiZapis and the delete in BrisiZapis all act on that same row, table and myAdapter, so a code
''' must be looked up before anything is written. F2 or a double click opens a lookup grid, F11
''' deletes and Escape steps back; the date boxes are joined into DatKal1 to DatKal3, which
''' UpisiZapis converts. For the "HCPKasa" register type, new articles, changed prices and deletions
''' also go to PosaljiNaKasuHCP through PosaljiNaKasu, which walks the first BrojRedova rows of
''' myTable1.
''' </summary>
Public Class frmKasaCenovnik

    ''' <summary>
    ''' Holds the KasaCenovnik rows read for the article on screen; cmdPosaljiUKasuSve swaps in the
    ''' whole list for a moment and then puts this table back.
    ''' </summary>
    Dim myTable1 As New DataTable
    ''' <summary>
    ''' Row being shown and edited; PosaljiNaKasu overwrites it with each row it sends.
    ''' </summary>
    Dim Red1 As DataRow
    ''' <summary>
    ''' Row count that PosaljiNaKasu loops over; set by each read and forced to 1 after a new
    ''' article is inserted.
    ''' </summary>
    Dim BrojRedova As Integer
    ''' <summary>
    ''' Table handed to CitajTabeluM for the article master lookup; the values are then read through
    ''' RedWM and BrojRedovaWM.
    ''' </summary>
    Dim myTableM As New DataTable
    Dim BrojRedovaM As Integer
    Dim gSQL As String
    ''' <summary>
    ''' True while the code in T1 exists in KasaCenovnik. It decides insert or update on save, locks
    ''' name, unit and tariff of an existing article, and tells the F11 handler whether the delete
    ''' went through.
    ''' </summary>
    Dim vbooZapisPostoji As Boolean
    ''' <summary>
    ''' Promotion start, promotion end and last price date as month/day/year text; an empty string
    ''' is saved as DBNull.
    ''' </summary>
    Dim DatKal1, DatKal2, DatKal3 As String
    ''' <summary>
    ''' Lengths of the stored name and unit, used to cut the unit part off the stored name for
    ''' display.
    ''' </summary>
    Dim DuzinaNaziva, DuzinaJm As Integer
    ''' <summary>
    ''' Label colour saved in the T2 branch before the label turns red, so that it can be restored
    ''' once the entry is accepted.
    ''' </summary>
    Dim bojalbl As System.Drawing.Color
    ''' <summary>
    ''' Price as loaded, compared after the save to decide whether a price change goes to the
    ''' register.
    ''' </summary>
    Dim StaraCena As Double
    ''' <summary>
    ''' Set by F2 only when Alt is held and vKasaVeleprodaja is 1; it switches the lookup to the
    ''' article master and enables the T1 prefill.
    ''' </summary>
    Dim TraziIz As Boolean

    ''' <summary>
    ''' Sets the shared NazivForme back to this form each time it becomes active.
    ''' </summary>
    Private Sub frmKasaCenovnik_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' --obavezan ostatak 
        NazivForme = Me
    End Sub
    Private Sub frmKasaCenovnik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -- Obavezni ostatak ------------- 
        NazivForme = Me
        vTabela = "KasaCenovnik"
        ' The register send buttons are shown only for "HCPKasa", the same type for which saves
        ' and deletes also go to the register.
        If vTipKase = "HCPKasa" Then
            cmdPosaljiUKasu.Visible = True
            cmdPosaljiUKasuSve.Visible = True
        End If
        ' Label21 stays visible only where vKasaVeleprodaja is 1, the same setting that enables
        ' the Alt+F2 lookup.
        If vKasaVeleprodaja <> 1 Then Label21.Visible = False
    End Sub
    ''' <summary>
    ''' One handler serves all 22 boxes and branches on the sender's name. Enter validates the box
    ''' and calls Skok on success; a failed check returns without Skok, so the user stays in the
    ''' box.
    ''' </summary>
    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1.KeyDown, T2.KeyDown, T3.KeyDown, _
    T4.KeyDown, T5.KeyDown, T6.KeyDown, T7.KeyDown, T8.KeyDown, T9.KeyDown, T10.KeyDown, T11.KeyDown, T12.KeyDown, T13.KeyDown, T14.KeyDown, T15.KeyDown, T16.KeyDown, T17.KeyDown, T18.KeyDown, T19.KeyDown, T20.KeyDown, T21.KeyDown, T22.KeyDown
        StojiNaTB = CType(sender, TextBox)
        ImePolja = StojiNaTB.Name
        Select Case e.KeyCode
            Case Keys.Enter

                Select Case ImePolja
                    Case "T1"
                        T1.Text = Trim(T1.Text)
                        ' The code must be 1 to 20 characters long after trimming.
                        If StojiNaTB.Text = "" Or Len(StojiNaTB.Text) > 20 Then
                            StojiNaTB.Focus()
                        Else
                            PrikaziZapis(StojiNaTB.Text)
                            ' TraziIz keeps its value until the next F2. This prefill runs only
                            ' when the code is not yet in KasaCenovnik and is the code the lookup
                            ' returned, not one typed by hand afterwards.
                            If TraziIz = True Then
                                If IzabranaSifra = T1.Text Then
                                    If vbooZapisPostoji = False Then
                                        ' Reads the article from the database file built from Par5
                                        ' and Godina, for Firma 0 only; quotes in the code are
                                        ' doubled so the text stays inside the SQL literal.
                                        strSQL = "SELECT  Naziv, Jm, Tb  FROM MatArtikla in '" & Par5 & "\EVRILIX" & Godina & ".mdb' " _
                                        & " WHERE Firma=0 AND  Sifra = '" & Replace(IzabranaSifra, "'", "''") & "'"
                                        CitajTabeluM(myTableM, strSQL, " ")
                                        If BrojRedovaWM > 0 Then
                                            T2.Text = RedWM("Naziv")
                                            T3.Text = RedWM("Jm")
                                            T4.Text = RedWM("Tb")
                                            ' T5 gets the fixed value 1340 for a prefilled
                                            ' article.
                                            T5.Text = 1340
                                        End If
                                    End If
                                End If
                            End If

                            Skok(StojiNaTB)
                        End If
                    Case "T2"
                        T2.Text = Trim(T2.Text)
                        ' The name must fit within vDuzinaNaziva less 5; with vDuzinaNaziva at 30,
                        ' up to 25 characters pass.
                        If StojiNaTB.Text = "" Or Len(StojiNaTB.Text) > vDuzinaNaziva - 5 Then
                            StojiNaTB.Focus()
                        Else
                            If vbooZapisPostoji = True Then
                                ' For an existing article the stored name must equal ProveraNaziva
                                ' of the typed name and unit. Any edit beeps, turns the label red,
                                ' restores the shown name and keeps the user in T2, so the name of
                                ' a saved article cannot change here.
                                If Red1("Naziv") <> ProveraNaziva(T2.Text, T3.Text) Then
                                    Console.Beep()
                                    bojalbl = lblPomoc.ForeColor
                                    lblPomoc.ForeColor = Color.Red
                                    ' Same cut as in PrikaziZapis, using the lengths taken when
                                    ' the article was loaded.
                                    T2.Text = Mid(Red1("Naziv"), 1, DuzinaNaziva - DuzinaJm - 2)
                                    Exit Sub
                                End If
                            End If
                            lblPomoc.ForeColor = bojalbl   'vraca boju labele u sive slova
                            Skok(StojiNaTB)
                        End If
                    Case "T3"
                        ' The unit takes 1 to 3 characters; like the name, it is locked for an
                        ' existing article.
                        If StojiNaTB.Text = "" Or Len(StojiNaTB.Text) > 3 Then
                            StojiNaTB.Focus()
                        Else
                            If vbooZapisPostoji = True Then
                                If Red1("Jm") <> T3.Text Then
                                    Console.Beep()
                                    lblPomoc.ForeColor = Color.Red
                                    T3.Text = Red1("Jm")
                                    Exit Sub
                                End If
                            End If
                            ' These two register types skip the check for a duplicate name.
                            If vTipKase = "GP550" Or vTipKase = "HCPKasa" Then
                                Skok(StojiNaTB)
                            Else
                                ' NazivCit looks up the combined name placed in strSifra_cit;
                                ' booPostoji_cit and strSifra2_cit carry back whether it exists
                                ' and under which code.
                                strSifra_cit = ProveraNaziva(T2.Text, T3.Text)
                                NazivCit()
                                If booPostoji_cit = False Then
                                    Skok(StojiNaTB)
                                Else
                                    ' A match under the article's own code is accepted; a match
                                    ' under another code keeps the user in T3 with a message.
                                    If T1.Text = strSifra2_cit Then   'sifra je broj mera koji je postojao
                                        lblPomoc.ForeColor = bojalbl   'vraca boju labele u sive slova
                                        Skok(StojiNaTB)
                                    Else
                                        MsgBox("U bazi postoji artikal sa ovim nazivom pod sifrom " & strSifra2_cit & " Promenite naziv.")
                                    End If
                                End If

                            End If
                        End If
                    Case "T4"
                        ' The tariff is 1 or 2, the only characters KeyPress lets through here; an
                        ' existing article's tariff is locked like its name.
                        If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 2 Then
                            StojiNaTB.Focus()
                        Else
                            If vbooZapisPostoji = True Then
                                If Red1("Tarifa") <> T4.Text Then
                                    Console.Beep()
                                    lblPomoc.ForeColor = Color.Red
                                    T4.Text = Red1("Tarifa")
                                    Exit Sub
                                End If
                            End If
                            Skok(StojiNaTB)
                        End If
                    Case "T5"
                        ' Needs at least 3 characters.
                        If Len(StojiNaTB.Text) < 3 Then
                            StojiNaTB.Focus()
                        Else
                            Skok(StojiNaTB)
                        End If
                    Case "T8"
                        ' Any nonzero price up to 999999 passes and is shown with two decimals, so
                        ' 12.5 becomes 12.50.
                        If Val(StojiNaTB.Text) = 0 Or Val(StojiNaTB.Text) > 999999 Then
                            StojiNaTB.Focus()
                        Else
                            T8.Text = Format(Val(T8.Text), "0.00")
                            Skok(StojiNaTB)
                        End If
                    Case "T9"
                        ' Stock is not range checked, only reformatted to three decimals; an empty
                        ' box becomes 0.000.
                        T9.Text = Format(Val(StojiNaTB.Text), "0.000")
                        Skok(StojiNaTB)
                    Case "T11"
                        ' A percentage above 100 keeps the user here; an empty box passes as 0.
                        If Val(StojiNaTB.Text) > 100 Then
                            Exit Sub
                        Else
                            Skok(StojiNaTB)
                        End If
                    Case "T12"
                        ' Day boxes T12, T15 and T18 take empty or 0 as no day and otherwise 1 to
                        ' 31; month boxes T13, T16 and T19 work the same with 1 to 12. The whole
                        ' date is checked only in the year box.
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 31 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T13"
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 12 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T14"
                        ' An empty or 0 year clears the date.
                        DatKal1 = ""
                        If Val(StojiNaTB.Text) > 0 Then
                            ' The date is built as month/day/year and parsed by IsDate and
                            ' DateValue in the current culture.
                            DatKal1 = T13.Text & "/" & T12.Text & "/" & T14.Text
                            ' A day that the month lacks fails IsDate and keeps the user in the
                            ' year box.
                            If Not IsDate(DatKal1) Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T15"
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 31 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T16"
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 12 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T17"
                        ' An end date also needs a valid start in DatKal1, which is refreshed only
                        ' by Enter in T14 or by loading an article.
                        DatKal2 = ""
                        If Val(StojiNaTB.Text) > 0 Then
                            DatKal2 = T16.Text & "/" & T15.Text & "/" & T17.Text
                            If Not IsDate(DatKal2) Then
                                Exit Sub
                            End If
                            If Not IsDate(DatKal1) Then
                                MsgBox("Morate uneti popust od")
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T18"
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 31 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T19"
                        If Val(StojiNaTB.Text) > 0 Then
                            If Val(StojiNaTB.Text) < 1 Or Val(StojiNaTB.Text) > 12 Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T20"
                        DatKal3 = ""
                        If Val(StojiNaTB.Text) > 0 Then
                            DatKal3 = T19.Text & "/" & T18.Text & "/" & T20.Text
                            If Not IsDate(DatKal3) Then
                                Exit Sub
                            End If
                        End If
                        Skok(StojiNaTB)
                    Case "T22"
                        ' Enter in T22, the last box, saves: T1 is reopened and focused before
                        ' UpisiZapis, and BrisiFormu("0") runs afterwards, so the form is emptied
                        ' only once the write has been tried.
                        T22.Enabled = False
                        T1.Enabled = True
                        T1.Focus()

                        UpisiZapis()
                        BrisiFormu("0")
                    Case Else
                        Skok(StojiNaTB)
                End Select

            ' Escape in T1 closes the form; in any other box Nazad steps back.
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        Me.Close()
                    Case Else
                        Nazad(StojiNaTB)
                End Select

            Case Keys.F1

                Select Case ImePolja
                    Case "T1" To PosTex
                End Select

            Case Keys.F2
                ' TraziIz is reset on every F2, so a plain F2 always searches the price list
                ' itself.
                TraziIz = False
                If My.Computer.Keyboard.AltKeyDown Then
                    If vKasaVeleprodaja = 1 Then TraziIz = True
                End If
                ' Records the box F2 was pressed in before TRAZI opens the grid.
                vintIndexTB = StojiNaTB
                TRAZI(e)

            Case Keys.F10
                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")
            Case Keys.F11

                Select Case ImePolja
                    Case "T2", "T3", "T4"
                        ' Deleting works only from T2 to T4 of a loaded article; BrisiZapis clears
                        ' vbooZapisPostoji only when the deletion was confirmed and written.
                        If vbooZapisPostoji = True Then
                            BrisiZapis()
                            ' Answered No: nothing was deleted and the article stays on screen.
                            If vbooZapisPostoji = True Then Exit Sub
                            ' After a delete the form is emptied, the current box disabled and
                            ' entry restarts at T1.
                            BrisiFormu(0)
                            StojiNaTB.Enabled = False
                            T1.Enabled = True
                            T1.Focus()
                        Else
                            MsgBox("Cena ne postoji!", MsgBoxStyle.Information, "Brisanje cene")
                        End If
                End Select
            Case Keys.F12

                Select Case ImePolja
                    ' Boxes whose names fall between "T1" and PosTex in string order close the
                    ' form on F12.
                    Case "T1" To PosTex
                        cmdKraj_Click(cmdKraj, New System.EventArgs())
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Loads the article with code vvarSifra into myTable1 and Red1 and fills the boxes from it.
    ''' When no row is found, the form is emptied and vbooZapisPostoji is set to False, so the next
    ''' save inserts a new row.
    ''' </summary>
    Private Sub PrikaziZapis(ByRef vvarSifra As String)
        gSQL = "SELECT * FROM KasaCenovnik WHERE Sifra = '" & Replace(vvarSifra, "'", "''") & "'"
        CitajTabelu(myTable1, gSQL, " ")
        BrojRedova = BrojRedovaW
        If BrojRedova = 0 Then
            BrisiFormu(1)
            vbooZapisPostoji = False
            Exit Sub
        End If
        ' Cleared first, so that a date this article lacks is not left from the one shown before.
        BrisiFormu(1)
        ' BrisiZapis later deletes myTable1.Rows(0), so that row and Red1 are expected to be the
        ' same loaded article.
        Red1 = RedW
        Try
            With Red1
                T1.Text = .Item("Sifra")

                DuzinaNaziva = Len(.Item("Naziv"))
                DuzinaJm = Len(.Item("Jm"))
                ' Shows the stored name without its last Len(Jm) + 2 characters; a 12-character
                ' name with a 3-character unit shows the first 7.
                T2.Text = Mid(.Item("Naziv"), 1, DuzinaNaziva - DuzinaJm - 2)

                T3.Text = .Item("Jm").ToString()
                T4.Text = .Item("Tarifa").ToString()
                T5.Text = .Item("Konto").ToString()
                T6.Text = .Item("Grupa")
                T7.Text = .Item("SifraUVel").ToString()
                T8.Text = .Item("Cena")
                ' Kept to detect a price change after the save.
                StaraCena = .Item("Cena")
                T9.Text = .Item("Stanje")
                T10.Text = .Item("PopustZnak").ToString()
                T11.Text = .Item("PopustProcenat")
                ' Each date is split by danmesgod into day, month and year boxes and kept as
                ' DatKal text; a null date fails IsDate and its boxes stay as BrisiFormu left
                ' them.
                If IsDate(.Item("PopustOd")) Then
                    danmesgod(.Item("PopustOd"), dd, mm, gg)
                    DatKal1 = .Item("PopustOd")
                    T12.Text = dd
                    T13.Text = mm
                    T14.Text = gg
                End If
                If IsDate(.Item("PopustDo")) Then
                    danmesgod(.Item("PopustDo"), dd, mm, gg)
                    DatKal2 = .Item("PopustDo")
                    T15.Text = dd
                    T16.Text = mm
                    T17.Text = gg
                End If
                If IsDate(.Item("DatumPoslednjeCene")) Then
                    danmesgod(.Item("DatumPoslednjeCene"), dd, mm, gg)
                    DatKal3 = .Item("DatumPoslednjeCene")
                    T18.Text = dd
                    T19.Text = mm
                    T20.Text = gg
                End If
                T21.Text = .Item("Vrsta")
                T22.Text = .Item("LagerMin")
                vbooZapisPostoji = True
            End With
        Catch ex As Exception
            ' Any error while filling, such as a null in a column assigned without ToString, shows
            ' the message and closes the form.
            vIspravkaGrid = False
            MessageBox.Show(ex.Message, "GRESKA", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, System.Windows.Forms.MessageBoxDefaultButton.Button3)
            Me.Close()
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Copies the boxes into Red1 and writes myTable1 through myAdapter, then notifies the register
    ''' for "HCPKasa".
    ''' </summary>
    Private Sub UpisiZapis()
        ' A new row gets its code and combined name only here; an existing row keeps both, since
        ' T2 and T3 are locked for it.
        If vbooZapisPostoji = False Then
            Red1 = myTable1.NewRow
            Red1("Sifra") = T1.Text
            Red1("Naziv") = ProveraNaziva(T2.Text, T3.Text)
        End If
        Try
            With Red1
                .Item("Jm") = T3.Text
                .Item("Tarifa") = T4.Text
                ' Text columns get & "" and numeric ones Val, so an empty box is stored as an
                ' empty string or as 0.
                .Item("Konto") = T5.Text & ""
                .Item("Grupa") = Val(T6.Text)
                .Item("SifraUVel") = T7.Text & ""
                .Item("Cena") = Val(T8.Text)
                .Item("Stanje") = Val(T9.Text)
                .Item("PopustZnak") = T10.Text & ""
                .Item("PopustProcenat") = Val(T11.Text)
                ' DateValue converts the DatKal text in the current culture; an empty string
                ' stores DBNull.
                If DatKal1 = "" Then
                    .Item("PopustOd") = DBNull.Value
                Else
                    .Item("PopustOd") = DateValue(DatKal1)
                End If
                If DatKal2 = "" Then
                    .Item("PopustDo") = DBNull.Value
                Else
                    .Item("PopustDo") = DateValue(DatKal2)
                End If
                If DatKal3 = "" Then
                    .Item("DatumPoslednjeCene") = DBNull.Value
                Else
                    .Item("DatumPoslednjeCene") = DateValue(DatKal3)
                End If

                .Item("Vrsta") = T21.Text & ""
                .Item("LagerMin") = Val(T22.Text)
            End With
            ' Only a new row is added; an existing row is already in myTable1 and is marked
            ' modified by the assignments, so Update issues an insert or an update.
            If vbooZapisPostoji = False Then
                myTable1.Rows.Add(Red1)
            End If
            myAdapter.Update(myTable1)
            If vTipKase = "HCPKasa" Then
                If vbooZapisPostoji = False Then
                    ' A new article was added to a table the lookup left empty, so it is the
                    ' single row 0; BrojRedova = 1 makes PosaljiNaKasu send only that row, with
                    ' StanjeSloga 3.
                    BrojRedova = 1
                    PosaljiNaKasu("N")
                Else
                    ' An existing article goes to the register only when its price differs from
                    ' StaraCena.
                    If StaraCena <> Red1("Cena") Then
                        PosaljiNaKasu("P")
                    End If
                End If

            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message, "GRESKA", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, System.Windows.Forms.MessageBoxDefaultButton.Button3)

            Me.Close()
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Asks for confirmation with No as the default, then deletes row 0 of myTable1 through
    ''' myAdapter.
    ''' </summary>
    Private Sub BrisiZapis()
        Dim Odg As Short

        If vbooZapisPostoji = True Then
            Odg = CShort(MsgBox("Da li ste sigurni ?", CType((MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2), MsgBoxStyle), "Brisanje cene"))
            If Odg = MsgBoxResult.No Then ' Otkazi
                Exit Sub
            End If
            ' Sent before Delete, because a deleted DataRow's values can no longer be read and
            ' PosaljiNaKasu reads them from the rows.
            If vTipKase = "HCPKasa" Then
                PosaljiNaKasu("D")
            End If
            myTable1.Rows(0).Delete()
            myAdapter.Update(myTable1)

            ' The F11 handler checks this flag to tell a confirmed delete from a No.
            vbooZapisPostoji = False
        End If


    End Sub
    ''' <summary>
    ''' Filters typed characters by the box named in ImePolja, which the KeyDown handler set for the
    ''' same key just before. Backspace always passes, and a rejected character is blanked out.
    ''' </summary>
    Private Sub T1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T4.KeyPress, T6.KeyPress, _
    T8.KeyPress, T9.KeyPress, T10.KeyPress, T11.KeyPress, T12.KeyPress, _
    T13.KeyPress, T14.KeyPress, T15.KeyPress, T16.KeyPress, T17.KeyPress, T18.KeyPress, T19.KeyPress, _
    T20.KeyPress, T21.KeyPress, T22.KeyPress
        If e.KeyChar = vbBack Then Exit Sub
        If e.KeyChar = "[" Then
            e.KeyChar = ""
        End If

        ' ----- PROVERA BROJEVA
        If ImePolja = "T6" Or ImePolja = "T11" Or ImePolja = "T12" Or _
        ImePolja = "T13" Or ImePolja = "T14" Or ImePolja = "T15" Or _
        ImePolja = "T16" Or ImePolja = "T17" Or ImePolja = "T18" Or _
        ImePolja = "T19" Or ImePolja = "T20" Then

            ' Group, percentage and date boxes take digits only.
            strCeliBrojevi = "0123456789"
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then
                e.KeyChar = ""
            End If
        End If
        If ImePolja = "T4" Then
            strCeliBrojevi = "12"
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then
                e.KeyChar = ""
            End If
        End If

        ' Price, stock and minimum stock also take a point and a minus sign; Val reads the result
        ' later.
        If ImePolja = "T8" Or ImePolja = "T9" Or ImePolja = "T22" Then
            strCeliBrojevi = "0123456789.-"
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then
                e.KeyChar = ""
            End If
        End If

        ' The promotion sign takes only + or -.
        If ImePolja = "T10" Then
            strCeliBrojevi = "+-"
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then
                e.KeyChar = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Entering any box selects its whole text for overtyping and marks it yellow; StojiNaTB
    ''' becomes the sender, which Leave uses later.
    ''' </summary>
    Private Sub T1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Enter, T2.Enter, T3.Enter, _
T4.Enter, T5.Enter, T6.Enter, T7.Enter, T8.Enter, T9.Enter, T10.Enter, T11.Enter, T12.Enter, T13.Enter, T14.Enter, T15.Enter, _
T16.Enter, T17.Enter, T18.Enter, T19.Enter, T20.Enter, T21.Enter, T22.Enter
        StojiNaTB = CType(sender, TextBox)
        StojiNaTB.Select(0, Len(StojiNaTB.Text))
        StojiNaTB.BackColor = Color.Yellow
        StojiNaTB.Focus()

    End Sub
    Private Sub T1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Leave, T2.Leave, T3.Leave, T4.Leave, _
     T5.Leave, T6.Leave, T7.Leave, T8.Leave, T9.Leave, T10.Leave, T11.Leave, T12.Leave, _
    T13.Leave, T14.Leave, T15.Leave, T16.Leave, T17.Leave, T18.Leave, T19.Leave, T20.Leave, _
    T21.Leave, T22.Leave
        ' Resets StojiNaTB, the box last entered, which is the one being left.
        StojiNaTB.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Handles a double click on T1 only. vintIndexTB takes the previous StojiNaTB before StojiNaTB
    ''' switches to the sender, and TraziIz keeps the value from the last F2.
    ''' </summary>
    Private Sub T7_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1.MouseDoubleClick

        vintIndexTB = StojiNaTB
        StojiNaTB = CType(sender, TextBox)
        ImePolja = StojiNaTB.Name

        TRAZI(e)

    End Sub
    ''' <summary>
    ''' Only T1 has a lookup: frmGridF2 opens modally with strSQL, strRedosled and FirmaDod
    ''' prepared, then IzabranaSifra is written into T1. The article itself loads only when Enter is
    ''' then pressed in T1.
    ''' </summary>
    Private Sub TRAZI(ByVal e As System.EventArgs)
        Select Case ImePolja
            Case "T1"
                ' Cleared first, so that T1 gets no code from an earlier search unless the grid
                ' sets a new one.
                IzabranaSifra = ""
                strRedosled = "Naziv"
                FirmaDod = ""
                strSQL = "SELECT Sifra, Naziv, Tarifa FROM KasaCenovnik"
                If TraziIz = True Then
                    ' Tb is aliased as Tarifa so the grid gets the same three columns as from the
                    ' price list.
                    strSQL = "SELECT Sifra, Naziv, Tb as Tarifa FROM MatArtikla in '" & Par5 & "\EVRILIX" & Godina & ".mdb'"
                End If
                frmGridF2.ShowDialog()
                T1.Text = IzabranaSifra
                ' Called directly to reselect the new code and mark T1 as current.
                T1_Enter(StojiNaTB, e)
        End Select
    End Sub

    ''' <summary>
    ''' After the print dialog closes, entry returns to T1.
    ''' </summary>
    Private Sub cmdStampaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampaj.Click
        frmStampaCenaUpit.ShowDialog()
        T1.Enabled = True
        T1.Focus()

    End Sub
    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Releases the table and the form once it has closed.
    ''' </summary>
    Private Sub frmKasaCenovnik_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        myTable1.Reset()
        Me.Dispose()

    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Call MinMaxForma(Me)
    End Sub

    Private Sub cmdPosaljiUKasuSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPosaljiUKasuSve.Click
        ' The whole list is read into a table of its own. The article on screen gets its table, row
        ' and adapter back afterwards, so that a save or a delete still acts on it alone.
        Dim TabelaArtikla As DataTable = myTable1, RedArtikla As DataRow = Red1
        Dim BrojArtikla As Integer = BrojRedova, AdapterArtikla As OleDbDataAdapter = myAdapter
        myTable1 = New DataTable
        ' Reads only the columns PosaljiNaKasu sends.
        gSQL = "SELECT Sifra, Naziv, Tarifa, Cena, Jm FROM KasaCenovnik"
        CitajTabelu(myTable1, gSQL, " ")
        ' The full row count, so every article in the list is sent with "N".
        BrojRedova = BrojRedovaW
        Red1 = RedW
        PosaljiNaKasu("N")
        myTable1 = TabelaArtikla
        Red1 = RedArtikla
        BrojRedova = BrojArtikla
        myAdapter = AdapterArtikla
        MsgBox("Zavrsen prenos u kasu", MsgBoxStyle.OkOnly, "PUNJENJE KASE")
        T1.Enabled = True
        T1.Focus()
    End Sub
    ''' <summary>
    ''' Sends the first BrojRedova rows of myTable1 to PosaljiNaKasuHCP with the action in Sta,
    ''' where this form passes "N", "P" or "D". StanjeSloga marks position: first 1, last 2, middle
    ''' 0, and a lone row 3 because the later assignment wins. Three rows go as 1, 0, 2 and two rows
    ''' as 1, 2. Red1 is left on the last row sent.
    ''' </summary>
    Private Sub PosaljiNaKasu(ByVal Sta As String)
        Dim i, StanjeSloga As Integer
        Me.Cursor = Cursors.WaitCursor
        For i = 0 To BrojRedova - 1
            Red1 = myTable1.Rows(i)
            StanjeSloga = 0
            If i = 0 Then StanjeSloga = 1
            If i = BrojRedova - 1 Then StanjeSloga = 2
            If BrojRedova = 1 Then StanjeSloga = 3
            ' The code goes through Val; the unused positions are passed as empty strings.
            PosaljiNaKasuHCP(StanjeSloga, Val(Red1("Sifra")), Red1("Naziv"), Red1("Tarifa"), "", Red1("Cena"), "", Red1("Jm"), "", Sta)
        Next i
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPosaljiUKasu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPosaljiUKasu.Click
        ' Needs a row from the last lookup and a name in T2; after a code was not found,
        ' BrojRedova is 0 and the button only asks for an article.
        If BrojRedova > 0 And Len(T2.Text) <> 0 Then
            PosaljiNaKasu("N")
            MsgBox("Zavrsen prenos u kasu", MsgBoxStyle.OkOnly, "PUNJENJE KASE")
            T1.Enabled = True
            T1.Focus()
        Else
            MsgBox("IZABERITE ARTIKAL", MsgBoxStyle.OkOnly, "SLANJE NA KASU")
            T1.Enabled = True
            T1.Focus()

        End If
    End Sub

    ''' <summary>
    ''' After the price change dialog closes, focus returns to T1.
    ''' </summary>
    Private Sub cmdPromenaCena_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPromenaCena.Click
        frmKasaCenovnikPromena.ShowDialog()
        T1.Focus()

    End Sub
End Class
