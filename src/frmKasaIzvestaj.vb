''' <summary>
''' Serves as a menu form whose buttons each open a modal dialog. Most buttons open the same
''' frmPeriodicniIzvestaj form after storing a distinct value (1, 3, 4, 5, 6 or 7) in the shared
''' TipK. Because the assignment comes before ShowDialog, the value is already set while that dialog
''' runs. The invoices button instead sets TipDok to 0 before opening frmGridDok. Closing the form
''' hands it to CloseMinForma and then disposes it.
''' </summary>
Public Class frmKasaIzvestaj

    Private Sub cmdPeriodicni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPeriodicni.Click
        TipK = 1
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    Private Sub cmdRacuni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRacuni.Click
        TipDok = 0
        frmGridDok.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handles KeyDown for the form and for two of the buttons, so Escape closes the form
    ''' while either of those buttons has focus.
    ''' </summary>
    Private Sub frmKasaIzvestaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdPeriodicni.KeyDown, cmdRacuni.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmKasaIzvestaj_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CloseMinForma receives the form before Dispose runs, while the form is still intact.
        Call CloseMinForma(Me)
        Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every resize, including minimize and restore, is passed to MinMaxForma.
        Call MinMaxForma(Me)
    End Sub


    Private Sub cmdPrometPoArtiklu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrometPoArtiklu.Click
        TipK = 3
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    Private Sub cmdSpecDnevniIzvestaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecDnevniIzvestaj.Click
        TipK = 4
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    Private Sub cmdSpecPopusta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecPopusta.Click
        TipK = 5
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    Private Sub cmdGenerisiNivelaciju_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerisiNivelaciju.Click
        TipK = 6
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    Private Sub cmdGenerisiIntRacun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerisiIntRacun.Click
        TipK = 7
        frmPeriodicniIzvestaj.ShowDialog()
    End Sub

    ''' <summary>
    ''' This button and the labels button open their dialogs without setting TipK or TipDok.
    ''' </summary>
    Private Sub cmdRacunStanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRacunStanje.Click
        frmKasaRacunProStanje.ShowDialog()
    End Sub

    Private Sub cmdNalepnice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNalepnice.Click
        frmStampaNalepnice.ShowDialog()
    End Sub
End Class
