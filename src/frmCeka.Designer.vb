<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCeka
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
        Me.components = New System.ComponentModel.Container
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblKusur = New System.Windows.Forms.Label
        Me.lblPlaceno = New System.Windows.Forms.Label
        Me.lblRacunSuma = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FileSystemWatcher2 = New System.IO.FileSystemWatcher
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(26, 28)
        Me.ProgressBar1.Maximum = 1001
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(370, 81)
        Me.ProgressBar1.TabIndex = 33
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(53, 325)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(315, 63)
        Me.cmdOK.TabIndex = 40
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblKusur
        '
        Me.lblKusur.BackColor = System.Drawing.Color.Fuchsia
        Me.lblKusur.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKusur.Location = New System.Drawing.Point(202, 244)
        Me.lblKusur.Name = "lblKusur"
        Me.lblKusur.Size = New System.Drawing.Size(194, 42)
        Me.lblKusur.TabIndex = 39
        Me.lblKusur.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPlaceno
        '
        Me.lblPlaceno.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblPlaceno.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaceno.Location = New System.Drawing.Point(202, 184)
        Me.lblPlaceno.Name = "lblPlaceno"
        Me.lblPlaceno.Size = New System.Drawing.Size(194, 42)
        Me.lblPlaceno.TabIndex = 38
        Me.lblPlaceno.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRacunSuma
        '
        Me.lblRacunSuma.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblRacunSuma.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRacunSuma.Location = New System.Drawing.Point(202, 129)
        Me.lblRacunSuma.Name = "lblRacunSuma"
        Me.lblRacunSuma.Size = New System.Drawing.Size(194, 42)
        Me.lblRacunSuma.TabIndex = 37
        Me.lblRacunSuma.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 42)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "POVRACAJ"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 42)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Placeno"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 42)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Racun iznos"
        '
        'FileSystemWatcher2
        '
        Me.FileSystemWatcher2.EnableRaisingEvents = True
        Me.FileSystemWatcher2.IncludeSubdirectories = True
        Me.FileSystemWatcher2.SynchronizingObject = Me
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'frmCeka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblKusur)
        Me.Controls.Add(Me.lblPlaceno)
        Me.Controls.Add(Me.lblRacunSuma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.MaximizeBox = False
        Me.Name = "frmCeka"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCeka"
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblKusur As System.Windows.Forms.Label
    Friend WithEvents lblPlaceno As System.Windows.Forms.Label
    Friend WithEvents lblRacunSuma As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileSystemWatcher2 As System.IO.FileSystemWatcher
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
