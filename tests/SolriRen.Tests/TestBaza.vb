''' <summary>
''' The database the tests work on: this year's register database made from src/KasaSchema.sql in an
''' empty data folder, opened and read by the main window's own start.
''' </summary>
Public Module TestBaza
  Private Glavni As frmKasaMeni

  ''' <summary>Empties /EVRILIX, makes \EVRILIX\KASA(year).MDB, opens and reads it with the main window that the
  ''' start shows (frmKasaMeni's Load: the database, the parameters and the firm; the short date format kept in a
  ''' file of the data folder), and makes the exchange folders of its parameters. The last test's main window goes.</summary>
  Public Sub Nova()
    Environment.SetEnvironmentVariable("KERNEL32_SSHORTDATE", "/EVRILIX/SSHORTDATE")
    If Glavni IsNot Nothing Then Glavni.Dispose()
    cnADONet1.Close()
    Directory.CreateDirectory("/EVRILIX")
    For Each d As String In Directory.GetDirectories("/EVRILIX")
      Directory.Delete(d, True)
    Next
    For Each f As String In Directory.GetFiles("/EVRILIX")
      File.Delete(f)
    Next
    NovaBaza("\EVRILIX\KASA" & Now.Year & ".MDB", File.ReadAllText(Shema()))
    Glavni = New frmKasaMeni
    Glavni.Show()
    For Each put As String In {vPutKa, vPutIz, vPutKOMANDI, vPutArhiva, Par5, Par6}
      Directory.CreateDirectory(put)
    Next
  End Sub

  ''' <summary>Makes an empty database file and runs the statements of sql in it.</summary>
  Public Sub NovaBaza(ByVal put As String, ByVal sql As String)
    File.WriteAllBytes(put, New Byte() {})
    Dim veza As New OleDbConnection With {.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & put}
    veza.Open()
    Dim k As New OleDbCommand With {.Connection = veza, .CommandText = sql}
    k.ExecuteNonQuery()
    veza.Close()
  End Sub

  ''' <summary>Runs one statement on the open database, ? taking the values in order; gives the rows affected.</summary>
  Public Function Sql(ByVal tekst As String, ByVal ParamArray vrednosti() As Object) As Integer
    Dim k As New OleDbCommand With {.Connection = cnADONet1, .CommandText = tekst}
    For Each v As Object In vrednosti
      k.Parameters.AddWithValue("?", v)
    Next
    Return k.ExecuteNonQuery()
  End Function

  ''' <summary>The first value of the first row of a query (Nothing when there is no row).</summary>
  Public Function Vrednost(ByVal upit As String, ByVal ParamArray vrednosti() As Object) As Object
    Dim a As New OleDbDataAdapter(upit, cnADONet1)
    For Each v As Object In vrednosti
      a.SelectCommand.Parameters.AddWithValue("?", v)
    Next
    Dim t As New DataTable
    a.Fill(t)
    Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
  End Function

  ''' <summary>Starts the link of this register type on the parameters' folders, as the start command does.</summary>
  Public Function PokreniLink() As Process
    Dim argumenti As String = String.Join(" ", vTipKase, vPutKa, vPutIz, vPutKOMANDI, vPutArhiva, "\EVRILIX")
    ' Mono's argument parsing drops a backslash, so the paths go with slashes.
    Return Process.Start(New ProcessStartInfo(Path.Combine(TestContext.CurrentContext.TestDirectory, "KasaLink"), argumenti.Replace("\", "/")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
  End Function

  Private Function Shema() As String
    Dim d As String = TestContext.CurrentContext.TestDirectory
    Do Until File.Exists(Path.Combine(d, "src", "KasaSchema.sql"))
      d = Path.GetDirectoryName(d)
    Loop
    Return Path.Combine(d, "src", "KasaSchema.sql")
  End Function
End Module
