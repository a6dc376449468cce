<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaCenovnikPromena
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
        Me.rbBarKod = New System.Windows.Forms.RadioButton()
        Me.rbVeleprodaja = New System.Windows.Forms.RadioButton()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbNaziv = New System.Windows.Forms.Label()
        Me.cmdKraj = New System.Windows.Forms.Button()
        Me.lbSifra = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'rbBarKod
        '
        Me.rbBarKod.AutoSize = True
        Me.rbBarKod.Checked = True
        Me.rbBarKod.Location = New System.Drawing.Point(12, 9)
        Me.rbBarKod.Name = "rbBarKod"
        Me.rbBarKod.Size = New System.Drawing.Size(94, 17)
        Me.rbBarKod.TabIndex = 70
        Me.rbBarKod.TabStop = True
        Me.rbBarKod.Text = "Sifra ili bar-kod"
        Me.rbBarKod.UseVisualStyleBackColor = True
        '
        'rbVeleprodaja
        '
        Me.rbVeleprodaja.AutoSize = True
        Me.rbVeleprodaja.Location = New System.Drawing.Point(206, 9)
        Me.rbVeleprodaja.Name = "rbVeleprodaja"
        Me.rbVeleprodaja.Size = New System.Drawing.Size(104, 17)
        Me.rbVeleprodaja.TabIndex = 60
        Me.rbVeleprodaja.Text = "Sifra veleprodaja"
        Me.rbVeleprodaja.UseVisualStyleBackColor = True
        '
        'T1
        '
        Me.T1.Location = New System.Drawing.Point(12, 32)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(190, 20)
        Me.T1.TabIndex = 0
        '
        'T2
        '
        Me.T2.Location = New System.Drawing.Point(12, 112)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(154, 20)
        Me.T2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Cena"
        '
        'lbNaziv
        '
        Me.lbNaziv.BackColor = System.Drawing.Color.LightBlue
        Me.lbNaziv.Location = New System.Drawing.Point(13, 55)
        Me.lbNaziv.Name = "lbNaziv"
        Me.lbNaziv.Size = New System.Drawing.Size(371, 20)
        Me.lbNaziv.TabIndex = 30
        Me.lbNaziv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdKraj
        '
        Me.cmdKraj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKraj.BackgroundImage = My.Resources.Resources.Bitmap5
        Me.cmdKraj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdKraj.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKraj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKraj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKraj.Location = New System.Drawing.Point(304, 108)
        Me.cmdKraj.Name = "cmdKraj"
        Me.cmdKraj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKraj.Size = New System.Drawing.Size(73, 35)
        Me.cmdKraj.TabIndex = 558
        Me.cmdKraj.UseVisualStyleBackColor = False
        '
        'lbSifra
        '
        Me.lbSifra.BackColor = System.Drawing.Color.LightBlue
        Me.lbSifra.Location = New System.Drawing.Point(205, 31)
        Me.lbSifra.Name = "lbSifra"
        Me.lbSifra.Size = New System.Drawing.Size(179, 20)
        Me.lbSifra.TabIndex = 559
        Me.lbSifra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmKasaCenovnikPromena
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 155)
        Me.Controls.Add(Me.lbSifra)
        Me.Controls.Add(Me.cmdKraj)
        Me.Controls.Add(Me.lbNaziv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.rbVeleprodaja)
        Me.Controls.Add(Me.rbBarKod)
        Me.MaximizeBox = False
        Me.Name = "frmKasaCenovnikPromena"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Promena cena"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbBarKod As System.Windows.Forms.RadioButton
    Friend WithEvents rbVeleprodaja As System.Windows.Forms.RadioButton
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbNaziv As System.Windows.Forms.Label
    Public WithEvents cmdKraj As System.Windows.Forms.Button
    Friend WithEvents lbSifra As System.Windows.Forms.Label
End Class
