' Lists bills grouped by bill number in a grid and, depending on the global TipDok, lets the user
' open or print a bill from KasaRacun (0), hold the current working bill (1), or restore or delete
' a held bill (2). Load picks the buttons for the mode, and Activated runs NaGrid every time the
' form becomes active, so the grid is queried again whenever a modal dialog opened from here
' returns. The chosen row travels through the shared globals Ee, inde, IzabranaSifra,
' SadrzajCelije and dblIznosRacuna, which the grid events fill and the button handlers read.
' Holding and restoring move item rows between KasaRacunRadni and KasaRacunOdlozeni with an INSERT
' ... SELECT followed by a DELETE on the shared command mySelectComand, then set BrisiSvega and
' close the form.
Option Strict Off
Option Explicit On

Partial Public Class frmGridDok
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Row count of the last read: NaGrid takes it from BrojRedovaW after CitajTabelu, and the hold
	''' and restore handlers overwrite it with BrojRedovaWL.
	''' </summary>
	Dim BrojRedova As Integer
    ''' <summary>
    ''' Bound as the grid's DataSource; NaGrid refills it on every activation.
    ''' </summary>
    Dim myTable10 As New DataTable
    ''' <summary>
    ''' Scratch table for the single-value MAX and SUM queries; the handlers read the result through
    ''' RedWL.
    ''' </summary>
    Dim myTableO As New DataTable
    Dim gSQLo As String
    Dim gSQLi As String

    Dim Tip1 As New ToolTip
	Dim NazForme As String
	
	''' <summary>
	''' Attached to the form and to the listed controls, so Escape closes the form whichever of them
	''' has focus.
	''' </summary>
	Private Sub frmGridDok_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, cmdKraj.KeyDown, cmdStampa.KeyDown, cmdOtvori.KeyDown, DataGridView1.KeyDown, cmdSpecifikacija.KeyDown
		
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
		End Select
	End Sub
	
	Private Sub frmGridDok_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' BrisiSvega starts False on each load and only cmdOdlozi and cmdVrati set it True, so it
		' stays False after a plain close or a delete.
		BrisiSvega = False
		NazivForme = Me
		
		' Each TipDok value shows a fixed set of buttons; a value other than 0, 1 or 2 leaves them
		' as the designer set them.
		If TipDok = 1 Then
			cmdOdlozi.Visible = True
			cmdBrisi.Visible = False
			cmdVrati.Visible = False
			cmdOtvori.Visible = False
			cmdSpecifikacija.Visible = False
            cmdStampa.Visible = False
        End If
		
		If TipDok = 2 Then
			cmdOdlozi.Visible = False
			cmdBrisi.Visible = True
			cmdVrati.Visible = True
			cmdOtvori.Visible = False
			cmdSpecifikacija.Visible = False
            cmdStampa.Visible = False
        End If
		
		If TipDok = 0 Then
			cmdOdlozi.Visible = False
			cmdBrisi.Visible = False
			cmdVrati.Visible = False
			cmdOtvori.Visible = True
			cmdSpecifikacija.Visible = True
            cmdStampa.Visible = True
        End If
        
	End Sub
	
	Private Sub frmGridDok_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, not only the first, so totals are reloaded after frmFaktura or
        ' frmPeriodicniIzvestaj closes.
        Call NaGrid()

		If TipDok = 0 Then cmdOtvori.Focus()
		If TipDok = 1 Then cmdOdlozi.Focus()
		If TipDok = 2 Then cmdVrati.Focus()

    End Sub

	''' <summary>
	''' Builds the query for the mode, loads it into myTable10, binds and formats the grid, and
	''' picks the default selection.
	''' </summary>
	Private Sub NaGrid()

        'VRACANJE ZAPAMCENE FAKTURE
        If TipDok = 0 Then strSQL = "SELECT KasaRacun.BrojRacuna, Max(KasaRacun.DatumRacuna) AS Datum, Sum(KasaRacun.Vrednost) AS Iznos, Count(KasaRacun.BrojStavke) AS BrojStavki, Max(KasaRacun.SifraKomitenta) AS SifraKomitenta, First(MatKomitent.Naziv) AS Naziv, First(KasaRacun.BrojFakture) AS BrojFakture, Sum(KasaRacun.PopustVrednost) AS PopustVrednost, First(KasaRacun.BrojFiskala) AS BrojFiskala " & " FROM KasaRacun LEFT JOIN MatKomitent ON KasaRacun.SifraKomitenta = MatKomitent.Sifra WHERE KasaRacun.BrojStavke < 1000 AND KasaRacun.IndikatorCekanja <> 9 GROUP BY KasaRacun.BrojRacuna"

        ' Modes 1 and 2 both list held bills from KasaRacunOdlozeni, while the mode 0 query reads
        ' KasaRacun and adds BrojFiskala as a ninth column. Each grid row sums the item rows of
        ' one BrojRacuna that have BrojStavke below 1000 and IndikatorCekanja other than 9; items
        ' worth 100 and 250.5 give Iznos 350.5.
        If TipDok = 1 Or TipDok = 2 Then strSQL = "SELECT KasaRacunOdlozeni.BrojRacuna, Max(KasaRacunOdlozeni.DatumRacuna) AS Datum, Sum(KasaRacunOdlozeni.Vrednost) AS Iznos, Count(KasaRacunOdlozeni.BrojStavke) AS BrojStavki, Max(KasaRacunOdlozeni.SifraKomitenta) AS SifraKomitenta, First(MatKomitent.Naziv) AS Naziv, First(KasaRacunOdlozeni.BrojFakture) AS BrojFakture, Sum(KasaRacunOdlozeni.PopustVrednost) AS PopustVrednost FROM KasaRacunOdlozeni LEFT JOIN MatKomitent ON KasaRacunOdlozeni.SifraKomitenta = MatKomitent.Sifra WHERE KasaRacunOdlozeni.BrojStavke < 1000 AND KasaRacunOdlozeni.IndikatorCekanja <> 9 GROUP BY KasaRacunOdlozeni.BrojRacuna"

        ' CitajTabelu fills myTable10 and sets the global BrojRedovaW read on the next line.
        CitajTabelu(myTable10, strSQL, " ")
        BrojRedova = BrojRedovaW
		DataGridView1.RowHeadersVisible = False ' sivi kvadrati ispred
        DataGridView1.DataSource = myTable10
        ' Sorting column 0 descending puts the highest BrojRacuna first, and that row becomes the
        ' default selection below.
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Descending)
		DataGridView1.AllowUserToAddRows = False
		Dim brGrid As Integer = DataGridView1.RowCount
		' Indexes follow the SELECT order: 0 BrojRacuna, 1 Datum, 2 Iznos, 3 BrojStavki, 4
		' SifraKomitenta, 5 Naziv, 6 BrojFakture, 7 PopustVrednost. Reordering the query columns
		' means changing every index here.
		DataGridView1.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		DataGridView1.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		DataGridView1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		DataGridView1.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		DataGridView1.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		DataGridView1.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		DataGridView1.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        
        ' "#,##0.00" shows 1234.5 as 1,234.50, with the current culture's separators.
        DataGridView1.Columns.Item(2).DefaultCellStyle.Format = "#,##0.00"
		DataGridView1.Columns.Item(7).DefaultCellStyle.Format = "#,##0.00"
        ' With "###" a zero BrojFakture shows as an empty cell, while 45 shows as 45.
        DataGridView1.Columns.Item(6).DefaultCellStyle.Format = "###"
        DataGridView1.Columns.Item(1).DefaultCellStyle.Format = "dd/MM/yyyy"

        ' Column 7 and, in mode 0, column 8 keep their default widths.
        DataGridView1.Columns.Item(0).Width = 60
		DataGridView1.Columns.Item(1).Width = 70
		DataGridView1.Columns.Item(2).Width = 100
		DataGridView1.Columns.Item(3).Width = 60
		DataGridView1.Columns.Item(4).Width = 80
		DataGridView1.Columns.Item(5).Width = 200
		DataGridView1.Columns.Item(6).Width = 80

        DataGridView1.Refresh()

        ' With rows, the top bill becomes IzabranaSifra, so printing works before any click. With
        ' no rows, the grid and action buttons are disabled, so handlers that index
        ' DataGridView1.Rows are not reached through them.
        If BrojRedova > 0 Then
			IzabranaSifra = DataGridView1.Rows(0).Cells(0).Value
			DataGridView1.Enabled = True
			cmdOtvori.Enabled = True
			cmdStampa.Enabled = True
		Else
			DataGridView1.Enabled = False
			cmdOtvori.Enabled = False
			cmdStampa.Enabled = False
			cmdVrati.Enabled = False
			cmdBrisi.Enabled = False
		End If

    End Sub
	
	''' <summary>
	''' Ee keeps the last entered cell, and open, restore and delete take their row from
	''' Ee.RowIndex, so they act on the current cell's row.
	''' </summary>
	Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
		Ee = e
	End Sub
	
	
	''' <summary>
	''' A header click gives RowIndex -1 and is ignored; otherwise the clicked row's number and
	''' amount go to the globals.
	''' </summary>
	Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        inde = 0
        inde = e.RowIndex

        If inde < 0 Then Exit Sub

        SadrzajCelije = DataGridView1.Rows(inde).Cells(0).Value
		dblIznosRacuna = DataGridView1.Rows(inde).Cells(2).Value
        IzabranaSifra = SadrzajCelije
    End Sub

	Private Sub DataGridView1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DataGridView1.PreviewKeyDown
		' Enter moves the current cell down one row before KeyUp, except on the last row, so the
		' chosen row is taken before the key moves it.
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then inde = Ee.RowIndex
	End Sub

	''' <summary>
	''' Enter opens frmFaktura in every mode for the row saved in inde by PreviewKeyDown, with
	''' vIspravkaGrid True, as the open button does.
	''' </summary>
	Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then
			If inde < 0 Then Exit Sub
			SadrzajCelije = DataGridView1.Rows(inde).Cells(0).Value
			dblIznosRacuna = DataGridView1.Rows(inde).Cells(2).Value
			IzabranaSifra = SadrzajCelije
			vIspravkaGrid = True
            frmFaktura.ShowDialog()

        End If
    End Sub

	Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
		
		Dim Ispis As New rptFaktura

        ' A zero IzabranaSifra counts as no bill chosen. This path does not set vIspravkaGrid, so
        ' frmFaktura sees whatever value that flag last had.
        If CDbl(IzabranaSifra) = 0 Then
			MsgBox("Izaberite RACUN")
		Else
            frmFaktura.ShowDialog()
        End If
	End Sub
	
	Private Sub cmdKraj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKraj.Click
		Me.Close()
	End Sub
	
	Private Sub frmGridDok_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' The form is handed to CloseMinForma before Dispose frees it.
		CloseMinForma(Me)
		Me.Dispose()
	End Sub
	
	
	''' <summary>
	''' A double click opens the bill in mode 0, restores it in mode 2 and does nothing in mode 1.
	''' </summary>
	Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
		
		If TipDok = 0 Then
			cmdIspravka_Click(sender, e)
		End If
		
		If TipDok = 2 Then
			cmdVrati_Click(sender, e)
		End If
		
	End Sub

	''' <summary>
	''' Handles cmdOtvori: takes the row from Ee, sets vIspravkaGrid True and opens frmFaktura
	''' modally; the grid reloads when this form is activated again.
	''' </summary>
	Private Sub cmdIspravka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOtvori.Click
		inde = 0
		inde = Ee.RowIndex
		If inde < 0 Then Exit Sub
		SadrzajCelije = DataGridView1.Rows(inde).Cells(0).Value
		dblIznosRacuna = DataGridView1.Rows(inde).Cells(2).Value
		IzabranaSifra = SadrzajCelije
		vIspravkaGrid = True
        frmFaktura.ShowDialog()

    End Sub
	
	Private Sub cmdOdlozi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdlozi.Click
		' The new held number is the highest held BrojRacuna plus one, so 17 gives 18; with no
		' held rows MAX returns NULL and numbering starts at 1.
		gSQLo = "SELECT MAX(BrojRacuna) AS [NajvecaSifra] FROM KasaRacunOdlozeni"
		CitajTabeluL(myTableO, gSQLo, " ")
		BrojRedova = BrojRedovaWL
		If IsDBNull(RedWL.Item("NajvecaSifra")) Then
			PredlozenBroj = 1
		Else
			PredlozenBroj = RedWL.Item("NajvecaSifra") + 1
		End If
		
		mySelectComand.CommandType = CommandType.Text
		' Every row in the working table is copied under PredlozenBroj, whatever its own
		' BrojRacuna. The delete below then empties the table. If the insert throws, the delete
		' never runs.
		mySelectComand.CommandText = "INSERT INTO KasaRacunOdlozeni ( BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Tarifa, NazivArtikla, Cena, Kolicina, Vrednost, PopustZnak, PopustProcenat, PopustVrednost, CenaPrePopusta, VrednostPrePopusta, IdikatorProdaje, IndikatorStorniranja, Firma, Objekat, Odeljenje, BrojKase, SifraKasira, IndikatorCekanja, SifraKomitenta, BrojFakture, BrojNaseKartice, ValutaPlacanja, BrojFiskala, Konto, IndPrenFaktrue, IndPrenPazara ) SELECT " & PredlozenBroj & ", KasaRacunRadni.BrojStavke, KasaRacunRadni.DatumRacuna, KasaRacunRadni.SifraArtikla, KasaRacunRadni.Tarifa, KasaRacunRadni.NazivArtikla, KasaRacunRadni.Cena, KasaRacunRadni.Kolicina, KasaRacunRadni.Vrednost, KasaRacunRadni.PopustZnak, KasaRacunRadni.PopustProcenat, KasaRacunRadni.PopustVrednost, KasaRacunRadni.CenaPrePopusta, KasaRacunRadni.VrednostPrePopusta, KasaRacunRadni.IdikatorProdaje, KasaRacunRadni.IndikatorStorniranja, KasaRacunRadni.Firma, KasaRacunRadni.Objekat, KasaRacunRadni.Odeljenje, KasaRacunRadni.BrojKase, KasaRacunRadni.SifraKasira, KasaRacunRadni.IndikatorCekanja, KasaRacunRadni.SifraKomitenta, KasaRacunRadni.BrojFakture, KasaRacunRadni.BrojNaseKartice, KasaRacunRadni.ValutaPlacanja, KasaRacunRadni.BrojFiskala, KasaRacunRadni.Konto, KasaRacunRadni.IndPrenFaktrue, KasaRacunRadni.IndPrenPazara FROM KasaRacunRadni "

        mySelectComand.Connection = cnADONet1
		' Razno receives the count of rows the command affected.
		Razno = mySelectComand.ExecuteNonQuery
		
		mySelectComand.CommandType = CommandType.Text
		mySelectComand.CommandText = "DELETE * FROM KasaRacunRadni"

        mySelectComand.Connection = cnADONet1
		Razno = mySelectComand.ExecuteNonQuery
		
		' BrisiSvega is set only after both commands have run.
		BrisiSvega = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Restores the held bill in the current row into the working table, removes it from the held
	''' table and passes the working table's total back in VratiSvega.
	''' </summary>
	Private Sub cmdVrati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVrati.Click
		inde = 0
		inde = Ee.RowIndex
		If inde < 0 Then Exit Sub
		SadrzajCelije = DataGridView1.Rows(inde).Cells(0).Value
		dblIznosRacuna = DataGridView1.Rows(inde).Cells(2).Value
		IzabranaSifra = SadrzajCelije
		
		' The new number comes from KasaRacun, not from the working or held tables; a highest
		' number of 230 gives 231.
		gSQLo = "SELECT MAX(BrojRacuna) AS [NajvecaSifra] FROM KasaRacun"
		CitajTabeluL(myTableO, gSQLo, " ")
		BrojRedova = BrojRedovaWL
		If IsDBNull(RedWL.Item("NajvecaSifra")) Then
			PredlozenBroj = 1
		Else
			PredlozenBroj = RedWL.Item("NajvecaSifra") + 1
		End If
		
		mySelectComand.CommandType = CommandType.Text
		' The held bill's item rows are copied into the working table under a new bill number,
		' with the current time as their date. This insert must run before the delete below.
		' Otherwise the held bill is lost before it has been copied.
		mySelectComand.CommandText = "INSERT INTO KasaRacunRadni ( BrojRacuna, BrojStavke, DatumRacuna, SifraArtikla, Tarifa, NazivArtikla, Cena, Kolicina, Vrednost, PopustZnak, PopustProcenat, PopustVrednost, CenaPrePopusta, VrednostPrePopusta, IdikatorProdaje, IndikatorStorniranja, Firma, Objekat, Odeljenje, BrojKase, SifraKasira, IndikatorCekanja, SifraKomitenta, BrojFakture, BrojNaseKartice, ValutaPlacanja, BrojFiskala, Konto, IndPrenFaktrue, IndPrenPazara ) SELECT " & PredlozenBroj & ", KasaRacunOdlozeni.BrojStavke, #" & Now & "#, KasaRacunOdlozeni.SifraArtikla, KasaRacunOdlozeni.Tarifa, KasaRacunOdlozeni.NazivArtikla, KasaRacunOdlozeni.Cena, KasaRacunOdlozeni.Kolicina, KasaRacunOdlozeni.Vrednost, KasaRacunOdlozeni.PopustZnak, KasaRacunOdlozeni.PopustProcenat, KasaRacunOdlozeni.PopustVrednost, KasaRacunOdlozeni.CenaPrePopusta, KasaRacunOdlozeni.VrednostPrePopusta, KasaRacunOdlozeni.IdikatorProdaje, KasaRacunOdlozeni.IndikatorStorniranja, KasaRacunOdlozeni.Firma, KasaRacunOdlozeni.Objekat, KasaRacunOdlozeni.Odeljenje, KasaRacunOdlozeni.BrojKase, KasaRacunOdlozeni.SifraKasira, KasaRacunOdlozeni.IndikatorCekanja, KasaRacunOdlozeni.SifraKomitenta, KasaRacunOdlozeni.BrojFakture, KasaRacunOdlozeni.BrojNaseKartice, KasaRacunOdlozeni.ValutaPlacanja, KasaRacunOdlozeni.BrojFiskala, KasaRacunOdlozeni.Konto, KasaRacunOdlozeni.IndPrenFaktrue, KasaRacunOdlozeni.IndPrenPazara FROM KasaRacunOdlozeni WHERE KasaRacunOdlozeni.BrojRacuna=?"
		' Cleared first because the shared command may still hold parameters from earlier use. The
		' ? placeholder binds by position, so the parameter name does not match it. Val turns
		' IzabranaSifra into a number, "42" giving 42.
		mySelectComand.Parameters.Clear()
		mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val(IzabranaSifra))

        mySelectComand.Connection = cnADONet1
		Razno = mySelectComand.ExecuteNonQuery
		' Clearing after each execute keeps this value from binding to the next command's
		' placeholder.
		mySelectComand.Parameters.Clear()
		
		mySelectComand.CommandType = CommandType.Text
		' Deletes only the chosen held bill's rows, selected by the same number the insert used.
		mySelectComand.CommandText = "DELETE * FROM KasaRacunOdlozeni WHERE KasaRacunOdlozeni.BrojRacuna=?"
		mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val(IzabranaSifra))

        mySelectComand.Connection = cnADONet1
		Razno = mySelectComand.ExecuteNonQuery
		mySelectComand.Parameters.Clear()
		
		' VratiSvega is the Vrednost sum over the whole working table after the insert, not only
		' the restored rows, and 0 when the table is empty because SUM over no rows is NULL.
		gSQLo = "SELECT SUM(Vrednost) AS [Svega] FROM KasaRacunRadni"
		CitajTabeluL(myTableO, gSQLo, " ")
		If IsDBNull(RedWL.Item("Svega")) Then
			VratiSvega = 0
		Else
			VratiSvega = RedWL.Item("Svega")
		End If
		BrisiSvega = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Deletes every item row of the chosen held bill and closes without setting BrisiSvega, so it
	''' stays False.
	''' </summary>
	Private Sub cmdBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrisi.Click
		
		inde = 0
		inde = Ee.RowIndex
		If inde < 0 Then Exit Sub
		SadrzajCelije = DataGridView1.Rows(inde).Cells(0).Value
		dblIznosRacuna = DataGridView1.Rows(inde).Cells(2).Value
		IzabranaSifra = SadrzajCelije
		
		mySelectComand.CommandType = CommandType.Text
		mySelectComand.CommandText = "DELETE * FROM KasaRacunOdlozeni WHERE BrojRacuna=?"
		mySelectComand.Parameters.Clear()
		mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val(IzabranaSifra))

        mySelectComand.Connection = cnADONet1
		Razno = mySelectComand.ExecuteNonQuery
		mySelectComand.Parameters.Clear()
		Me.Close()
	End Sub
	
	Private Sub frmGridDok_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' MinMaxForma is given the form on every resize.
		MinMaxForma(Me)
	End Sub

	Private Sub cmdSpecifikacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecifikacija.Click
        ' TipK is set before ShowDialog, so the value is in place when frmPeriodicniIzvestaj
        ' opens.
        TipK = 2
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub
End Class
