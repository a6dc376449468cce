Imports System.IO
Imports System.Data.OleDb

Public Class frmKasaPrenosUMaloprodaju
    Dim vSQL As String
    Dim myTable As New DataTable
    Dim putDoKase As String

    Private Sub frmKasaPrenosUMaloprodaju_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub

    Private Sub cmdPrenesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrenesi.Click
        Dim putDoMaloprodaje As String = Par6 & "\EVRILIX" & Godina & ".mdb"
        Dim Preneto As Integer = 0
        If File.Exists(putDoMaloprodaje) = False Then
            MsgBox("BAZA MALOPRODAJE NE POSTOJI", MsgBoxStyle.Information, "Obavestenje")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        cmdPrenesi.Enabled = False
        ' The takings not taken yet: no cancelled receipt (IndikatorCekanja 9), and only the items;
        ' a receipt's control rows are numbered from 1000 up.
        vSQL = "SELECT * FROM KasaRacun WHERE IndPrenPazara = ? AND IndikatorCekanja <> ? AND BrojStavke < ?"
        Dim Adapter As New OleDbDataAdapter(vSQL, cnADONet1)
        Adapter.SelectCommand.Parameters.AddWithValue("@IndPrenPazara", 0)
        Adapter.SelectCommand.Parameters.AddWithValue("@IndikatorCekanja", 9)
        Adapter.SelectCommand.Parameters.AddWithValue("@BrojStavke", 1000)
        myTable.Clear()
        Adapter.Fill(myTable)

        If myTable.Rows.Count > 0 Then
            ' The rows are written over a retail connection; the register path is kept in putDoKase
            ' and restored before they are marked, as frmKasaPrenosIzMaloprodaje does.
            cnADONet1.Close()
            cnADONet1.Dispose()
            putDoKase = putD
            putD = putDoMaloprodaje
            Call OtvoriBazu()
            Try
                ' The retail KasaRacun has the register's columns in the same order.
                mySelectComand.CommandType = CommandType.Text
                mySelectComand.CommandText = "INSERT INTO KasaRacun VALUES (" & Mid(StrDup(myTable.Columns.Count, ",?"), 2) & ")"
                mySelectComand.Connection = cnADONet1
                For Each Red As DataRow In myTable.Rows
                    mySelectComand.Parameters.Clear()
                    For Each kol As DataColumn In myTable.Columns
                        mySelectComand.Parameters.AddWithValue("@" & kol.ColumnName, Red(kol))
                    Next
                    Razno = mySelectComand.ExecuteNonQuery
                Next
                Preneto = myTable.Rows.Count
            Catch ex As Exception
                MsgBox("GRESKA : " & ex.Message, MsgBoxStyle.Critical, "NE IDE PRENOS")
            End Try
            mySelectComand.Parameters.Clear()
            cnADONet1.Close()
            cnADONet1.Dispose()
            putD = putDoKase
            Call OtvoriBazu()

            ' Only after every row has reached retail are they marked as taken.
            If Preneto > 0 Then
                mySelectComand.CommandType = CommandType.Text
                mySelectComand.CommandText = "UPDATE KasaRacun SET IndPrenPazara = ? WHERE IndPrenPazara = ? AND IndikatorCekanja <> ? AND BrojStavke < ?"
                mySelectComand.Parameters.AddWithValue("@Novi", 1)
                mySelectComand.Parameters.AddWithValue("@IndPrenPazara", 0)
                mySelectComand.Parameters.AddWithValue("@IndikatorCekanja", 9)
                mySelectComand.Parameters.AddWithValue("@BrojStavke", 1000)
                mySelectComand.Connection = cnADONet1
                Razno = mySelectComand.ExecuteNonQuery
                mySelectComand.Parameters.Clear()
            End If
        End If
        Label1.Text = "Preneto stavki : " & Preneto
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmKasaPrenosUMaloprodaju_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdPrenesi.KeyDown, cmdKraj.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

End Class
