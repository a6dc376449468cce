<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaktura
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFaktura = New System.Windows.Forms.Label()
        Me.lblBrojRacuna = New System.Windows.Forms.Label()
        Me.lblIznos = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.lblOd = New System.Windows.Forms.Label()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblSifraKupca = New System.Windows.Forms.Label()
        Me.lblMestoKomitent = New System.Windows.Forms.Label()
        Me.lblMestoKartica = New System.Windows.Forms.Label()
        Me.lblNazivKartica = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T5 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdStampaj = New System.Windows.Forms.Button()
        Me.cmdBrisi = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblHELP = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdKraj = New System.Windows.Forms.Button()
        Me.T6 = New System.Windows.Forms.TextBox()
        Me.cmdUgovor = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Broj fakture"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(191, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Iznos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(427, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Racun broj"
        '
        'lblFaktura
        '
        Me.lblFaktura.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblFaktura.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaktura.Location = New System.Drawing.Point(100, 21)
        Me.lblFaktura.Name = "lblFaktura"
        Me.lblFaktura.Size = New System.Drawing.Size(61, 16)
        Me.lblFaktura.TabIndex = 14
        Me.lblFaktura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBrojRacuna
        '
        Me.lblBrojRacuna.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblBrojRacuna.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrojRacuna.Location = New System.Drawing.Point(508, 21)
        Me.lblBrojRacuna.Name = "lblBrojRacuna"
        Me.lblBrojRacuna.Size = New System.Drawing.Size(61, 16)
        Me.lblBrojRacuna.TabIndex = 19
        Me.lblBrojRacuna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIznos
        '
        Me.lblIznos.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblIznos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIznos.Location = New System.Drawing.Point(236, 21)
        Me.lblIznos.Name = "lblIznos"
        Me.lblIznos.Size = New System.Drawing.Size(147, 16)
        Me.lblIznos.TabIndex = 17
        Me.lblIznos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDatum
        '
        Me.lblDatum.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblDatum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatum.Location = New System.Drawing.Point(615, 21)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(93, 16)
        Me.lblDatum.TabIndex = 21
        Me.lblDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOd
        '
        Me.lblOd.AutoSize = True
        Me.lblOd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOd.Location = New System.Drawing.Point(581, 21)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Size = New System.Drawing.Size(25, 16)
        Me.lblOd.TabIndex = 20
        Me.lblOd.Text = "Od"
        '
        'T1
        '
        Me.T1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1.Location = New System.Drawing.Point(138, 61)
        Me.T1.MaxLength = 5
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(47, 22)
        Me.T1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Sifra komitenta"
        '
        'lblSifraKupca
        '
        Me.lblSifraKupca.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSifraKupca.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSifraKupca.Location = New System.Drawing.Point(191, 61)
        Me.lblSifraKupca.Name = "lblSifraKupca"
        Me.lblSifraKupca.Size = New System.Drawing.Size(290, 20)
        Me.lblSifraKupca.TabIndex = 12
        Me.lblSifraKupca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMestoKomitent
        '
        Me.lblMestoKomitent.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblMestoKomitent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMestoKomitent.Location = New System.Drawing.Point(508, 63)
        Me.lblMestoKomitent.Name = "lblMestoKomitent"
        Me.lblMestoKomitent.Size = New System.Drawing.Size(102, 20)
        Me.lblMestoKomitent.TabIndex = 13
        Me.lblMestoKomitent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMestoKartica
        '
        Me.lblMestoKartica.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblMestoKartica.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMestoKartica.Location = New System.Drawing.Point(506, 95)
        Me.lblMestoKartica.Name = "lblMestoKartica"
        Me.lblMestoKartica.Size = New System.Drawing.Size(104, 20)
        Me.lblMestoKartica.TabIndex = 17
        Me.lblMestoKartica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNazivKartica
        '
        Me.lblNazivKartica.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivKartica.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNazivKartica.Location = New System.Drawing.Point(191, 93)
        Me.lblNazivKartica.Name = "lblNazivKartica"
        Me.lblNazivKartica.Size = New System.Drawing.Size(290, 20)
        Me.lblNazivKartica.TabIndex = 16
        Me.lblNazivKartica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(26, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Broj nase kartice"
        '
        'T2
        '
        Me.T2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2.Location = New System.Drawing.Point(138, 93)
        Me.T2.MaxLength = 5
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(47, 22)
        Me.T2.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Valuta dana"
        '
        'T3
        '
        Me.T3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3.Location = New System.Drawing.Point(138, 129)
        Me.T3.MaxLength = 3
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(47, 22)
        Me.T3.TabIndex = 2
        '
        'lblValuta
        '
        Me.lblValuta.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblValuta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValuta.Location = New System.Drawing.Point(191, 129)
        Me.lblValuta.Name = "lblValuta"
        Me.lblValuta.Size = New System.Drawing.Size(88, 20)
        Me.lblValuta.TabIndex = 20
        Me.lblValuta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(303, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Broj fiskala"
        '
        'T4
        '
        Me.T4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4.Location = New System.Drawing.Point(393, 128)
        Me.T4.MaxLength = 5
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(88, 22)
        Me.T4.TabIndex = 3
        '
        'T5
        '
        Me.T5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T5.Location = New System.Drawing.Point(630, 129)
        Me.T5.MaxLength = 5
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(78, 22)
        Me.T5.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(506, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Konto"
        '
        'cmdStampaj
        '
        Me.cmdStampaj.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdStampaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdStampaj.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStampaj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampaj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStampaj.Location = New System.Drawing.Point(548, 577)
        Me.cmdStampaj.Name = "cmdStampaj"
        Me.cmdStampaj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStampaj.Size = New System.Drawing.Size(77, 43)
        Me.cmdStampaj.TabIndex = 557
        Me.cmdStampaj.Text = "Stampaj"
        Me.cmdStampaj.UseVisualStyleBackColor = False
        '
        'cmdBrisi
        '
        Me.cmdBrisi.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdBrisi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBrisi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrisi.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrisi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrisi.Location = New System.Drawing.Point(12, 577)
        Me.cmdBrisi.Name = "cmdBrisi"
        Me.cmdBrisi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrisi.Size = New System.Drawing.Size(77, 43)
        Me.cmdBrisi.TabIndex = 558
        Me.cmdBrisi.Text = "Brisi Kupca"
        Me.cmdBrisi.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 218)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(696, 353)
        Me.DataGridView1.TabIndex = 559
        '
        'lblHELP
        '
        Me.lblHELP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHELP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHELP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHELP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHELP.Location = New System.Drawing.Point(95, 585)
        Me.lblHELP.Name = "lblHELP"
        Me.lblHELP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHELP.Size = New System.Drawing.Size(316, 29)
        Me.lblHELP.TabIndex = 560
        Me.lblHELP.Text = "ENTER=napred   ESC=nazad   F2=nalazenje   F11=brisanje   F12=kraj rada"
        Me.lblHELP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(631, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 32)
        Me.Label7.TabIndex = 561
        Me.Label7.Text = "2020-Virman" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8... -Gotovina"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label29.Location = New System.Drawing.Point(162, 51)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(25, 10)
        Me.Label29.TabIndex = 564
        Me.Label29.Text = "F2 F8"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label10.Location = New System.Drawing.Point(161, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 10)
        Me.Label10.TabIndex = 565
        Me.Label10.Text = "F2 F8"
        '
        'cmdKraj
        '
        Me.cmdKraj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKraj.BackgroundImage = My.Resources.Resources.Bitmap5
        Me.cmdKraj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdKraj.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKraj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKraj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKraj.Location = New System.Drawing.Point(631, 577)
        Me.cmdKraj.Name = "cmdKraj"
        Me.cmdKraj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKraj.Size = New System.Drawing.Size(77, 43)
        Me.cmdKraj.TabIndex = 26
        Me.cmdKraj.UseVisualStyleBackColor = False
        '
        'T6
        '
        Me.T6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T6.Location = New System.Drawing.Point(12, 158)
        Me.T6.MaxLength = 700
        Me.T6.Multiline = True
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(696, 54)
        Me.T6.TabIndex = 5
        '
        'cmdUgovor
        '
        Me.cmdUgovor.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdUgovor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUgovor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUgovor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUgovor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUgovor.Location = New System.Drawing.Point(420, 577)
        Me.cmdUgovor.Name = "cmdUgovor"
        Me.cmdUgovor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUgovor.Size = New System.Drawing.Size(77, 43)
        Me.cmdUgovor.TabIndex = 566
        Me.cmdUgovor.Text = "Ugovor"
        Me.cmdUgovor.UseVisualStyleBackColor = False
        '
        'frmFaktura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 632)
        Me.Controls.Add(Me.cmdUgovor)
        Me.Controls.Add(Me.T6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblHELP)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdBrisi)
        Me.Controls.Add(Me.cmdStampaj)
        Me.Controls.Add(Me.cmdKraj)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblValuta)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblMestoKartica)
        Me.Controls.Add(Me.lblNazivKartica)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.lblMestoKomitent)
        Me.Controls.Add(Me.lblSifraKupca)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.lblOd)
        Me.Controls.Add(Me.lblIznos)
        Me.Controls.Add(Me.lblBrojRacuna)
        Me.Controls.Add(Me.lblFaktura)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frmFaktura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Faktura"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFaktura As System.Windows.Forms.Label
    Friend WithEvents lblBrojRacuna As System.Windows.Forms.Label
    Friend WithEvents lblIznos As System.Windows.Forms.Label
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents lblOd As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblSifraKupca As System.Windows.Forms.Label
    Friend WithEvents lblMestoKomitent As System.Windows.Forms.Label
    Friend WithEvents lblMestoKartica As System.Windows.Forms.Label
    Friend WithEvents lblNazivKartica As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents lblValuta As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.TextBox
    Friend WithEvents T5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cmdKraj As System.Windows.Forms.Button
    Public WithEvents cmdStampaj As System.Windows.Forms.Button
    Public WithEvents cmdBrisi As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents lblHELP As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T6 As System.Windows.Forms.TextBox
    Public WithEvents cmdUgovor As System.Windows.Forms.Button
End Class
