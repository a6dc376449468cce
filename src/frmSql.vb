''' <summary>
''' Runs a typed SQL statement on the shared connection cnADONet1 and shows the result count in
''' Rezultat. The command text is the four text boxes joined in order with nothing added between
''' them, so the user must type any spaces between the pieces. On any error, the message is shown in
''' a box and focus goes back to the first text box.
''' </summary>
Public Class frmSql

    Private Sub Izvrsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Izvrsi.Click
        Try
            mySelectComand.CommandText = TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text
            mySelectComand.Connection = cnADONet1
            mySelectComand.CommandType = CommandType.Text
            ' The value ExecuteNonQuery returns is kept in the shared Razno and shown as text.
            Razno = mySelectComand.ExecuteNonQuery()
            Rezultat.Text = CStr(Razno)
        Catch exp2 As Exception
            vIspravkaGrid = False
            MessageBox.Show(exp2.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button3)
            TextBox1.Focus()
        Finally
        End Try
    End Sub

    Private Sub Odustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Odustani.Click
        Me.Dispose()
    End Sub

    Private Sub frmSql_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmSql_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Rezultat.Text = "Izvrsi deblokadu"
    End Sub

    Private Sub TextBox1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDoubleClick
        Rezultat.Text = "Moze"
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
