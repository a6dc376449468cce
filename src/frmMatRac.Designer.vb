<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatRac
    Inherits frmMatTabela

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmMatRac
        '
        Me.Name = "frmMatRac"
        Me.Text = "Objekti"
        Me.ResumeLayout(False)

    End Sub
End Class
