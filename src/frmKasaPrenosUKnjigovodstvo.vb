' Exports cash-register invoice lines to a text file on a removable drive. On load the form picks
' the drive letter, or closes itself if none is found. The transfer button queries KasaRacun into
' myTable, reads the row count from BrojRedovaW, and writes one fixed-width line per row to
' FAK.TXT through the shared writer oPisi. A progress bar tracks the rows as they are written.
Imports System.IO
Imports System.Data.OleDb

Public Class frmKasaPrenosUKnjigovodstvo
    Dim vSQL As String
    Dim myTable As New DataTable
    Dim Put, Linija As String
    ''' <summary>
    ''' Opened in cmdPrenesi_Click and closed there, on both the success path and the error path.
    ''' </summary>
    Public oPisi As StreamWriter

    Private Sub frmPrenosUKnjigovodstvo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        DisposeForma(Me)

    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub

    Private Sub frmPrenosUKnjigovodstvo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Ogranak becomes True once any qualifying removable drive is seen; otherwise the form
        ' reports it and closes.
        Dim Ogranak As Boolean = False
        Dim drvVelicinaCD As System.IO.DriveInfo
        Dim drvVelicinaCDs() As System.IO.DriveInfo
        drvVelicinaCDs = System.IO.DriveInfo.GetDrives
        For Each drvVelicinaCD In drvVelicinaCDs
            ' Drives whose name contains "A" are skipped. If several removable drives qualify, the
            ' last one enumerated is the one left in T1.
            If drvVelicinaCD.DriveType = DriveType.Removable And drvVelicinaCD.Name.ToUpper.Contains("A") = False Then
                ' Keeps only the drive letter, e.g. "E:\" becomes "E".
                T1.Text = Mid(drvVelicinaCD.Name, 1, 1)
                Ogranak = True
            End If
        Next
        If Ogranak = False Then
            MessageBox.Show("Nije stavljen FLESH")
            Me.Close()
        End If

    End Sub

    Private Sub Cmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1.KeyDown
        If e.KeyCode = Keys.Enter Then cmdPrenesi.Focus()
    End Sub

    Private Sub cmdPrenesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrenesi.Click
        Me.Cursor = Cursors.WaitCursor
        cmdPrenesi.Enabled = False
        ' Rows are filtered on Konto between '2000' and '3000', on BrojStavke below 1000, and on
        ' IndikatorCekanja not equal to 9.
        vSQL = "SELECT * FROM KasaRacun WHERE Konto >= '2000' " & _
        " AND Konto <= '3000' AND BrojStavke < 1000 " & _
        " AND KasaRacun.IndikatorCekanja <> 9 "
        CitajTabelu(myTable, vSQL, " ")
        ' BrojRedovaW serves as the row count of myTable after CitajTabelu; zero means nothing to
        ' export.
        If BrojRedovaW = 0 Then
            MsgBox("NEMA PODATAKA ZA PRENOS", , "GREKA")
            Me.Close()
            Exit Sub
        End If

        ' With T1 = "E" the path is "E:\FAK.TXT"; CreateText replaces any existing file.
        Put = Trim(T1.Text) & ":\" & "FAK.TXT"
        Try
            oPisi = File.CreateText(Put)

            ' The maximum is count minus one so that the last index fills the bar; with one row
            ' both are 0.
            ProgressBar1.Maximum = BrojRedovaW - 1
            ProgressBar1.Value = 0
            For i = 0 To BrojRedovaW - 1
                RedW = myTable.Rows(i)
                With RedW
                    ProgressBar1.Value = i
                    Dim BrojRacunaA As String = .Item("BrojRacuna")
                    Dim BrojStavkeA As String = .Item("BrojStavke")
                    Dim DatumA As String = Format(.Item("DatumRacuna"), "yyMMdd")
                    Dim SifraA As String = .Item("SifraArtikla")
                    Dim TarifaA As String = .Item("Tarifa")
                    ' Amounts become integers by scaling and truncating: Cena 12.345 gives "1234",
                    ' and Kolicina 1.5 times 1000 gives "1500".
                    Dim IzvedniA As String = Math.Truncate(.Item("Cena") * 100)
                    Dim KoliA As String = Math.Truncate(.Item("Kolicina") * 1000)
                    Dim VrednostA As String = Math.Truncate(.Item("Vrednost") * 100)
                    Dim FirmaA As String = .Item("Firma")
                    Dim ObjekatA As String = .Item("Objekat")
                    Dim KomitentA As String = .Item("SifraKomitenta")
                    Dim FakturaA As String = .Item("BrojFakture")
                    Dim NasaFakturaA As String = .Item("BrojNaseKartice")
                    Dim ValutaPlacanjaA As String = Format(.Item("ValutaPlacanja"), "yyMMdd")
                    Dim BrojFiskalaA As String = .Item("BrojFiskala")
                    Dim KontoA As String = .Item("Konto")

                    ' The sixteen padded fields give a 172-character line. PadRight never
                    ' shortens, so a longer value shifts every later column.
                    oPisi.WriteLine(BrojRacunaA.PadRight(10, " ") & BrojStavkeA.PadRight(10, " ") & DatumA.PadRight(10, " ") & SifraA.PadRight(20, " ") & TarifaA.PadRight(2, " ") & _
                    IzvedniA.PadRight(20, " ") & KoliA.PadRight(20, " ") & VrednostA.PadRight(20, " ") & _
                    FirmaA.PadRight(5, " ") & ObjekatA.PadRight(5, " ") & KomitentA.PadRight(5, " ") & _
                    FakturaA.PadRight(10, " ") & NasaFakturaA.PadRight(5, " ") & ValutaPlacanjaA.PadRight(10, " ") & _
                    BrojFiskalaA.PadRight(10, " ") & KontoA.PadRight(10, " "))

                End With
            Next
            ' Closing flushes the buffered lines to the drive before the success message.
            oPisi.Close()
        Catch ex As Exception
            ' The file is closed so that it is not left locked; a drive pulled out may refuse even that.
            Try
                oPisi.Close()
            Catch
            End Try
            Me.Cursor = Cursors.Default
            MsgBox("GRESKA : " & ex.Message, MsgBoxStyle.Critical, "NE IDE PRENOS")
            Exit Sub
        End Try
        MsgBox("ZAVRSEN PRENOS ODJAVITE FLES", , "PRENOS")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Escape closes the form from the form itself or any listed control. T1 separately moves focus
    ''' to cmdPrenesi on Enter.
    ''' </summary>
    Private Sub frmKasaMaticne_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, T1.KeyDown, ProgressBar1.KeyDown, cmdPrenesi.KeyDown, cmdKraj.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

End Class
