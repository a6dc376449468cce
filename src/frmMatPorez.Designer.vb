<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatPorez
    Inherits frmMatTabela

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmMatPorez
        '
        Me.Name = "frmMatPorez"
        Me.Text = "Porezi"
        Me.ResumeLayout(False)

    End Sub
End Class
