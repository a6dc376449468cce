''' <summary>
''' Serves as a menu for moving data: each of the three buttons opens a separate transfer form with
''' ShowDialog through My.Forms, so this form stays blocked until that transfer dialog closes.
''' Pressing Escape closes the form. On close, the shared CloseMinForma helper runs before the form
''' disposes itself, and every resize goes through MinMaxForma.
''' </summary>
Public Class frmRazmenaPodataka

    Private Sub cmdDonesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDonesi.Click
        My.Forms.frmKasaPrenosIzMaloprodaje.ShowDialog()
    End Sub

    Private Sub cmdOdnesi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdnesi.Click
        My.Forms.frmKasaPrenosUMaloprodaju.ShowDialog()
    End Sub

    Private Sub cmdOdnesiK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdnesiK.Click
        My.Forms.frmKasaPrenosUKnjigovodstvo.ShowDialog()

    End Sub
    ''' <summary>
    ''' The handler is attached to the form and to all three buttons, so Escape works whichever
    ''' control has focus.
    ''' </summary>
    Private Sub frmRazmenaPodataka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdDonesi.KeyDown, cmdOdnesi.KeyDown, cmdOdnesiK.KeyDown
        'Provera da li je pritisnuto escape - kao komanda Izadji.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmRazmenaPodataka_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
