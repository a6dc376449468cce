<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaCenaUpit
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
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'RB1
        '
        Me.RB1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB1.Location = New System.Drawing.Point(30, 21)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(95, 32)
        Me.RB1.TabIndex = 0
        Me.RB1.Text = "Sifri"
        Me.RB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB2.Location = New System.Drawing.Point(131, 21)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(95, 32)
        Me.RB2.TabIndex = 1
        Me.RB2.Text = "Nazivu"
        Me.RB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RB2.UseVisualStyleBackColor = True
        '
        'frmStampaCenaUpit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 74)
        Me.Controls.Add(Me.RB2)
        Me.Controls.Add(Me.RB1)
        Me.MaximizeBox = False
        Me.Name = "frmStampaCenaUpit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sortirati po"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
End Class
