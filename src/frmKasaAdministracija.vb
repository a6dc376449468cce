''' <summary>
''' Administration menu that opens each maintenance dialog modally from its own button, so control
''' stays in the chosen dialog until it is closed. A double-click on the form surface enables all
''' seven command buttons. Escape closes the form. Closing hands the form to CloseMinForma before it
''' is disposed, and every resize goes through MinMaxForma.
''' </summary>
Public Class frmKasaAdministracija
    Private Sub cmdFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirma.Click
        frmMatFirma.ShowDialog()
    End Sub
    Private Sub cmdObjekat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObjekat.Click
        frmMatRac.ShowDialog()
    End Sub
    Private Sub cmdParametri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParametri.Click
        frmMatParametri.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only cmdFirma, cmdObjekat and cmdParametri have their KeyDown wired to this handler, besides
    ''' the form itself, so Escape pressed while one of the other four buttons has focus does not
    ''' reach it.
    ''' </summary>
    Private Sub frmKasaAdministracija_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdFirma.KeyDown, cmdObjekat.KeyDown, cmdParametri.KeyDown, Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Nothing in this class sets these buttons back to False, so once a double-click enables them
    ''' they stay enabled for the rest of this form's life.
    ''' </summary>
    Private Sub frmKasaAdministracija_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        cmdFirma.Enabled = True
        cmdObjekat.Enabled = True
        cmdParametri.Enabled = True
        cmdPorezi.Enabled = True
        cmdIzmenaBaze.Enabled = True
        cmdSQLNAR.Enabled = True
        cmdFirmaLogo.Enabled = True
    End Sub
    Private Sub frmKasaAdministracija_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub

    Private Sub cmdIzmenaBaze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIzmenaBaze.Click
        frmIzmenaBaze.ShowDialog()
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to cmdSQLNAR.Click.
    ''' </summary>
    Private Sub frmSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSQLNAR.Click
        frmSql.ShowDialog()
    End Sub

    Private Sub cmdPorezi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPorezi.Click
        frmMatPorez.ShowDialog()
    End Sub

    Private Sub cmdFirmaLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirmaLogo.Click
        frmMatFirmaLogo.ShowDialog()
    End Sub
End Class
