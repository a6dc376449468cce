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
        CitajTabelu1(myTable1, "SELECT * FROM " & ImeTabele, " ")
        DataGridView1.DataSource = myTable1
    End Sub

    Private Sub cmdUpisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpisi.Click
        DataGridView1.EndEdit()
        BindingContext(myTable1).EndCurrentEdit()
        FizickiUpis(myTable1)
        ' Read again after a good save, so that the keys the database gave new rows are in the grid.
        If myTable1.GetChanges() Is Nothing Then CitajTabelu1(myTable1, "SELECT * FROM " & ImeTabele, " ")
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
