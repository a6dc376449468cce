<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaMaticne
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCenovnik = New System.Windows.Forms.Button
        Me.cmdKomitenti = New System.Windows.Forms.Button
        Me.cmdPoredjenje = New System.Windows.Forms.Button
        Me.cmdKomande = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdCenovnik
        '
        Me.cmdCenovnik.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCenovnik.Location = New System.Drawing.Point(60, 43)
        Me.cmdCenovnik.Name = "cmdCenovnik"
        Me.cmdCenovnik.Size = New System.Drawing.Size(172, 58)
        Me.cmdCenovnik.TabIndex = 0
        Me.cmdCenovnik.Text = "Cenovnik"
        Me.cmdCenovnik.UseVisualStyleBackColor = True
        '
        'cmdKomitenti
        '
        Me.cmdKomitenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKomitenti.Location = New System.Drawing.Point(60, 125)
        Me.cmdKomitenti.Name = "cmdKomitenti"
        Me.cmdKomitenti.Size = New System.Drawing.Size(172, 58)
        Me.cmdKomitenti.TabIndex = 1
        Me.cmdKomitenti.Text = "Komitenti"
        Me.cmdKomitenti.UseVisualStyleBackColor = True
        '
        'cmdPoredjenje
        '
        Me.cmdPoredjenje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPoredjenje.Location = New System.Drawing.Point(60, 207)
        Me.cmdPoredjenje.Name = "cmdPoredjenje"
        Me.cmdPoredjenje.Size = New System.Drawing.Size(172, 58)
        Me.cmdPoredjenje.TabIndex = 2
        Me.cmdPoredjenje.Text = "Poredjenje cena"
        Me.cmdPoredjenje.UseVisualStyleBackColor = True
        '
        'cmdKomande
        '
        Me.cmdKomande.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKomande.Location = New System.Drawing.Point(60, 289)
        Me.cmdKomande.Name = "cmdKomande"
        Me.cmdKomande.Size = New System.Drawing.Size(172, 58)
        Me.cmdKomande.TabIndex = 3
        Me.cmdKomande.Text = "Komande stampacu"
        Me.cmdKomande.UseVisualStyleBackColor = True
        '
        'frmKasaMaticne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(292, 390)
        Me.Controls.Add(Me.cmdKomande)
        Me.Controls.Add(Me.cmdPoredjenje)
        Me.Controls.Add(Me.cmdKomitenti)
        Me.Controls.Add(Me.cmdCenovnik)
        Me.MaximizeBox = False
        Me.Name = "frmKasaMaticne"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maticne"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCenovnik As System.Windows.Forms.Button
    Friend WithEvents cmdKomitenti As System.Windows.Forms.Button
    Friend WithEvents cmdPoredjenje As System.Windows.Forms.Button
    Friend WithEvents cmdKomande As System.Windows.Forms.Button
End Class
