''' <summary>
''' A menu of the register's master-data screens: each button opens its form with ShowDialog, so
''' this menu waits until that form closes, and Escape on the form or on any of its four buttons
''' closes the menu.
''' </summary>
Public Class frmKasaMaticne

    Private Sub cmdCenovnik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCenovnik.Click
        My.Forms.frmKasaCenovnik.ShowDialog()
    End Sub

    Private Sub cmdKomitenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKomitenti.Click
        ' My.Forms gives the form's default instance and creates a new one once the old one is
        ' disposed, as frmMatKomitent is on close, so each click opens a fresh editor.
        My.Forms.frmMatKomitent.ShowDialog()
    End Sub

    Private Sub cmdPoredjenje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPoredjenje.Click
        My.Forms.frmKasaPoredjenjeCena.ShowDialog()
    End Sub

    Private Sub cmdKomande_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKomande.Click
        My.Forms.frmKasaKomandeStampacu.ShowDialog()
    End Sub

    Private Sub frmKasaMaticne_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdCenovnik.KeyDown, cmdKomitenti.KeyDown, cmdPoredjenje.KeyDown, cmdKomande.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmKasaMaticne_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
