<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasaAdministracija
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
        Me.cmdFirma = New System.Windows.Forms.Button
        Me.cmdObjekat = New System.Windows.Forms.Button
        Me.cmdParametri = New System.Windows.Forms.Button
        Me.cmdIzmenaBaze = New System.Windows.Forms.Button
        Me.cmdSQLNAR = New System.Windows.Forms.Button
        Me.cmdPorezi = New System.Windows.Forms.Button
        Me.cmdFirmaLogo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdFirma
        '
        Me.cmdFirma.Enabled = False
        Me.cmdFirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirma.Location = New System.Drawing.Point(21, 12)
        Me.cmdFirma.Name = "cmdFirma"
        Me.cmdFirma.Size = New System.Drawing.Size(166, 54)
        Me.cmdFirma.TabIndex = 0
        Me.cmdFirma.Text = "Firma"
        Me.cmdFirma.UseVisualStyleBackColor = True
        '
        'cmdObjekat
        '
        Me.cmdObjekat.Enabled = False
        Me.cmdObjekat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObjekat.Location = New System.Drawing.Point(21, 72)
        Me.cmdObjekat.Name = "cmdObjekat"
        Me.cmdObjekat.Size = New System.Drawing.Size(166, 54)
        Me.cmdObjekat.TabIndex = 1
        Me.cmdObjekat.Text = "Objekat"
        Me.cmdObjekat.UseVisualStyleBackColor = True
        '
        'cmdParametri
        '
        Me.cmdParametri.Enabled = False
        Me.cmdParametri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParametri.Location = New System.Drawing.Point(21, 132)
        Me.cmdParametri.Name = "cmdParametri"
        Me.cmdParametri.Size = New System.Drawing.Size(166, 54)
        Me.cmdParametri.TabIndex = 2
        Me.cmdParametri.Text = "Parametri"
        Me.cmdParametri.UseVisualStyleBackColor = True
        '
        'cmdIzmenaBaze
        '
        Me.cmdIzmenaBaze.Enabled = False
        Me.cmdIzmenaBaze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIzmenaBaze.Location = New System.Drawing.Point(21, 250)
        Me.cmdIzmenaBaze.Name = "cmdIzmenaBaze"
        Me.cmdIzmenaBaze.Size = New System.Drawing.Size(166, 54)
        Me.cmdIzmenaBaze.TabIndex = 3
        Me.cmdIzmenaBaze.Text = "Operacije nad bazom"
        Me.cmdIzmenaBaze.UseVisualStyleBackColor = True
        '
        'cmdSQLNAR
        '
        Me.cmdSQLNAR.Enabled = False
        Me.cmdSQLNAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSQLNAR.Location = New System.Drawing.Point(21, 312)
        Me.cmdSQLNAR.Name = "cmdSQLNAR"
        Me.cmdSQLNAR.Size = New System.Drawing.Size(166, 54)
        Me.cmdSQLNAR.TabIndex = 4
        Me.cmdSQLNAR.Text = "SQL"
        Me.cmdSQLNAR.UseVisualStyleBackColor = True
        '
        'cmdPorezi
        '
        Me.cmdPorezi.Enabled = False
        Me.cmdPorezi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPorezi.Location = New System.Drawing.Point(21, 190)
        Me.cmdPorezi.Name = "cmdPorezi"
        Me.cmdPorezi.Size = New System.Drawing.Size(166, 54)
        Me.cmdPorezi.TabIndex = 5
        Me.cmdPorezi.Text = "Porezi"
        Me.cmdPorezi.UseVisualStyleBackColor = True
        '
        'cmdFirmaLogo
        '
        Me.cmdFirmaLogo.Enabled = False
        Me.cmdFirmaLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirmaLogo.Location = New System.Drawing.Point(21, 372)
        Me.cmdFirmaLogo.Name = "cmdFirmaLogo"
        Me.cmdFirmaLogo.Size = New System.Drawing.Size(166, 54)
        Me.cmdFirmaLogo.TabIndex = 6
        Me.cmdFirmaLogo.Text = "Firma Logo"
        Me.cmdFirmaLogo.UseVisualStyleBackColor = True
        '
        'frmKasaAdministracija
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(208, 454)
        Me.Controls.Add(Me.cmdFirmaLogo)
        Me.Controls.Add(Me.cmdPorezi)
        Me.Controls.Add(Me.cmdSQLNAR)
        Me.Controls.Add(Me.cmdIzmenaBaze)
        Me.Controls.Add(Me.cmdParametri)
        Me.Controls.Add(Me.cmdObjekat)
        Me.Controls.Add(Me.cmdFirma)
        Me.MaximizeBox = False
        Me.Name = "frmKasaAdministracija"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administracija"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdFirma As System.Windows.Forms.Button
    Friend WithEvents cmdObjekat As System.Windows.Forms.Button
    Friend WithEvents cmdParametri As System.Windows.Forms.Button
    Friend WithEvents cmdIzmenaBaze As System.Windows.Forms.Button
    Friend WithEvents cmdSQLNAR As System.Windows.Forms.Button
    Friend WithEvents cmdPorezi As System.Windows.Forms.Button
    Friend WithEvents cmdFirmaLogo As System.Windows.Forms.Button
End Class
