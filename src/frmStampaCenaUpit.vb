Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmStampaCenaUpit

    ''' <summary>
    ''' Bound to Click on both radio buttons and called with Nothing arguments from the Enter key
    ''' handler, neither of which is used here. Each call builds a new rptCenovnik report, sorts it
    ''' by Sifra, or by Naziv when RB2 is checked, and shows it modally in frmIzvestaj.
    ''' </summary>
    Private Sub RB1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.Click, RB2.Click
        Dim strSort As String
        Dim fldSort As DatabaseFieldDefinition
        Dim fldSf As SortField
        Dim newFrm As New rptCenovnik

        strSort = "Sifra"

        If RB2.Checked = True Then
            strSort = "Naziv"
            fldSort = newFrm.Database.Tables("KasaCenovnik").Fields(strSort)
        Else
            fldSort = newFrm.Database.Tables("KasaCenovnik").Fields(strSort)
        End If

        fldSf = newFrm.DataDefinition.SortFields(0)
        ' Only the first sort field is replaced, and only when it sorts records; a group sort
        ' field keeps the report's built-in order.
        If fldSf.SortType = SortFieldType.RecordSortField Then
            fldSf.Field = fldSort
            fldSf.SortDirection = SortDirection.AscendingOrder
        End If

        'Dodeljivanje konekcije sa trenutnom konekcijom
        newFrm.DataSourceConnections.Item(0).SetConnection(putD, putD, False)
        ' Clearing the shared strUslov leaves the report with an empty selection formula, so no
        ' records are filtered out.
        strUslov = ""
        newFrm.RecordSelectionFormula = strUslov
        My.Forms.frmIzvestaj.CrystalReportViewer1.DisplayGroupTree = False
        My.Forms.frmIzvestaj.CrystalReportViewer1.ReportSource = newFrm
        My.Forms.frmIzvestaj.ShowDialog()
        ' Dispose runs only after ShowDialog returns, so the report stays alive while the viewer
        ' is open.
        newFrm.Dispose()
    End Sub

    Private Sub frmRobLagerL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
    Private Sub frmStampaCenaUpit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, RB1.KeyDown, RB2.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                Exit Select
            Case Keys.Enter
                RB1_CheckedChanged(Nothing, Nothing)
                Exit Select
        End Select
    End Sub

End Class
