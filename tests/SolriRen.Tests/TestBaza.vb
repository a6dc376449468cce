''' <summary>
''' The database the tests work on: this year's register database made from src/KasaSchema.sql in an
''' empty data folder, opened and read as the program's start does.
''' </summary>
Public Module TestBaza

  ''' <summary>Empties /EVRILIX, makes \EVRILIX\KASA(year).MDB and the exchange folders of its parameters,
  ''' opens it (putD, OtvoriBazu) and reads the parameters and the firm as frmKasaMeni.Parametri does.</summary>
  Public Sub Nova()
    ' The program's start sets this culture (frmKasaMeni.ChangeSystemShortDateFormat).
    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US", True)
    cnADONet1.Close()
    Directory.CreateDirectory("/EVRILIX")
    For Each d As String In Directory.GetDirectories("/EVRILIX")
      Directory.Delete(d, True)
    Next
    For Each f As String In Directory.GetFiles("/EVRILIX")
      File.Delete(f)
    Next
    Godina = Now.Year
    putD = "\EVRILIX\KASA" & Godina & ".MDB"
    NovaBaza(putD, File.ReadAllText(Shema()))
    OtvoriBazu()
    Parametri()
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

  Private Function Shema() As String
    Dim d As String = TestContext.CurrentContext.TestDirectory
    Do Until File.Exists(Path.Combine(d, "src", "KasaSchema.sql"))
      d = Path.GetDirectoryName(d)
    Loop
    Return Path.Combine(d, "src", "KasaSchema.sql")
  End Function

  ''' <summary>frmKasaMeni.Parametri's reads.</summary>
  Private Sub Parametri()
    Dim t As New DataTable
    CitajTabeluC(t, "SELECT * FROM KasaParametri WHERE RedniBroj= 1", " ")
    vlngSIFRA_FIRME = RedWc.Item("Firma")
    vlngSIFRA_RAC = RedWc.Item("Objekat")
    vlngOdeljenje = RedWc.Item("Odeljenje")
    vlngKasa = RedWc.Item("Kasa")
    vTipKase = RedWc.Item("TipKase")
    vZaokruzi = RedWc.Item("Zaokruziti")
    vFioka = RedWc.Item("Fioka")
    vDuzinaNaziva = RedWc.Item("DuzinaNaziva")
    vPrviRedDis = RedWc.Item("PrviRedDispeja")
    vDrugiRedDis = RedWc.Item("DrugiRedDisplaja")
    vSistamKartica = RedWc.Item("SistemPlatnihKartica")
    vPutKa = RedWc.Item("PutKaKasi")
    vPutIz = RedWc.Item("PutIzKase")
    vPutKOMANDI = RedWc.Item("PutZaKomande")
    vPutArhiva = RedWc.Item("PutZaArhivu")
    Par2 = RedWc.Item("Par2")
    Par3 = RedWc.Item("Par3")
    Par4 = Val(RedWc.Item("Par4"))
    Par5 = RedWc.Item("Par5")
    Par6 = RedWc.Item("Par6")
    Par7 = RedWc.Item("Par7")
    If Val(Par7) = 0 Then Par7 = "3"
    Par8 = RedWc.Item("Par8")
    If Val(Par8) = 0 Then Par8 = "4"
    Par9 = RedWc.Item("Par9")
    t.Clear()
    If Not DaLiPostojiTabela("KasaParametri2") Then PraviTabeluKasaParametri2()
    CitajTabeluC(t, "SELECT * FROM KasaParametri2 WHERE RedniBroj= 1", " ")
    vKasaVeleprodaja = 0
    vSifraMagVele = 0
    vPrenosSamoInternihRacuna = 0
    CitajTabelu(t, "SELECT * FROM MatFirma WHERE Sifra=" & vlngSIFRA_FIRME, " ")
    vlngSIFRA_FIRME = RedW.Item("Sifra")
    vlngSifarnik = RedW.Item("Sifarnik")
    vstrPDV_FIRME = RedW.Item("PDV")
    vstrIME_FIRME = RedW.Item("Naziv")
    TipFakture = RedW.Item("Rez1")
  End Sub
End Module
