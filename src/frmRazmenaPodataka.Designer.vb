<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRazmenaPodataka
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
        Me.cmdDonesi = New System.Windows.Forms.Button
        Me.cmdOdnesi = New System.Windows.Forms.Button
        Me.cmdOdnesiK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdDonesi
        '
        Me.cmdDonesi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDonesi.Location = New System.Drawing.Point(60, 43)
        Me.cmdDonesi.Name = "cmdDonesi"
        Me.cmdDonesi.Size = New System.Drawing.Size(172, 58)
        Me.cmdDonesi.TabIndex = 0
        Me.cmdDonesi.Text = "Donesi iz maloprodaje"
        Me.cmdDonesi.UseVisualStyleBackColor = True
        '
        'cmdOdnesi
        '
        Me.cmdOdnesi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOdnesi.Location = New System.Drawing.Point(60, 135)
        Me.cmdOdnesi.Name = "cmdOdnesi"
        Me.cmdOdnesi.Size = New System.Drawing.Size(172, 58)
        Me.cmdOdnesi.TabIndex = 1
        Me.cmdOdnesi.Text = "Odnesi u maloprodaje"
        Me.cmdOdnesi.UseVisualStyleBackColor = True
        '
        'cmdOdnesiK
        '
        Me.cmdOdnesiK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOdnesiK.Location = New System.Drawing.Point(60, 235)
        Me.cmdOdnesiK.Name = "cmdOdnesiK"
        Me.cmdOdnesiK.Size = New System.Drawing.Size(172, 58)
        Me.cmdOdnesiK.TabIndex = 2
        Me.cmdOdnesiK.Text = "Odnesi u knjigovodstvo"
        Me.cmdOdnesiK.UseVisualStyleBackColor = True
        '
        'frmRazmenaPodataka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.ClientSize = New System.Drawing.Size(284, 326)
        Me.Controls.Add(Me.cmdOdnesiK)
        Me.Controls.Add(Me.cmdOdnesi)
        Me.Controls.Add(Me.cmdDonesi)
        Me.MaximizeBox = False
        Me.Name = "frmRazmenaPodataka"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Razmena Podataka"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDonesi As System.Windows.Forms.Button
    Friend WithEvents cmdOdnesi As System.Windows.Forms.Button
    Friend WithEvents cmdOdnesiK As System.Windows.Forms.Button
End Class
