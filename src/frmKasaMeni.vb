' Runs the start menu of the cash register program. On load it switches the thread culture and the
' system short date format, then opens the .MDB database for the current year, offering to build
' it from the previous year's file. It then reads the register and company settings into shared
' module variables. The menu buttons stay disabled until the numbers typed into T1 and T2 pass
' KasirCit, while F8 reopens everything for another year typed into T1. On close the saved short
' date format is put back and the shared connection and rows are released.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class frmKasaMeni


    ''' <summary>
    ''' Path of the current year's file that NovaGodina copies the previous year's database into.
    ''' </summary>
    Private PutDn As String
    ''' <summary>
    ''' Reused by Parametri for both the KasaParametri and KasaParametri2 reads, and cleared after
    ''' each.
    ''' </summary>
    Private myTable1c As New DataTable
    Private myTable1 As New DataTable
    Private boja As System.Drawing.Color
    ''' <summary>
    ''' The menu button whose focus just changed, recolored by COM_Enter and COM_Leave.
    ''' </summary>
    Dim Dugme As Button
    ''' <summary>
    ''' When True, the next Activated event empties both login boxes, focuses T1 and resets the
    ''' flag.
    ''' </summary>
    Private PrviPut As Boolean

#Region "Menjanje jezika"

    ''' <summary>
    ''' Passed to LoadKeyboardLayout so the loaded layout also becomes the active one.
    ''' </summary>
    Const KLF_ACTIVATE As Integer = &H1
    Private Declare Function LoadKeyboardLayout Lib "user32" Alias _
                            "LoadKeyboardLayoutA" ( _
                            ByVal pwszKLID As String, _
                            ByVal flags As Integer) As IntPtr

    ''' <summary>
    ''' System default locale id, read in ChangeSystemShortDateFormat and used again in FormClosed
    ''' to restore the short date format.
    ''' </summary>
    Private LCID As Integer
    Private sForm As String

    Private s As String
    ''' <summary>
    ''' Set by NovaGodina once a new year file is built; Load then closes the form so the user
    ''' starts again.
    ''' </summary>
    Dim NovaG As Boolean
#End Region


    ''' <summary>
    ''' Points Module1.NazivForme at this form on every activation, so code that works on
    ''' NazivForme, such as the button loop in T1_KeyDown, acts on this menu.
    ''' </summary>
    Private Sub frmKasaMenii_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Module1.NazivForme = Me
        If PrviPut Then
            T1.Text = ""
            T2.Text = ""
            T1.Focus()
            PrviPut = False
        End If
    End Sub


    ''' <summary>
    ''' Order matters: the date format is switched first, then the year's database is chosen and
    ''' opened, and only then are settings read and the buttons locked.
    ''' </summary>
    Private Sub frmKasaMeni_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ChangeSystemShortDateFormat()

        ' Stays True until F8 successfully switches to another year.
        NijeOdgovarajucaGodina = True
        NazivForme = Me
        ' KojuBazu builds the file path from Godina, so it must be set before the call.
        Godina = DateAndTime.Now.Year
        KojuBazu()
        ' Closing here skips Parametri, which would otherwise read settings from the freshly
        ' emptied copy, or from no database at all when none was opened.
        If NovaG Or Not IO.File.Exists(putD) Then
            Me.Close()
            Exit Sub
        End If

        Parametri()

        If Not DaLiJeStartovanLink() Then
            Label10.Visible = True
        Else
            Label10.Visible = False
        End If


        Cursor = Cursors.Hand


        ' All menu buttons except cmdKraj start disabled with Popup style; a good login in
        ' T1_KeyDown re-enables them with Flat style.
        cmdAdmin.Enabled = False
        cmdIzvestaji.Enabled = False
        cmdKasa.Enabled = False
        cmdKasa.FlatStyle = FlatStyle.Popup

        cmdMaticne.Enabled = False
        cmdMaticne.FlatStyle = FlatStyle.Popup

        cmdIzvestaji.Enabled = False
        cmdIzvestaji.FlatStyle = FlatStyle.Popup

        cmdRazmena.Enabled = False
        cmdRazmena.FlatStyle = FlatStyle.Popup

        cmdAdmin.Enabled = False
        cmdAdmin.FlatStyle = FlatStyle.Popup

        ' Shows the zatvoren image until a login succeeds, when it is swapped for otvoren.
        PBKatanac.BackgroundImage = My.Resources.zatvoren


    End Sub

    ''' <summary>
    ''' Opens the file for Godina if it exists. Otherwise it asks; answering No returns with putD
    ''' naming a missing file, which callers detect with File.Exists, and Yes runs NovaGodina, which
    ''' builds its paths from the calendar year.
    ''' </summary>
    Private Sub KojuBazu()

        ' For example, Godina 2024 gives \EVRILIX\KASA2024.MDB.
        putD = "\EVRILIX\KASA" & Godina & ".MDB"

        ' The leading backslash makes the path relative to the root of the current drive.
        Dim x As Boolean = IO.File.Exists(putD)

        If x Then
            OtvoriBazu()
        Else
            ' x now means the user chose No; vbDefaultButton2 makes No the default answer.
            x = MsgBox("ZA GODINU " & Godina & " NIJE OTVORENA BAZA, DA LI ZELITE DA JE OTVORITE ?", vbYesNo + vbDefaultButton2 + vbQuestion, "NOVA GODINA") = vbNo
            If x Then Exit Sub

            NovaGodina()
        End If
    End Sub

    ''' <summary>
    ''' Copies row 1 of KasaParametri into shared variables through RedWc. It then reads the
    ''' optional row of KasaParametri2 and finally the company record selected by the Firma code.
    ''' </summary>
    Private Sub Parametri()

        strSQLc = "SELECT * FROM KasaParametri WHERE RedniBroj= 1"
        CitajTabeluC(myTable1c, strSQLc, " ")
        ' Without a settings row the form is closed and nothing is read.
        If BrojRedovaWc = 0 Then


            MsgBox("MORAJU SE ZADATI PARAMETRI", , "PARAMETRI")
            Me.Close()
            Exit Sub
        End If

        vlngSIFRA_FIRME = RedWc.Item("Firma")
        vlngSIFRA_RAC = RedWc.Item("Objekat")
        vlngOdeljenje = RedWc.Item("Odeljenje")
        vlngKasa = RedWc.Item("Kasa")

        vTipKase = RedWc.Item("TipKase")          'da li  je fiskalna kasa R = ima si reader  ;  A  imamo si socket

        vZaokruzi = RedWc.Item("Zaokruziti")          'Da li se zaokruzuje
        vFioka = RedWc.Item("Fioka")          'Da li se automatski otvara fioka
        vDuzinaNaziva = RedWc.Item("DuzinaNaziva")        'Duzina naziva na ekranu
        vPrviRedDis = RedWc.Item("PrviRedDispeja")     'Prvi red display
        vDrugiRedDis = RedWc.Item("DrugiRedDisplaja")
        vSistamKartica = RedWc.Item("SistemPlatnihKartica")      'Sistem tri platne kartice
        vPutKa = RedWc.Item("PutKaKasi")           'put ka kasi
        vPutIz = RedWc.Item("PutIzKase")           'put iz kase
        vPutKOMANDI = RedWc.Item("PutZaKomande")
        vPutArhiva = RedWc.Item("PutZaArhivu")

        Par2 = RedWc.Item("Par2")
        Par3 = RedWc.Item("Par3")
        ' Only Par4 goes through Val here; the other Par values keep the stored value as is.
        Par4 = Val(RedWc.Item("Par4"))
        Par5 = RedWc.Item("Par5")
        Par6 = RedWc.Item("Par6")
        Par7 = RedWc.Item("Par7")

        ' A stored "0" or non-numeric text gives Val 0, so Par7 becomes "3"; Par8 below falls back
        ' to "4" the same way.
        If Val(Par7) = 0 Then Par7 = "3"

        Par8 = RedWc.Item("Par8")
        If Val(Par8) = 0 Then Par8 = "4"
        Par9 = RedWc.Item("Par9")

        myTable1c.Clear()

        ' The table is created first when missing so the SELECT below has a table to read.
        If Not DaLiPostojiTabela("KasaParametri2") Then
            PraviTabeluKasaParametri2()
        End If

        strSQLc = "SELECT * FROM KasaParametri2 WHERE RedniBroj= 1"
        CitajTabeluC(myTable1c, strSQLc, " ")
        ' Without a row all three options default to 0.
        If BrojRedovaWc = 0 Then
            vKasaVeleprodaja = 0
            vSifraMagVele = 0
            vPrenosSamoInternihRacuna = 0

        Else
            vKasaVeleprodaja = Val(RedWc.Item("P201"))        'da li kasa radi Veleprodaju
            vSifraMagVele = Val(RedWc.Item("P202"))
            vPrenosSamoInternihRacuna = Val(RedWc.Item("P203"))
        End If


        myTable1c.Clear()


        ' The company is looked up by the Firma code from the settings, and vlngSIFRA_FIRME is
        ' then replaced by the stored Sifra.
        strSQL = "SELECT * FROM MatFirma WHERE Sifra=" & vlngSIFRA_FIRME
        CitajTabelu(myTable1, strSQL, " ")
        If BrojRedovaW = 0 Then


            ' A missing company only warns; the settings read so far stay in place.
            MsgBox("OTVORITE FIRMU ")
            Exit Sub
        End If

        vlngSIFRA_FIRME = RedW.Item("Sifra")          'broj firme za cile programe
        vlngSifarnik = RedW.Item("Sifarnik")
        vstrPDV_FIRME = RedW.Item("PDV")
        vstrIME_FIRME = RedW.Item("Naziv")
        TipFakture = RedW.Item("Rez1")

    End Sub

    ''' <summary>
    ''' Shared by T1 and T2; the sender is kept in StojiNaTB and its name picks the branch for Enter
    ''' and Escape.
    ''' </summary>
    Private Sub T1_KeyDown(sender As Object, e As KeyEventArgs) Handles T1.KeyDown, T2.KeyDown

        StojiNaTB = sender
        ImePolja = StojiNaTB.Name

        Select Case e.KeyCode
            Case Keys.Enter
                Select Case ImePolja
                    Case "T1"
                        ' Enter in T1 just moves on through SkokS.
                        SkokS(StojiNaTB)
                    Case "T2"
                        vlngKasir = Val(T1.Text)
                        strLozinka = T2.Text


                        ' KasirCit works from vlngKasir and strLozinka, so both are set first; it
                        ' leaves booPostoji_cit and strKasirIme for the code below.
                        KasirCit()
                        If booPostoji_cit Then
                            Dim kont As Control
                            Dim but As Button
                            ' Walks the form's top-level controls from last to first, enabling
                            ' each Button and making it Flat, undoing the lock set in Load.
                            For k = NazivForme.Controls.Count - 1 To 0 Step -1
                                kont = NazivForme.Controls.Item(k)
                                If kont.[GetType]() Is GetType(Button) Then
                                    but = kont
                                    kont.Enabled = True
                                    but.FlatStyle = FlatStyle.Flat
                                End If
                            Next
                            PBKatanac.BackgroundImage = My.Resources.otvoren


                            cmdKasa.Focus()
                            Me.Text = "Kasir :  " & vlngKasir & " " & strKasirIme & ""

                        Else
                            ' A failed login clears both boxes and returns to T1.
                            MsgBox("Netacna sifra ili lozinka.Probajte ponovo.")
                            T1.Text = ""
                            T2.Text = ""
                            T1.Focus()
                        End If
                    Case Else
                        SkokS(StojiNaTB)
                End Select
            ' Escape in T1 closes the menu; in any other box NazadS handles it.
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        Me.Close()
                    Case Else
                        NazadS(StojiNaTB)
                End Select
            Case Keys.F1
                Select Case ImePolja
                    Case "T2" To PosTex
                End Select
            Case Keys.F2
            ' F8 switches year: with T1 holding 2023, Godina becomes 2023, the connection closes
            ' and KojuBazu opens KASA2023.MDB or asks to create a file. Values below 2012 are
            ' rejected and the old year kept.
            Case Keys.F8

                Dim staraGodina As Integer = Godina
                Godina = Val(T1.Text)
                If Godina < 2012 Then
                    MsgBox("Nije dobra godina" & Godina)
                    Godina = staraGodina
                    Exit Sub
                End If


                Dim stariPut As String = putD
                ' The open connection is closed before KojuBazu opens a different file.
                cnADONet1.Close()

                KojuBazu()
                ' Without the chosen year's database the one open before is opened again.
                If Not IO.File.Exists(putD) Then
                    Godina = staraGodina
                    putD = stariPut
                    OtvoriBazu()
                    Exit Sub
                End If
                ' Settings are reloaded from the newly opened year's database.
                Parametri()

                MsgBox("OTVORENA JE Godina" & Godina)
                NijeOdgovarajucaGodina = False
                T1.Text = ""
                T1.Focus()
            Case Keys.F10

                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")

            Case Keys.F11
            Case Keys.F12

        End Select


    End Sub

    ''' <summary>
    ''' Copies the previous calendar year's file to the current year's name, empties the tables
    ''' listed below, rebuilds the file, and sets NovaG so Load closes the form.
    ''' </summary>
    Private Sub NovaGodina()

        PutDn = "\EVRILIX\KASA" & DateAndTime.Now.Year & ".MDB"

        ' The copy is refused when the target file already exists.
        If IO.File.Exists(PutDn) Then
            MsgBox("GODINA koju zelite da otvorite VEC POSTOJI !", MsgBoxStyle.Information, "Obavestenje")
            Exit Sub
        End If
        ' The source is the previous calendar year, so in 2024 KASA2023.MDB is copied to
        ' KASA2024.MDB.
        putD = "\EVRILIX\KASA" & DateAndTime.Now.Year - 1 & ".MDB"
        If Not IO.File.Exists(putD) Then

            MsgBox("NE POSTOJI NI PRETHODNA GODINA, NEMOZETE ODTVORITI TEKUCKU !", MsgBoxStyle.Information, "Obavestenje")
            Exit Sub
        End If

        IO.File.Copy(putD, PutDn)


        '*********************************************************************************************************
        'SADA DA OCISTIMO ZA NOVU GODINU

        cnADONet1.Close()
        ' The connection is reopened on the copy so the DELETEs below only touch the new file.
        cnADONet1.Dispose()
        putD = PutDn
        OtvoriBazu()

        ' Names start at index 1; the loop stops at index 6, the first unset entry.
        Dim Tab1(50) As String


        Tab1(1) = "KasaRacun"
        Tab1(2) = "KasaRacunRadni"
        Tab1(3) = "KasaCenovnikUlaz"
        Tab1(4) = "Nalepnice"
        Tab1(5) = "KasaRacunOdlozeni"


        Dim strSQL As String
        For i = 1 To 50
            strSQL = "DELETE * FROM " & Tab1(i)
            If Tab1(i) = "" Then Exit For
            mySelectComand.CommandText = strSQL
            mySelectComand.Connection = cnADONet1
            ' A failing DELETE reports the table name and the loop carries on with the next one.
            Try
                Razno = mySelectComand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Nedostaje tabela " & Tab1(i), , "Nastavite")
                Continue For
            End Try
        Next


        '----------------------------------------------------------------------------------------
        Dim path As String = putD
        ' For example, \EVRILIX\KASA2024.MDB is rebuilt by way of
        ' \EVRILIX\KASA2024.MDB.COPY.
        Dim pathNew As String = putD & ".COPY"
        ' Receives the new file's path and the .COPY path beside it.
        RekonstrukcijaBaze(path, pathNew)
        '-----------------------------------------------------------------------------------------

        MsgBox("GODINA JE OTVORENA.PONOVO SE PRIJAVI.", MsgBoxStyle.Information, "Obavestenje")
        XX = 0
        Godina = 0
        ' Load sees NovaG and closes the form, so the user has to log in again.
        NovaG = True
    End Sub

    Private Sub cmdKasa_Click(sender As Object, e As EventArgs) Handles cmdKasa.Click

        ' Each menu button opens its form as a modal dialog.
        frmOsnovna.ShowDialog()
    End Sub

    ''' <summary>
    ''' Puts back the saved short date format only when it differs from the one set on load, then
    ''' releases the shared connection, data set and rows.
    ''' </summary>
    Private Sub frmKasaMeni_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        If StariFormatDatuma <> sNewFormat Then
            SetLocaleInfo(LCID, LOCALE_SSHORTDATE, StariFormatDatuma)
        End If

        cnADONet1.Close()
        cnADONet1.Dispose()

        NazivForme.Dispose()
        myDataSet.Dispose()
        Ee = Nothing

        RedW = Nothing
        Red = Nothing
        RedWc = Nothing

        RedWM = Nothing

        Dispose()

    End Sub


    ''' <summary>
    ''' The focused menu button turns LightGray; COM_Leave sets it back to WhiteSmoke.
    ''' </summary>
    Private Sub COM_Enter(sender As Object, e As EventArgs) Handles cmdKasa.GotFocus, cmdRazmena.GotFocus, cmdIzvestaji.GotFocus, cmdMaticne.GotFocus, cmdKraj.GotFocus, cmdAdmin.GotFocus

        Dugme = sender
        Dugme.BackColor = System.Drawing.Color.LightGray

    End Sub
    Private Sub COM_Leave(sender As Object, e As EventArgs) Handles cmdKasa.LostFocus, cmdRazmena.LostFocus, cmdIzvestaji.LostFocus, cmdMaticne.LostFocus, cmdKraj.LostFocus, cmdAdmin.LostFocus

        Dugme = sender
        Dugme.BackColor = System.Drawing.Color.WhiteSmoke

    End Sub

    Private Sub cmdMaticne_Click(sender As Object, e As EventArgs) Handles cmdMaticne.Click
        frmKasaMaticne.ShowDialog()


    End Sub

    Private Sub cmdKraj_Click(sender As Object, e As EventArgs) Handles cmdKraj.Click

        Me.Close()

    End Sub

    Private Sub cmdRazmena_Click(sender As Object, e As EventArgs) Handles cmdRazmena.Click
        frmRazmenaPodataka.ShowDialog()

    End Sub

    Private Sub cmdIzvestaji_Click(sender As Object, e As EventArgs) Handles cmdIzvestaji.Click
        frmKasaIzvestaj.ShowDialog()

    End Sub

    Private Sub cmdAdmin_Click(sender As Object, e As EventArgs) Handles cmdAdmin.Click
        frmKasaAdministracija.ShowDialog()

    End Sub

#Region "Menjanje jezika"


    ''' <summary>
    ''' Forces the en-US culture on the current thread and loads keyboard layout 00000409. It also
    ''' sets the system short date format to M/d/yyyy (month and day without leading zeros,
    ''' four-digit year) when StariFormatDatuma differs from it.
    ''' </summary>
    Public Sub ChangeSystemShortDateFormat()

        s = System.Threading.Thread.CurrentThread.CurrentCulture.ToString
        If s <> "en-US" Then
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", True)
        End If

        LoadKeyboardLayout("00000409", KLF_ACTIVATE)


        sNewFormat = "M/d/yyyy"


        LCID = GetSystemDefaultLCID()
        ' Reads the user's current short date format for the system default locale.
        sForm = GetUserLocaleInfo(LCID, LOCALE_SSHORTDATE)

        If StariFormatDatuma <> sNewFormat Then
            SetLocaleInfo(LCID, LOCALE_SSHORTDATE, sNewFormat)
        End If

    End Sub

#End Region

End Class
