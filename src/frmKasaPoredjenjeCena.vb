' Lists articles whose register price differs from the book price: clicking cmdPoredi queries two
' databases and binds the differing rows to the grid. The other handlers close the form and hand
' closing and resizing to shared form helpers.
Option Explicit On
Imports System.Resources
Imports Microsoft.Win32
Imports System.Data
Public Class frmKasaPoredjenjeCena
    Private Sub cmdPoredi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPoredi.Click
        Dim rs As DataTable
        rs = New DataTable

        ' Retail database file built from Par6 and Godina, reached below through the
        ' [;database=...] prefix.
        Dim putDoMaloprodaje As String = Par6 & "\EVRILIX" & Godina & ".mdb"
        ' The join pairs rows on konto and article code; the WHERE keeps only the current firm and
        ' warehouse and rows whose prices differ.
        strSQL = "SELECT ytd.Sifra, ytd.Naziv, ytd.Cena as CenaKasa, dr.Cena as CenaKnjige " & _
                 "FROM [;database=" & putDoMaloprodaje & "].RobStanje AS dr INNER JOIN (SELECT * FROM [;database=" & putD & "].KasaCenovnik)  AS ytd ON (dr.Konto = ytd.Konto) AND " & _
                 "(dr.SifArtikla = ytd.Sifra)  WHERE dr.Firma=" & vlngSIFRA_FIRME & " AND dr.Magacin=" & vlngSIFRA_RAC & " AND dr.Cena <> ytd.Cena"

        Call CitajTabelu(rs, strSQL, " ")

        DataGridView1.DataSource = rs
        ' Index 1 is Naziv, the second selected field.
        DataGridView1.Columns(1).Width = 140
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmKasaPoredjenjeCena_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub
End Class
