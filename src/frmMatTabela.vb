''' <summary>
''' Master-data editor: lists the rows of its table in the grid, where the user adds, changes and
''' deletes them; Upisi saves them. Each named editor (frmMatKomitent, frmMatFirma, ...) sets its table.
''' </summary>
Public Class frmMatTabela
    Private myTable1 As New DataTable

    Protected Overridable ReadOnly Property ImeTabele() As String
        Get
            Return ""
        End Get
    End Property

    Private Sub frmMatTabela_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The SS pair, which no other screen holds: the customers open from an invoice in the
        ' middle of a sale, whose lines are saved through myAdapter1.
        CitajTabeluSS(myTable1, "SELECT * FROM " & ImeTabele, " ")
        ' Mono's grid loses the rows typed into its own new row (off in the Designer): a new row
        ' is typed into this empty one, which Upisi leaves out while it stays empty.
        myTable1.Rows.Add()
        DataGridView1.DataSource = myTable1
    End Sub

    Private Sub cmdUpisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpisi.Click
        DataGridView1.EndEdit()
        ' The row in edit is in the table only once its edit ends (Mono holds the first row in one).
        BindingContext(myTable1).EndCurrentEdit()
        For Each red As DataRow In myTable1.Select("", "", DataViewRowState.Added)
            If Array.TrueForAll(red.ItemArray, Function(v) IsDBNull(v)) Then red.Delete()
        Next
        Try
            myAdapterSS.Update(myTable1)
            CitajTabeluSS(myTable1, "SELECT * FROM " & ImeTabele, " ")
            myTable1.Rows.Add()
            ' Clicked in the middle of an edit, Upisi left Mono's keys with the closed editing box.
            DataGridView1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmMatTabela_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, DataGridView1.KeyDown, cmdUpisi.KeyDown, cmdKraj.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub frmMatTabela_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
