Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' The firm's logo: shows MatFirma.Logo of the open firm; the picked image file is stored in its place.
''' </summary>
Public Class frmMatFirmaLogo
    Private myTable1 As New DataTable

    Private Sub frmMatFirmaLogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This replaces whatever myAdapter1 and oleCB held. The command builder derives the UPDATE
        ' from this SELECT, which needs MatFirma to have a primary key.
        myAdapter1 = New OleDbDataAdapter("SELECT * FROM MatFirma WHERE Sifra = ?", cnADONet1)
        myAdapter1.SelectCommand.Parameters.AddWithValue("@Sifra", vlngSIFRA_FIRME)
        oleCB = New OleDbCommandBuilder(myAdapter1)
        myTable1.Clear()
        myAdapter1.Fill(myTable1)
        PrikaziLogo()
    End Sub

    Private Sub PrikaziLogo()
        ' With no firm row or an empty Logo, the picture box keeps the image it already had.
        If myTable1.Rows.Count > 0 AndAlso Not IsDBNull(myTable1.Rows(0).Item("Logo")) Then
            ' Logo holds the raw bytes of the stored file. Image.FromStream needs its stream open
            ' for as long as the image is used, so the MemoryStream is not disposed here.
            PictureBox1.Image = Image.FromStream(New MemoryStream(CType(myTable1.Rows(0).Item("Logo"), Byte())))
        End If
    End Sub

    Private Sub cmdIzaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIzaberi.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then UpisiLogo(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>Stores the image file as the firm's logo and shows it.</summary>
    Friend Sub UpisiLogo(ByVal PutSlike As String)
        ' Needs the firm row: with none, Rows(0) throws. The file's bytes are stored unchanged, so
        ' any format Image.FromStream reads will show.
        myTable1.Rows(0).Item("Logo") = File.ReadAllBytes(PutSlike)
        FizickiUpis(myTable1)
        PrikaziLogo()
    End Sub

    Private Sub cmdKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKraj.Click
        Me.Close()
    End Sub

    Private Sub frmMatFirmaLogo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cmdIzaberi.KeyDown, cmdKraj.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub frmMatFirmaLogo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub
    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MinMaxForma(Me)
    End Sub
End Class
