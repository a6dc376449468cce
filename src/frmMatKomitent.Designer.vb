<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatKomitent
    Inherits frmMatTabela

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmMatKomitent
        '
        Me.Name = "frmMatKomitent"
        Me.Text = "Komitenti"
        Me.ResumeLayout(False)

    End Sub
End Class
