<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaPlacanje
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
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.lblIznosRacuna = New System.Windows.Forms.Label()
        Me.lblUplataKusur = New System.Windows.Forms.Label()
        Me.lblZaUplatu = New System.Windows.Forms.Label()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 31)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Gotovina"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 31)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Cek"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 31)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Kartica"
        '
        'T1
        '
        Me.T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1.Location = New System.Drawing.Point(162, 95)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(250, 38)
        Me.T1.TabIndex = 0
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T2
        '
        Me.T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2.Location = New System.Drawing.Point(162, 143)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(250, 38)
        Me.T2.TabIndex = 1
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T3
        '
        Me.T3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3.Location = New System.Drawing.Point(162, 190)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(250, 38)
        Me.T3.TabIndex = 2
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIznosRacuna
        '
        Me.lblIznosRacuna.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIznosRacuna.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIznosRacuna.Location = New System.Drawing.Point(104, 20)
        Me.lblIznosRacuna.Name = "lblIznosRacuna"
        Me.lblIznosRacuna.Size = New System.Drawing.Size(308, 59)
        Me.lblIznosRacuna.TabIndex = 8
        Me.lblIznosRacuna.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUplataKusur
        '
        Me.lblUplataKusur.AutoSize = True
        Me.lblUplataKusur.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUplataKusur.Location = New System.Drawing.Point(16, 265)
        Me.lblUplataKusur.Name = "lblUplataKusur"
        Me.lblUplataKusur.Size = New System.Drawing.Size(127, 31)
        Me.lblUplataKusur.TabIndex = 9
        Me.lblUplataKusur.Text = "Za uplatu"
        '
        'lblZaUplatu
        '
        Me.lblZaUplatu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZaUplatu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZaUplatu.Location = New System.Drawing.Point(162, 251)
        Me.lblZaUplatu.Name = "lblZaUplatu"
        Me.lblZaUplatu.Size = New System.Drawing.Size(250, 59)
        Me.lblZaUplatu.TabIndex = 10
        Me.lblZaUplatu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdStampa
        '
        Me.cmdStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampa.Location = New System.Drawing.Point(102, 343)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(213, 57)
        Me.cmdStampa.TabIndex = 11
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(98, 310)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(233, 31)
        Me.Label10.TabIndex = 93
        Me.Label10.Text = "Link nije startovan"
        Me.Label10.Visible = False
        '
        'frmKasaPlacanje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 417)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.lblZaUplatu)
        Me.Controls.Add(Me.lblUplataKusur)
        Me.Controls.Add(Me.lblIznosRacuna)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frmKasaPlacanje"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PLACANJE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents lblIznosRacuna As System.Windows.Forms.Label
    Friend WithEvents lblUplataKusur As System.Windows.Forms.Label
    Friend WithEvents lblZaUplatu As System.Windows.Forms.Label
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
