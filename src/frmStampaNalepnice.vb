' Lets the user pick a label date and an optional code from T0, lists the matching Nalepnice rows
' in a grid, and prints them through a Crystal report. On load, the distinct dates are read newest
' first and the picker is set to one of them. Each picker change stores the date in DatumIzabrani,
' requeries into myTable1 and rebinds the grid. Stampa reuses the same DatumIzabrani and T0 filter
' as the report's selection formula.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine


Public Class frmStampaNalepnice
    Dim myTable1 As DataTable = New DataTable
    Dim myTable3 As DataTable = New DataTable
    Dim Red1 As DataRow
    Dim BrojRedova As Integer

    Dim gSQL As String
    Dim gSQL1 As String
    Dim DatumIzabrani As Date

#Region "FORMA SA VELIKIM BROJEM NALEPNICA"

    Private Sub frmStampaNalepnice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim myTable As DataTable = New DataTable


        strSQL = "SELECT  Datum AS MoguciDatumi" & " FROM Nalepnice" & " GROUP BY Datum " & " ORDER BY Datum DESC"
        CitajTabelu(myTable, strSQL, " ")
        ' With no dates at all, the picker, DatumIzabrani and the grid stay at their defaults.
        If BrojRedovaW = 0 Then Exit Sub
        DatumIzabrani = RedW.Item("MoguciDatumi")
        ' Assigning a different Value raises ValueChanged, so the handler below runs and loads
        ' myTable1 before the grid is bound to myTable on the next line.
        DateTimePicker1.Value = DatumIzabrani
        DataGridView1.DataSource = myTable
        DataGridView1.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
        DataGridView1.Refresh()

    End Sub

    Private Sub NaKalendar()

    End Sub


    Private Sub cmdStampaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampaj.Click
        Dim Report1 As New rptDeklaracija

        Stampa(Report1)
    End Sub

    Private Sub Stampa(ByVal report1 As CrystalDecisions.CrystalReports.Engine.ReportDocument)

        If Len(Me.T0.Text) > 0 Then
            ' Single quotes in T0 are doubled so the code stays one string literal inside the
            ' formula.
            strUslov = "date({Nalepnice.Datum})=#" + DatumIzabrani.Date + "# and {Nalepnice.Sifra} = '" + Me.T0.Text.Replace("'", "''") + "'"
        Else
            strUslov = "date({Nalepnice.Datum})=#" + DatumIzabrani.Date + "#"
        End If
        report1.RecordSelectionFormula = strUslov
        ' putD is passed as both server and database name.
        report1.DataSourceConnections(0).SetConnection(putD, putD, False)
        frmIzvestaj.CrystalReportViewer1.DisplayGroupTree = False
        frmIzvestaj.CrystalReportViewer1.ReportSource = report1
        frmIzvestaj.ShowDialog()
        ' The report is disposed only after the modal viewer closes.
        report1.Dispose()

    End Sub

    ''' <summary>
    ''' Handles both CloseUp and ValueChanged, so one pick can run the query twice.
    ''' </summary>
    Private Sub DateTimePicker1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp, DateTimePicker1.ValueChanged

        DatumIzabrani = DateTimePicker1.Value.Date

        If Len(Me.T0.Text) > 0 Then
            gSQL = "SELECT * FROM Nalepnice WHERE  FORMAT(Datum, 'M/d/yyyy')= #" + DatumIzabrani.Date + "# AND Sifra ='" + T0.Text.Replace("'", "''") + "'"
        Else
            gSQL = "SELECT * FROM Nalepnice WHERE FORMAT(Datum, 'M/d/yyyy')= #" + DatumIzabrani.Date + "#"
        End If
        CitajTabeluM(myTable1, gSQL, " ")
        BrojRedova = BrojRedovaWM
        ' With zero rows the grid keeps whatever it showed before.
        If BrojRedova = 0 Then
            Exit Sub
        Else

            DataGridView1.DataSource = myTable1
            DataGridView1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
            DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(3).DefaultCellStyle.Format = "#,##0.00"
        End If

    End Sub

#End Region

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmStampaNalepnice_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
