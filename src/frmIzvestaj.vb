Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmIzvestaj
    ''' <summary>
    ''' The same handler is attached to Button1, the report viewer and the form, so Escape closes
    ''' the form whichever of the three raises the key event.
    ''' </summary>
    Private Sub frmIzvestaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown, CrystalReportViewer1.KeyDown, Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub frmIzvestaj_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The viewer is disposed explicitly before CloseMinForma receives the form and the form
        ' itself is disposed.
        CrystalReportViewer1.Dispose()
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' MinMaxForma is given the form on every resize.
        MinMaxForma(Me)
    End Sub

    Private Sub frmIzvestaj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Focusing Button1 on load means its KeyDown handler catches Escape straight away.
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Printing goes through the viewer's own PrintReport.
        CrystalReportViewer1.PrintReport()
    End Sub
End Class
