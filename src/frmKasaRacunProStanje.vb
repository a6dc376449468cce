''' <summary>
''' Changes the state of a saved receipt: IndikatorCekanja 0 saved, 1 waiting for the printer, 9
''' cancelled (the receipts list and the reports leave 9 out). The new state goes on all its rows.
''' </summary>
Public Class frmKasaRacunProStanje
    Dim myTable As New DataTable

    Private Sub T0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T0.KeyDown, T1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' T0 holds the receipt number and T1 its state: Enter on T0 looks the receipt up,
                ' and Enter on T1 saves the state.
                If sender Is T0 Then PrikaziStanje() Else UpisiStanje()
            Case Keys.Escape
                If sender Is T0 Then
                    Me.Close()
                Else
                    ' Escape in T1 drops the edit without saving and goes back to the number.
                    NaBrojRacuna()
                End If
        End Select
    End Sub

    Private Sub PrikaziStanje()
        ' First() takes one row's state as the whole receipt's, which holds because UpisiStanje
        ' writes the state to every row of the receipt.
        Dim Adapter As New OleDbDataAdapter("SELECT KasaRacun.BrojRacuna, First(KasaRacun.IndikatorCekanja) AS Stanje FROM KasaRacun WHERE KasaRacun.BrojRacuna = ? GROUP BY KasaRacun.BrojRacuna", cnADONet1)
        ' Val of non-numeric text gives 0, so 'abc' looks up receipt 0.
        Adapter.SelectCommand.Parameters.AddWithValue("@BrojRacuna", Val(T0.Text))
        myTable.Clear()
        Adapter.Fill(myTable)
        If myTable.Rows.Count = 0 Then
            MsgBox("NEMA RACUNA " & T0.Text, , "STANJE RACUNA")
            T0.SelectAll()
            Exit Sub
        End If
        ' The number stays locked while its state is edited, so the state goes to the receipt shown.
        T1.Text = myTable.Rows(0).Item("Stanje")
        T0.Enabled = False
        T1.Enabled = True
        T1.Focus()
        T1.SelectAll()
    End Sub

    Private Sub UpisiStanje()
        ' Anything but exactly '0', '1' or '9' (for example '2' or ' 1') is rejected by
        ' reselecting the text, so CInt below cannot fail.
        If T1.Text <> "0" And T1.Text <> "1" And T1.Text <> "9" Then
            T1.SelectAll()
            Exit Sub
        End If
        mySelectComand.CommandType = CommandType.Text
        mySelectComand.CommandText = "UPDATE KasaRacun SET IndikatorCekanja = ? WHERE BrojRacuna = ?"
        mySelectComand.Parameters.AddWithValue("@IndikatorCekanja", CInt(T1.Text))
        mySelectComand.Parameters.AddWithValue("@BrojRacuna", Val(T0.Text))
        mySelectComand.Connection = cnADONet1
        ' Item, payment and control rows of the receipt all get the new state.
        Razno = mySelectComand.ExecuteNonQuery
        mySelectComand.Parameters.Clear()
        NaBrojRacuna()
    End Sub

    Private Sub NaBrojRacuna()
        T1.Text = ""
        T1.Enabled = False
        T0.Enabled = True
        T0.Focus()
        T0.SelectAll()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmKasaRacunProStanje_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
