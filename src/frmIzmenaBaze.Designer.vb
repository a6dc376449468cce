<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIzmenaBaze
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdRekonstrukcija = New System.Windows.Forms.Button()
        Me.cmdKraj = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdRekonstrukcija
        '
        Me.cmdRekonstrukcija.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRekonstrukcija.Location = New System.Drawing.Point(21, 12)
        Me.cmdRekonstrukcija.Name = "cmdRekonstrukcija"
        Me.cmdRekonstrukcija.Size = New System.Drawing.Size(166, 54)
        Me.cmdRekonstrukcija.TabIndex = 0
        Me.cmdRekonstrukcija.Text = "Rekonstrukcija baze"
        Me.cmdRekonstrukcija.UseVisualStyleBackColor = True
        '
        'cmdKraj
        '
        Me.cmdKraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKraj.Location = New System.Drawing.Point(21, 72)
        Me.cmdKraj.Name = "cmdKraj"
        Me.cmdKraj.Size = New System.Drawing.Size(166, 54)
        Me.cmdKraj.TabIndex = 1
        Me.cmdKraj.Text = "Kraj"
        Me.cmdKraj.UseVisualStyleBackColor = True
        '
        'frmIzmenaBaze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(208, 140)
        Me.Controls.Add(Me.cmdKraj)
        Me.Controls.Add(Me.cmdRekonstrukcija)
        Me.MaximizeBox = False
        Me.Name = "frmIzmenaBaze"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Operacije nad bazom"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdRekonstrukcija As System.Windows.Forms.Button
    Friend WithEvents cmdKraj As System.Windows.Forms.Button
End Class
