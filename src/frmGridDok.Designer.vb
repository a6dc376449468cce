<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridDok
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdKraj As System.Windows.Forms.Button
    Public WithEvents cmdStampa As System.Windows.Forms.Button
	Public WithEvents cmdOtvori As System.Windows.Forms.Button
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents cmdSpecifikacija As System.Windows.Forms.Button
    Public WithEvents cmdBrisi As System.Windows.Forms.Button
    Public WithEvents cmdVrati As System.Windows.Forms.Button
    Public WithEvents cmdOdlozi As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridDok))
        Me.cmdKraj = New System.Windows.Forms.Button()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdOtvori = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdSpecifikacija = New System.Windows.Forms.Button()
        Me.cmdBrisi = New System.Windows.Forms.Button()
        Me.cmdVrati = New System.Windows.Forms.Button()
        Me.cmdOdlozi = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdKraj
        '
        Me.cmdKraj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKraj.BackgroundImage = Global.SolriRen.My.Resources.Resources.Bitmap5
        Me.cmdKraj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdKraj.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKraj.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKraj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKraj.Location = New System.Drawing.Point(668, 631)
        Me.cmdKraj.Name = "cmdKraj"
        Me.cmdKraj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKraj.Size = New System.Drawing.Size(77, 43)
        Me.cmdKraj.TabIndex = 4
        Me.cmdKraj.UseVisualStyleBackColor = False
        '
        'cmdStampa
        '
        Me.cmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStampa.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStampa.Location = New System.Drawing.Point(123, 631)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStampa.Size = New System.Drawing.Size(105, 43)
        Me.cmdStampa.TabIndex = 1
        Me.cmdStampa.Text = "STAMPA"
        Me.cmdStampa.UseVisualStyleBackColor = False
        '
        'cmdOtvori
        '
        Me.cmdOtvori.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOtvori.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOtvori.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOtvori.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOtvori.Location = New System.Drawing.Point(12, 631)
        Me.cmdOtvori.Name = "cmdOtvori"
        Me.cmdOtvori.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOtvori.Size = New System.Drawing.Size(105, 43)
        Me.cmdOtvori.TabIndex = 2
        Me.cmdOtvori.Text = "OTVORI RACUN"
        Me.cmdOtvori.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AccessibleDescription = ""
        Me.DataGridView1.AccessibleName = ""
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(-1, -2)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(898, 630)
        Me.DataGridView1.TabIndex = 0
        '
        'cmdSpecifikacija
        '
        Me.cmdSpecifikacija.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpecifikacija.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpecifikacija.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpecifikacija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpecifikacija.Location = New System.Drawing.Point(234, 631)
        Me.cmdSpecifikacija.Name = "cmdSpecifikacija"
        Me.cmdSpecifikacija.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpecifikacija.Size = New System.Drawing.Size(105, 43)
        Me.cmdSpecifikacija.TabIndex = 6
        Me.cmdSpecifikacija.Text = "SPECIFIKACIJA"
        Me.cmdSpecifikacija.UseVisualStyleBackColor = False
        '
        'cmdBrisi
        '
        Me.cmdBrisi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrisi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrisi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrisi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrisi.Location = New System.Drawing.Point(561, 631)
        Me.cmdBrisi.Name = "cmdBrisi"
        Me.cmdBrisi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrisi.Size = New System.Drawing.Size(105, 43)
        Me.cmdBrisi.TabIndex = 9
        Me.cmdBrisi.Text = "BRISI"
        Me.cmdBrisi.UseVisualStyleBackColor = False
        '
        'cmdVrati
        '
        Me.cmdVrati.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVrati.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVrati.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVrati.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVrati.Location = New System.Drawing.Point(450, 631)
        Me.cmdVrati.Name = "cmdVrati"
        Me.cmdVrati.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVrati.Size = New System.Drawing.Size(105, 43)
        Me.cmdVrati.TabIndex = 7
        Me.cmdVrati.Text = "VRATI"
        Me.cmdVrati.UseVisualStyleBackColor = False
        '
        'cmdOdlozi
        '
        Me.cmdOdlozi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOdlozi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOdlozi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOdlozi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOdlozi.Location = New System.Drawing.Point(339, 631)
        Me.cmdOdlozi.Name = "cmdOdlozi"
        Me.cmdOdlozi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOdlozi.Size = New System.Drawing.Size(105, 43)
        Me.cmdOdlozi.TabIndex = 8
        Me.cmdOdlozi.Text = "ODLOZI"
        Me.cmdOdlozi.UseVisualStyleBackColor = False
        '
        'frmGridDok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 676)
        Me.Controls.Add(Me.cmdBrisi)
        Me.Controls.Add(Me.cmdVrati)
        Me.Controls.Add(Me.cmdOdlozi)
        Me.Controls.Add(Me.cmdSpecifikacija)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdKraj)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdOtvori)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGridDok"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Racun kupcu"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
