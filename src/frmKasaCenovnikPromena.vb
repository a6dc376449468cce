''' <summary>
''' Lets the user change the price of one KasaCenovnik item, looked up either by its Sifra or by its
''' SifraUVel depending on which radio button is checked. Pressing Enter in T1 runs PrikaziZapis,
''' which loads the matching row into myTable1 and Red1, shows it, and remembers its price in
''' StaraCena. Pressing Enter in T2 then runs UpisiZapis, which writes the code and price back
''' through myAdapter and, for the HCPKasa register type, sends the changed item to the register.
''' The lookup must come before the save, because the save reuses Red1 and myTable1. The radio
''' buttons stay disabled between the two steps.
''' </summary>
Public Class frmKasaCenovnikPromena

    Dim TraziIz As Boolean 'traziiz u 5 raz.-16.11.07
    Dim myTable1 As New DataTable
    Dim Red1 As DataRow
    Dim BrojRedova As Integer
    Dim myTableM As New DataTable
    Dim BrojRedovaM As Integer
    Dim gSQL As String
    ''' <summary>
    ''' This is the price read at lookup time. UpisiZapis compares the saved price with it so the
    ''' register is sent an update only when the price really changed.
    ''' </summary>
    Dim StaraCena As Double
    ''' <summary>
    ''' PrikaziZapis sets this when no row matches, so the KeyDown handler keeps the cursor in T1
    ''' instead of moving on.
    ''' </summary>
    Dim Nepostoji As Boolean

    'PRAVI POTREBU
    Private Sub frmKasaCenovnikPromena_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The shared NazivForme reference is pointed at this form again each time it becomes
        ' active, not only when it loads.
        NazivForme = Me
    End Sub

    Private Sub frmKasaCenovnikPromena_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------
        NazivForme = Me
    End Sub

    '-----------------------------------------------------------------------
    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2.KeyDown, T1.KeyDown
        ' The focused box is kept in the shared StojiNaTB, and its name decides the branch below.
        StojiNaTB = sender
        ImePolja = StojiNaTB.Name
        Select Case e.KeyCode
            Case Keys.Enter
                Select Case ImePolja
                    Case "T1"
                        T1.Text = Trim(T1.Text)
                        ' An empty code, or a code longer than 20 characters, is rejected by
                        ' leaving focus in T1.
                        If StojiNaTB.Text = "" Or Len(StojiNaTB.Text) > 20 Then
                            StojiNaTB.Focus()
                        Else
                            'TRY buduci da iz PrikaziZapis mozemo doci do XRR neki problem
                            PrikaziZapis(StojiNaTB.Text)

                            If Nepostoji Then
                                StojiNaTB.Focus()
                            Else
                                Skok(StojiNaTB)
                            End If
                        End If
                    Case "T2"
                        ' Val turns non-numeric text into 0, so text such as "abc" is rejected the
                        ' same way as zero. Values above 999999 are also rejected. Val stops at a
                        ' comma, so "12,5" is read as 12 and shown as "12.00".
                        If Val(StojiNaTB.Text) = 0 Or Val(StojiNaTB.Text) > 999999 Then
                            StojiNaTB.Focus()
                        Else
                            T2.Text = Format(Val(T2.Text), "0.00")
                            ' T2 is locked and focus returns to T1 before saving, so the next code
                            ' can be typed straight away.
                            T2.Enabled = False
                            T1.Enabled = True
                            T1.Focus()
                            UpisiZapis()
                            BrisiFormu(0) '' ovako moze jer tamo nemaju Item parametar posto sam ja sada ucinio BrisiFormu floatabilnom-23.10.13
                            lbNaziv.Text = ""
                            lbSifra.Text = ""
                        End If
                    Case Else
                        Skok(StojiNaTB)
                End Select
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        ' Escape closes the form from T1. From any other box it steps back a field
                        ' with Nazad.
                        Close()
                    Case Else
                        Nazad(StojiNaTB)
                End Select
            Case Keys.F1
                Select Case ImePolja
                    Case "T1" To PosTex
                End Select
            Case Keys.F10
                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")
            Case Keys.F12
                Select Case ImePolja
                    Case "T1" To PosTex
                        ' F12 closes the form through cmdKraj when the field name falls in the
                        ' string range "T1" to PosTex.
                        cmdKraj_Click(cmdKraj, New System.EventArgs)
                End Select
            Case Else
        End Select
    End Sub


    '----------------------------------------------------------------------------------
    Private Sub PrikaziZapis(ByRef vvarSifra As String)
        '27.12.2013-Ovo sam prenela ovako ekstra zato sto u univerzalu ima vec sub koji se zove PrikaziZapis i ima ByVal VIseNC As Int16 a mi ovde vracamo nesto sto nema veze sa VIseNC

        If rbBarKod.Checked Then 'tada smo u Cenovniku
            ' Single quotes are doubled so the code stays inside the SQL literal. For example, A'B
            ' becomes 'A''B'.
            gSQL = "SELECT * FROM KasaCenovnik WHERE Sifra = '" & Replace(vvarSifra, "'", "''") & "'"
        Else
            gSQL = "SELECT * FROM KasaCenovnik WHERE SifraUVel = '" & Replace(vvarSifra, "'", "''") & "'"
        End If
        CitajTabelu(myTable1, gSQL, " ")
        ' The row count and the row used below are taken from the shared BrojRedovaW and RedW
        ' right after the read.
        BrojRedova = BrojRedovaW
        Nepostoji = False
        If BrojRedova = 0 Then
            ' When nothing is found, the form is cleared with BrisiFormu(1) and Nepostoji is
            ' flagged.
            BrisiFormu(1)
            Nepostoji = True
        Else
            Red1 = RedW
            Try
                With Red1
                    ' The mode swaps the two codes: the searched code goes into T1 and the other
                    ' code goes into lbSifra.
                    If rbBarKod.Checked Then
                        T1.Text = .Item("Sifra")
                        lbSifra.Text = .Item("SifraUVel")
                    Else
                        T1.Text = .Item("SifraUVel")
                        lbSifra.Text = .Item("Sifra")
                    End If
                    lbNaziv.Text = .Item("Naziv") & " " & .Item("Tarifa").ToString
                    T2.Text = .Item("Cena")
                    StaraCena = .Item("Cena")
                End With
            Catch ex As Exception
                vIspravkaGrid = False
                MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
                Close()
            Finally
                ' The radio buttons are locked here because UpisiZapis chooses which column to
                ' write by rbBarKod.Checked. Switching modes between lookup and save would put T1
                ' into the other column. UpisiZapis unlocks them again in its Finally block.
                rbBarKod.Enabled = False
                rbVeleprodaja.Enabled = False
            End Try
        End If
    End Sub


    Private Sub UpisiZapis()
        Try
            With Red1
                If rbBarKod.Checked Then
                    .Item("Sifra") = T1.Text
                Else
                    .Item("SifraUVel") = T1.Text
                End If
                .Item("Cena") = Val(T2.Text)
            End With
            '21.10.12
            myAdapter.Update(myTable1)
            ' Only the HCPKasa register type receives a push, and only when the saved Cena differs
            ' from StaraCena.
            If vTipKase = "HCPKasa" Then
                If StaraCena <> Red1.Item("Cena") Then
                    PosaljiNaKasu("P")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            Close()
        Finally
            rbBarKod.Enabled = True
            rbVeleprodaja.Enabled = True
        End Try
    End Sub


    '-------------------------------------PosaljiNacunu-------------------------------------

    Private Sub PosaljiNaKasu(ByVal Sta As String) 'Sta = P-Promena cene, S-Stampa cenovnika
        Me.Cursor = Cursors.WaitCursor
        Dim i As Int32, Stat As Int32
        ' Stat marks each row's position in the batch: 1 for the first, 2 for the last, 0 for the
        ' middle, and 3 for a single row. With 3 rows, the values are 1, 0, 2. With 1 row, the
        ' later checks overwrite Stat, leaving 3.
        For i = 0 To BrojRedova - 1
            Red1 = myTable1.Rows(i)
            Stat = 0
            If i = 0 Then
                Stat = 1
            End If
            If i = BrojRedova - 1 Then
                Stat = 2
            End If
            If BrojRedova = 1 Then
                Stat = 3
            End If
            PosaljiNaKasuHCP(Stat, Val(Red1.Item("Sifra")), Red1.Item("Naziv"), Red1.Item("Tarifa"), "", Red1.Item("Cena"), "", Red1.Item("Jm"), "", Sta)
        Next
        Me.Cursor = Cursors.Default
    End Sub


    '----------------------------------------------------------------------------
    Private Sub T1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.Enter, T1.Enter
        StojiNaTB = sender
        ' The whole text is selected and the box turned yellow, so typing replaces the old value.
        ' The Leave handler turns the box back to white.
        StojiNaTB.Select(0, Len(StojiNaTB.Text))
        StojiNaTB.BackColor = Color.Yellow
        StojiNaTB.Focus()

    End Sub

    '---------------------------------------------------------------------------------
    Private Sub T1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.Leave, T1.Leave
        StojiNaTB.BackColor = Color.White


    End Sub

    '----------------------------------------------------------------------
    Private Sub TRAZI(ByVal e As EventArgs)
        'ovo je samo onaj generalno dobar kostur za F1 prono'ji
        Select Case ImePolja
            Case "T1"
                ' IzabranaSifra is cleared before showing the grid, so closing it without a choice
                ' leaves T1 empty. The grid lists codes ordered by Naziv.
                IzabranaSifra = ""
                strRedosled = "Naziv"
                FirmaDod = ""
                strSQL = "SELECT Sifra, Naziv, Tarifa FROM KasaCenovnik"
                frmGridF2.ShowDialog()
                T1.Text = IzabranaSifra
                T1_Enter(StojiNaTB, e)
        End Select
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()

    End Sub

    Private Sub frmKasaCenovnikPromena_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is removed from the minimized-form handling before it is disposed.
        CloseMinForma(Me)
        Close()
        Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub

    Private Sub rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbBarKod.CheckedChanged, rbVeleprodaja.CheckedChanged
        ' Switching the lookup mode sends the cursor back to the code box.
        T1.Focus()
    End Sub
End Class
