''' <summary>
''' Operations on the database: rebuilds the open database, as the new-year creation does.
''' </summary>
Public Class frmIzmenaBaze

    Private Sub cmdRekonstrukcija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRekonstrukcija.Click
        Cursor = Cursors.WaitCursor
        ' putD is the path of the open database, and the second path is that name with '.COPY'
        ' appended, so C:\K\kasa.mdb gives C:\K\kasa.mdb.COPY.
        RekonstrukcijaBaze(putD, putD & ".COPY")
        Cursor = Cursors.Default
        ' Reached only when RekonstrukcijaBaze returns without throwing; an exception also skips
        ' the cursor reset above.
        MsgBox("BAZA JE REKONSTRUISANA.", MsgBoxStyle.Information, "Obavestenje")
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmIzmenaBaze_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdRekonstrukcija.KeyDown, cmdKraj.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub frmIzmenaBaze_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
