' Stand-in for the Crystal Reports viewer control: shows the report's text; PrintReport writes it to the printer file (README.md).
Namespace CrystalDecisions.Windows.Forms
  Public Class CrystalReportViewer
    Inherits Global.System.Windows.Forms.Control
    Public Const PrinterFile As String = "\EVRILIX\PRINTER.TXT"
    Public ActiveViewIndex As Integer
    Public BorderStyle As Global.System.Windows.Forms.BorderStyle
    Public SelectionFormula As String
    Public ViewTimeSelectionFormula As String
    Public DisplayGroupTree As Boolean
    Private Source As Object
    Private ReadOnly Box As New Global.System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
      .ScrollBars = Global.System.Windows.Forms.ScrollBars.Both, .Dock = Global.System.Windows.Forms.DockStyle.Fill,
      .Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)}

    Public Sub New()
      Controls.Add(Box)
      ' Keys pressed in the text reach the viewer's own KeyDown, as on the real control.
      AddHandler Box.KeyDown, Sub(s, e) OnKeyDown(e)
    End Sub

    Public Property ReportSource As Object
      Get
        Return Source
      End Get
      Set(ByVal value As Object)
        Source = value
        Box.Text = CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument).ToText()
      End Set
    End Property

    Public Sub PrintReport()
      System.IO.File.AppendAllText(PrinterFile, Box.Text & vbCrLf)
    End Sub
  End Class
End Namespace
