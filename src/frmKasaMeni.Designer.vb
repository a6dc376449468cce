<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaMeni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKasaMeni))
        Me.cmdKasa = New System.Windows.Forms.Button()
        Me.cmdRazmena = New System.Windows.Forms.Button()
        Me.cmdIzvestaji = New System.Windows.Forms.Button()
        Me.cmdAdmin = New System.Windows.Forms.Button()
        Me.cmdMaticne = New System.Windows.Forms.Button()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.cmdKraj = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PBKatanac = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBKatanac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdKasa
        '
        Me.cmdKasa.BackgroundImage = Global.SolriRen.My.Resources.Resources.kasakasa
        Me.cmdKasa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdKasa.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdKasa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdKasa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdKasa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdKasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKasa.Location = New System.Drawing.Point(382, 108)
        Me.cmdKasa.Name = "cmdKasa"
        Me.cmdKasa.Size = New System.Drawing.Size(130, 116)
        Me.cmdKasa.TabIndex = 2
        Me.cmdKasa.UseVisualStyleBackColor = True
        '
        'cmdRazmena
        '
        Me.cmdRazmena.BackgroundImage = Global.SolriRen.My.Resources.Resources.KasaRazmena
        Me.cmdRazmena.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRazmena.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdRazmena.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdRazmena.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdRazmena.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRazmena.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRazmena.Location = New System.Drawing.Point(450, 256)
        Me.cmdRazmena.Name = "cmdRazmena"
        Me.cmdRazmena.Size = New System.Drawing.Size(141, 126)
        Me.cmdRazmena.TabIndex = 5
        Me.cmdRazmena.UseVisualStyleBackColor = True
        '
        'cmdIzvestaji
        '
        Me.cmdIzvestaji.BackgroundImage = Global.SolriRen.My.Resources.Resources.KasaIzvestaj
        Me.cmdIzvestaji.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIzvestaji.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdIzvestaji.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdIzvestaji.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdIzvestaji.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdIzvestaji.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIzvestaji.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIzvestaji.Location = New System.Drawing.Point(302, 256)
        Me.cmdIzvestaji.Name = "cmdIzvestaji"
        Me.cmdIzvestaji.Size = New System.Drawing.Size(141, 126)
        Me.cmdIzvestaji.TabIndex = 4
        Me.cmdIzvestaji.UseVisualStyleBackColor = True
        '
        'cmdAdmin
        '
        Me.cmdAdmin.BackgroundImage = Global.SolriRen.My.Resources.Resources.admin
        Me.cmdAdmin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdmin.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdAdmin.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdAdmin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdAdmin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdAdmin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdmin.Location = New System.Drawing.Point(606, 256)
        Me.cmdAdmin.Name = "cmdAdmin"
        Me.cmdAdmin.Size = New System.Drawing.Size(141, 126)
        Me.cmdAdmin.TabIndex = 6
        Me.cmdAdmin.UseVisualStyleBackColor = True
        '
        'cmdMaticne
        '
        Me.cmdMaticne.BackgroundImage = Global.SolriRen.My.Resources.Resources.kasmaticne
        Me.cmdMaticne.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdMaticne.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdMaticne.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdMaticne.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdMaticne.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdMaticne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMaticne.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMaticne.Location = New System.Drawing.Point(139, 256)
        Me.cmdMaticne.Name = "cmdMaticne"
        Me.cmdMaticne.Size = New System.Drawing.Size(141, 126)
        Me.cmdMaticne.TabIndex = 3
        Me.cmdMaticne.UseVisualStyleBackColor = True
        '
        'T1
        '
        Me.T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1.Location = New System.Drawing.Point(117, 6)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(186, 29)
        Me.T1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 24)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Sifra kasira"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Lozinka"
        '
        'T2
        '
        Me.T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2.Location = New System.Drawing.Point(117, 43)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(186, 29)
        Me.T2.TabIndex = 1
        Me.T2.UseSystemPasswordChar = True
        '
        'cmdKraj
        '
        Me.cmdKraj.BackgroundImage = Global.SolriRen.My.Resources.Resources.izlaz
        Me.cmdKraj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdKraj.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.cmdKraj.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdKraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cmdKraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdKraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdKraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKraj.Location = New System.Drawing.Point(371, 434)
        Me.cmdKraj.Name = "cmdKraj"
        Me.cmdKraj.Size = New System.Drawing.Size(141, 126)
        Me.cmdKraj.TabIndex = 7
        Me.cmdKraj.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(427, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 15)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "F8 = Zadavanje godine"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.SolriRen.My.Resources.Resources.kasalogo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(605, -86)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(367, 198)
        Me.PictureBox1.TabIndex = 82
        Me.PictureBox1.TabStop = False
        '
        'PBKatanac
        '
        Me.PBKatanac.Location = New System.Drawing.Point(309, 6)
        Me.PBKatanac.Name = "PBKatanac"
        Me.PBKatanac.Size = New System.Drawing.Size(66, 66)
        Me.PBKatanac.TabIndex = 85
        Me.PBKatanac.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(697, 550)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 13)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "05.11.15 v9.1,1.1.,ve -Gal350"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(427, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 16)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "KASA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(174, 385)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 16)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "MATICNE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(336, 385)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "IZVESTAJ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(487, 385)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 16)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "RAZMENA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(618, 385)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 16)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = "ADMINISTRACIJA"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(281, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(319, 42)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "Link nije startovan"
        Me.Label10.Visible = False
        '
        'frmKasaMeni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(907, 572)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PBKatanac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdKraj)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.cmdMaticne)
        Me.Controls.Add(Me.cmdAdmin)
        Me.Controls.Add(Me.cmdIzvestaji)
        Me.Controls.Add(Me.cmdRazmena)
        Me.Controls.Add(Me.cmdKasa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmKasaMeni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EVRILIX Kasa"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBKatanac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdKasa As System.Windows.Forms.Button
    Friend WithEvents cmdRazmena As System.Windows.Forms.Button
    Friend WithEvents cmdIzvestaji As System.Windows.Forms.Button
    Friend WithEvents cmdAdmin As System.Windows.Forms.Button
    Friend WithEvents cmdMaticne As System.Windows.Forms.Button
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdKraj As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PBKatanac As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
