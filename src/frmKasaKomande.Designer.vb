<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaKomande
    Inherits System.Windows.Forms.Form

    'Form remeti Dispose metodu da bi čistio listu komponenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Potrebno Windows Form Designer-a
    Private components As System.ComponentModel.IContainer

    'NAPOMENA: Katka koja slijedi je potrebna Windows Form Designer-a
    'Može se modificirati koristeći Windows Form Designer.  
    'Nemojte je modificirati, koristeći uređivača koda.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Text = "frmKasaKomande"
    End Sub
End Class
