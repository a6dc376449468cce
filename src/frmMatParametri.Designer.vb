<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatParametri
    Inherits frmMatTabela

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmMatParametri
        '
        Me.Name = "frmMatParametri"
        Me.Text = "Parametri kase"
        Me.ResumeLayout(False)

    End Sub
End Class
