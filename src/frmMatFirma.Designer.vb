<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatFirma
    Inherits frmMatTabela

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmMatFirma
        '
        Me.Name = "frmMatFirma"
        Me.Text = "Firma"
        Me.ResumeLayout(False)

    End Sub
End Class
