<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSql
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
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Izvrsi = New System.Windows.Forms.Button
        Me.Odustani = New System.Windows.Forms.Button
        Me.Rezultat = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(794, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Izvrsi
        '
        Me.Izvrsi.Location = New System.Drawing.Point(497, 168)
        Me.Izvrsi.Name = "Izvrsi"
        Me.Izvrsi.Size = New System.Drawing.Size(106, 24)
        Me.Izvrsi.TabIndex = 4
        Me.Izvrsi.Text = "Izvrsi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Izvrsi.UseVisualStyleBackColor = True
        '
        'Odustani
        '
        Me.Odustani.Location = New System.Drawing.Point(624, 168)
        Me.Odustani.Name = "Odustani"
        Me.Odustani.Size = New System.Drawing.Size(106, 24)
        Me.Odustani.TabIndex = 5
        Me.Odustani.Text = "Odustani" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Odustani.UseVisualStyleBackColor = True
        '
        'Rezultat
        '
        Me.Rezultat.AutoSize = True
        Me.Rezultat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Rezultat.Location = New System.Drawing.Point(147, 167)
        Me.Rezultat.Name = "Rezultat"
        Me.Rezultat.Size = New System.Drawing.Size(195, 15)
        Me.Rezultat.TabIndex = 6
        Me.Rezultat.Text = "                                                              "
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(4, 46)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(794, 20)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(4, 72)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(794, 20)
        Me.TextBox3.TabIndex = 2
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(2, 99)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(794, 20)
        Me.TextBox4.TabIndex = 3
        '
        'frmSql
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 218)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Rezultat)
        Me.Controls.Add(Me.Odustani)
        Me.Controls.Add(Me.Izvrsi)
        Me.Controls.Add(Me.TextBox1)
        Me.MaximizeBox = False
        Me.Name = "frmSql"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ukucajte SQL naredbu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Izvrsi As System.Windows.Forms.Button
    Friend WithEvents Odustani As System.Windows.Forms.Button
    Friend WithEvents Rezultat As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
End Class
