Imports System.Data.OleDb

''' <summary>
''' Lookup list: shows the rows of strSQL ordered by strRedosled; the first cell of the picked row
''' goes to IzabranaSifra.
''' </summary>
Public Class frmGridF2
    Private myTableF As New DataTable()

    Private Sub frmGridF2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' strSQL and strRedosled are module-level values the caller sets before showing the form,
        ' joined as text, so strSQL must have no ORDER BY of its own; for example 'SELECT Sifra,
        ' Naziv FROM MatKomitent' with 'Naziv' gives '... ORDER BY Naziv'.
        Dim Adapter As New OleDbDataAdapter(strSQL & " ORDER BY " & strRedosled, cnADONet1)
        myTableF.Clear()
        Adapter.Fill(myTableF)
        DataGridView1.DataSource = myTableF
    End Sub

    Private Sub Izaberi()
        If DataGridView1.CurrentRow IsNot Nothing Then
            ' The pick is the first column as text, so the key column must come first in strSQL;
            ' with no current row, as on Escape, IzabranaSifra keeps its previous value, so a
            ' caller sees a cancel only if it cleared IzabranaSifra beforehand.
            IzabranaSifra = DataGridView1.CurrentRow.Cells(0).Value.ToString
        End If
        Me.Close()
    End Sub

    Private Sub frmGridF2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.Handled = True
                Izaberi()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Izaberi()
    End Sub

    Private Sub frmGridF2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
