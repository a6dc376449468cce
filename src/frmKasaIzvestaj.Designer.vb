<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaIzvestaj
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
        Me.cmdPeriodicni = New System.Windows.Forms.Button
        Me.cmdRacuni = New System.Windows.Forms.Button
        Me.cmdPrometPoArtiklu = New System.Windows.Forms.Button
        Me.cmdSpecDnevniIzvestaj = New System.Windows.Forms.Button
        Me.cmdSpecPopusta = New System.Windows.Forms.Button
        Me.cmdGenerisiNivelaciju = New System.Windows.Forms.Button
        Me.cmdGenerisiIntRacun = New System.Windows.Forms.Button
        Me.cmdRacunStanje = New System.Windows.Forms.Button
        Me.cmdNalepnice = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdPeriodicni
        '
        Me.cmdPeriodicni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPeriodicni.Location = New System.Drawing.Point(22, 12)
        Me.cmdPeriodicni.Name = "cmdPeriodicni"
        Me.cmdPeriodicni.Size = New System.Drawing.Size(165, 51)
        Me.cmdPeriodicni.TabIndex = 0
        Me.cmdPeriodicni.Text = "Periodicni izvestaj"
        Me.cmdPeriodicni.UseVisualStyleBackColor = True
        '
        'cmdRacuni
        '
        Me.cmdRacuni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRacuni.Location = New System.Drawing.Point(22, 69)
        Me.cmdRacuni.Name = "cmdRacuni"
        Me.cmdRacuni.Size = New System.Drawing.Size(165, 51)
        Me.cmdRacuni.TabIndex = 1
        Me.cmdRacuni.Text = "Racuni"
        Me.cmdRacuni.UseVisualStyleBackColor = True
        '
        'cmdPrometPoArtiklu
        '
        Me.cmdPrometPoArtiklu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrometPoArtiklu.Location = New System.Drawing.Point(22, 126)
        Me.cmdPrometPoArtiklu.Name = "cmdPrometPoArtiklu"
        Me.cmdPrometPoArtiklu.Size = New System.Drawing.Size(165, 51)
        Me.cmdPrometPoArtiklu.TabIndex = 2
        Me.cmdPrometPoArtiklu.Text = "Promet po artiklu"
        Me.cmdPrometPoArtiklu.UseVisualStyleBackColor = True
        '
        'cmdSpecDnevniIzvestaj
        '
        Me.cmdSpecDnevniIzvestaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpecDnevniIzvestaj.Location = New System.Drawing.Point(22, 183)
        Me.cmdSpecDnevniIzvestaj.Name = "cmdSpecDnevniIzvestaj"
        Me.cmdSpecDnevniIzvestaj.Size = New System.Drawing.Size(165, 51)
        Me.cmdSpecDnevniIzvestaj.TabIndex = 3
        Me.cmdSpecDnevniIzvestaj.Text = "Specifikacija dnevnih izvestaja"
        Me.cmdSpecDnevniIzvestaj.UseVisualStyleBackColor = True
        '
        'cmdSpecPopusta
        '
        Me.cmdSpecPopusta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpecPopusta.Location = New System.Drawing.Point(22, 240)
        Me.cmdSpecPopusta.Name = "cmdSpecPopusta"
        Me.cmdSpecPopusta.Size = New System.Drawing.Size(165, 51)
        Me.cmdSpecPopusta.TabIndex = 4
        Me.cmdSpecPopusta.Text = "Pregled popusta po racunima"
        Me.cmdSpecPopusta.UseVisualStyleBackColor = True
        '
        'cmdGenerisiNivelaciju
        '
        Me.cmdGenerisiNivelaciju.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerisiNivelaciju.Location = New System.Drawing.Point(22, 297)
        Me.cmdGenerisiNivelaciju.Name = "cmdGenerisiNivelaciju"
        Me.cmdGenerisiNivelaciju.Size = New System.Drawing.Size(165, 51)
        Me.cmdGenerisiNivelaciju.TabIndex = 5
        Me.cmdGenerisiNivelaciju.Text = "Generisanje nivalacije na osnovu popusta" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cmdGenerisiNivelaciju.UseVisualStyleBackColor = True
        '
        'cmdGenerisiIntRacun
        '
        Me.cmdGenerisiIntRacun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerisiIntRacun.Location = New System.Drawing.Point(22, 354)
        Me.cmdGenerisiIntRacun.Name = "cmdGenerisiIntRacun"
        Me.cmdGenerisiIntRacun.Size = New System.Drawing.Size(165, 51)
        Me.cmdGenerisiIntRacun.TabIndex = 6
        Me.cmdGenerisiIntRacun.Text = "Generisanje internih racuna" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cmdGenerisiIntRacun.UseVisualStyleBackColor = True
        '
        'cmdRacunStanje
        '
        Me.cmdRacunStanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRacunStanje.Location = New System.Drawing.Point(22, 411)
        Me.cmdRacunStanje.Name = "cmdRacunStanje"
        Me.cmdRacunStanje.Size = New System.Drawing.Size(165, 51)
        Me.cmdRacunStanje.TabIndex = 7
        Me.cmdRacunStanje.Text = "Promena stanja racuna"
        Me.cmdRacunStanje.UseVisualStyleBackColor = True
        '
        'cmdNalepnice
        '
        Me.cmdNalepnice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNalepnice.Location = New System.Drawing.Point(22, 471)
        Me.cmdNalepnice.Name = "cmdNalepnice"
        Me.cmdNalepnice.Size = New System.Drawing.Size(165, 51)
        Me.cmdNalepnice.TabIndex = 8
        Me.cmdNalepnice.Text = "Stampa nalepnica"
        Me.cmdNalepnice.UseVisualStyleBackColor = True
        '
        'frmKasaIzvestaj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(208, 534)
        Me.Controls.Add(Me.cmdNalepnice)
        Me.Controls.Add(Me.cmdRacunStanje)
        Me.Controls.Add(Me.cmdGenerisiIntRacun)
        Me.Controls.Add(Me.cmdGenerisiNivelaciju)
        Me.Controls.Add(Me.cmdSpecPopusta)
        Me.Controls.Add(Me.cmdSpecDnevniIzvestaj)
        Me.Controls.Add(Me.cmdPrometPoArtiklu)
        Me.Controls.Add(Me.cmdRacuni)
        Me.Controls.Add(Me.cmdPeriodicni)
        Me.MaximizeBox = False
        Me.Name = "frmKasaIzvestaj"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Izvestji"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPeriodicni As System.Windows.Forms.Button
    Friend WithEvents cmdRacuni As System.Windows.Forms.Button
    Friend WithEvents cmdPrometPoArtiklu As System.Windows.Forms.Button
    Friend WithEvents cmdSpecDnevniIzvestaj As System.Windows.Forms.Button
    Friend WithEvents cmdSpecPopusta As System.Windows.Forms.Button
    Friend WithEvents cmdGenerisiNivelaciju As System.Windows.Forms.Button
    Friend WithEvents cmdGenerisiIntRacun As System.Windows.Forms.Button
    Friend WithEvents cmdRacunStanje As System.Windows.Forms.Button
    Friend WithEvents cmdNalepnice As System.Windows.Forms.Button

End Class
