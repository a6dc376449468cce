' Stand-in for the Jet OLE DB provider (System.Data.OleDb as the program calls it): Jet SQL run on SQLite files.
Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>What the classes below share: paths, the translation of Jet SQL, and running a statement.</summary>
Friend Module Jet
  ''' <summary>The one form in which a date is stored, written and compared.</summary>
  Friend Const FormatDatuma As String = "yyyy-MM-dd HH:mm:ss"
  Private ReadOnly US As New CultureInfo("en-US")

  ''' <summary>The file of a path or of a Jet connection string: \DIR\F.MDB (or C:\DIR\F.MDB) is /DIR/F.MDB,
  ''' each name matched without regard to case, as Mono's IOMAP does for managed code.</summary>
  Friend Function Putanja(ByVal izvor As String) As String
    Dim m As Match = Regex.Match(izvor, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
    If m.Success Then izvor = m.Groups(1).Value
    Dim p As String = Regex.Replace(izvor.Trim(), "^[A-Za-z]:", "").Replace("\", "/")
    If Not p.StartsWith("/") OrElse File.Exists(p) Then Return p
    Dim put As String = ""
    For Each deo As String In p.Split("/"c)
      If deo = "" Then Continue For
      Dim nadjen As String = put & "/" & deo
      If Directory.Exists(put & "/") Then
        For Each ime As String In Directory.GetFileSystemEntries(put & "/")
          If String.Equals(Path.GetFileName(ime), deo, StringComparison.OrdinalIgnoreCase) Then nadjen = ime
        Next
      End If
      put = nadjen
    Next
    Return put
  End Function

  ''' <summary>Jet SQL as the program writes it, in SQLite's words. The other database files that the
  ''' statement names (IN 'file', [;database=file].T) are added to baze; the statement calls them jet0, jet1...</summary>
  Friend Function Prevedi(ByVal sql As String, ByVal veza As OleDbConnection, ByVal baze As List(Of String)) As String
    ' String literals are set aside, so that nothing below reads into them.
    Dim lit As New List(Of String)
    sql = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m As Match)
                                                 lit.Add(m.Value)
                                                 Return ChrW(1) & (lit.Count - 1) & ChrW(1)
                                               End Function)
    Dim Baza As Func(Of String, String) = Function(fajl As String)
                                            Dim p As String = Putanja(fajl)
                                            If p = veza.Put Then Return "main"
                                            If Not baze.Contains(p) Then baze.Add(p)
                                            Return "jet" & baze.IndexOf(p)
                                          End Function
    Dim Tekst As Func(Of String, String) = Function(n As String) lit(CInt(n)).Substring(1, lit(CInt(n)).Length - 2).Replace("''", "'")
    Const L As String = "\x01(\d+)\x01"
    Dim ic As RegexOptions = RegexOptions.IgnoreCase
    sql = Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", ic)
    ' #date# as Jet reads it (month first), in the stored form.
    sql = Regex.Replace(sql, "#([^#]+)#", Function(m As Match) "'" & DateTime.Parse(m.Groups(1).Value, US).ToString(FormatDatuma, CultureInfo.InvariantCulture) & "'")
    ' FORMAT(Datum, 'M/d/yyyy') = #date#: Jet reads the text back as that day's date.
    sql = Regex.Replace(sql, "\bFORMAT\s*\(\s*([^,()]+?)\s*,\s*" & L & "\s*\)",
                        Function(m As Match) If(Tekst(m.Groups(2).Value).ToUpper() = "M/D/YYYY", "datetime(date(" & m.Groups(1).Value & "))", m.Value), ic)
    sql = Regex.Replace(sql, "\[;database=([^\]]+)\]\.", Function(m As Match) Baza(m.Groups(1).Value) & ".", ic)
    sql = Regex.Replace(sql, "(\w+)\s+IN\s+" & L, Function(m As Match) Baza(Tekst(m.Groups(2).Value)) & "." & m.Groups(1).Value, ic)
    ' Jet ends a statement at its semicolon: a UNION after one is refused, not joined.
    If Regex.IsMatch(sql, ";\s*UNION\b", ic) Then Throw New OleDbException("Characters found after end of SQL statement.", 0)
    sql = Regex.Replace(sql, "\bWITH\s+COMP(RESSION)?\b", "COLLATE NOCASE", ic)
    Return Regex.Replace(sql, L, Function(m As Match) lit(CInt(m.Groups(1).Value)))
  End Function

  ''' <summary>A value as SQLite is given it: a date in the stored form.</summary>
  Private Function ZaBazu(ByVal v As Object) As Object
    If TypeOf v Is DateTime Then Return CDate(v).ToString(FormatDatuma, CultureInfo.InvariantCulture)
    If TypeOf v Is Decimal Then Return CDbl(v)
    If v Is Nothing Then Return DBNull.Value
    Return v
  End Function

  ''' <summary>Runs one statement with its ? values, the other files it names attached for its time.</summary>
  Friend Function Izvrsi(Of T)(ByVal veza As OleDbConnection, ByVal sql As String, ByVal vrednosti As IEnumerable, ByVal posao As Func(Of SqliteCommand, T)) As T
    If veza Is Nothing OrElse veza.Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
    Dim baze As New List(Of String)
    Dim prikljuceno As Integer = 0
    Try
      Dim tekst As String = Prevedi(sql, veza, baze)
      For Each b As String In baze
        If Not File.Exists(b) Then Throw New OleDbException("Could not find file '" & b & "'.", 0)
        Using k As New SqliteCommand("ATTACH DATABASE ? AS jet" & prikljuceno, veza.Db)
          k.Parameters.Add(New SqliteParameter With {.Value = b})
          k.ExecuteNonQuery()
        End Using
        prikljuceno += 1
      Next
      Using k As New SqliteCommand(tekst, veza.Db)
        For Each v As Object In vrednosti
          k.Parameters.Add(New SqliteParameter With {.Value = ZaBazu(v)})
        Next
        Return posao(k)
      End Using
    Catch ex As SqliteException
      Throw New OleDbException(ex.Message, ex.ErrorCode)
    Finally
      For i As Integer = 0 To prikljuceno - 1
        Using k As New SqliteCommand("DETACH DATABASE jet" & i, veza.Db)
          k.ExecuteNonQuery()
        End Using
      Next
    End Try
  End Function

  ''' <summary>Fills a DataTable as an OLE DB adapter does, with the types Jet gives: whole numbers as
  ''' Integer (Jet has no 64-bit ones) and a stored date in a computed column (Max(Datum)) as a date.</summary>
  Friend Function Napuni(ByVal k As SqliteCommand, ByVal tabela As DataTable) As Integer
    Dim redovi As New List(Of Object())
    Dim imena As New List(Of String)
    Dim tipovi As New List(Of Type)
    Using r As SqliteDataReader = k.ExecuteReader()
      For i As Integer = 0 To r.FieldCount - 1
        imena.Add(r.GetName(i))
        tipovi.Add(If(r.GetDataTypeName(i) = "", Nothing, r.GetFieldType(i)))
      Next
      While r.Read()
        Dim red(r.FieldCount - 1) As Object
        For i As Integer = 0 To r.FieldCount - 1
          Dim v As Object = r.GetValue(i)
          If TypeOf v Is Long Then v = CInt(v)
          If tipovi(i) Is Nothing AndAlso TypeOf v Is String AndAlso Regex.IsMatch(v, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then
            v = DateTime.ParseExact(v, FormatDatuma, CultureInfo.InvariantCulture)
          End If
          red(i) = v
        Next
        redovi.Add(red)
      End While
    End Using
    Dim kolone As New List(Of DataColumn)
    For i As Integer = 0 To imena.Count - 1
      Dim ime As String = imena(i)
      ' A name that comes twice in one result gets a number, as the adapter gives it.
      Dim n As Integer = 0
      While imena.IndexOf(ime) < i AndAlso imena.IndexOf(ime) >= 0
        n += 1
        ime = imena(i) & n
      End While
      imena(i) = ime
      Dim tip As Type = tipovi(i)
      ' A computed column takes the type of its first value, or Double when any of its values is real, as Jet gives it.
      For Each red As Object() In redovi
        If tipovi(i) Is Nothing AndAlso TypeOf red(i) Is Double Then tip = GetType(Double)
        If tip Is Nothing AndAlso Not IsDBNull(red(i)) Then tip = red(i).GetType()
      Next
      If tip Is GetType(Long) Then tip = GetType(Integer)
      If tabela.Columns.Contains(ime) Then
        kolone.Add(tabela.Columns(ime))
      Else
        kolone.Add(tabela.Columns.Add(ime, If(tip, GetType(Object))))
      End If
    Next
    For Each red As Object() In redovi
      Dim novi As DataRow = tabela.NewRow()
      For i As Integer = 0 To kolone.Count - 1
        novi(kolone(i)) = red(i)
      Next
      tabela.Rows.Add(novi)
      novi.AcceptChanges()
    Next
    Return redovi.Count
  End Function

  ''' <summary>JRO's and DAO's CompactDatabase: the compacted copy of the file of stara, written to nova.</summary>
  Friend Sub Sazmi(ByVal stara As String, ByVal nova As String)
    Dim u As String = Putanja(nova)
    If File.Exists(u) Then Throw New IOException("Database already exists.")
    Using c As New SqliteConnection("Data Source=" & Putanja(stara) & ";FailIfMissing=True")
      c.Open()
      Using k As New SqliteCommand("VACUUM INTO ?", c)
        k.Parameters.Add(New SqliteParameter With {.Value = u})
        k.ExecuteNonQuery()
      End Using
    End Using
  End Sub
End Module

''' <summary>Jet's First() aggregate: the value of the group's first row.</summary>
<SqliteFunction(Name:="FIRST", Arguments:=1, FuncType:=FunctionType.Aggregate)>
Friend Class JetFirst
  Inherits SqliteFunction
  Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
    If stepNumber = 1 Then contextData = args(0)
  End Sub
  Public Overrides Function Final(ByVal contextData As Object) As Object
    Return contextData
  End Function
End Class

Public Class OleDbConnection
  Implements IDisposable
  Public Property ConnectionString As String
  Friend Db As SqliteConnection
  Friend Put As String

  Shared Sub New()
    SqliteFunction.RegisterFunction(GetType(JetFirst))
  End Sub

  Public Sub Open()
    If Db IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed.")
    Put = Jet.Putanja(ConnectionString)
    Dim c As New SqliteConnection("Data Source=" & Put & ";FailIfMissing=True")
    Try
      c.Open()
    Catch ex As SqliteException
      Throw New OleDbException("Could not find file '" & Put & "'. " & ex.Message, ex.ErrorCode)
    End Try
    Db = c
  End Sub

  Public Sub Close()
    If Db IsNot Nothing Then Db.Close()
    Db = Nothing
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Close()
  End Sub

  Public Function GetSchema(ByVal collection As String, ByVal restrictions As String()) As DataTable
    If Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
    Return Db.GetSchema(collection, restrictions)
  End Function
End Class

Public Class OleDbParameterCollection
  Inherits System.Collections.ArrayList
  ''' <summary>The name is not used: Jet binds ? by position.</summary>
  Public Function AddWithValue(ByVal name As String, ByVal value As Object) As Object
    Add(value)
    Return value
  End Function
End Class

Public Class OleDbCommand
  Implements IDisposable
  Public Property CommandText As String
  Public Property CommandType As CommandType
  Public Property Connection As OleDbConnection
  Public ReadOnly Property Parameters As New OleDbParameterCollection

  Public Function ExecuteNonQuery() As Integer
    Return Jet.Izvrsi(Connection, CommandText, Parameters, Function(k) k.ExecuteNonQuery())
  End Function

  Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
    Return New OleDbDataReader(Jet.Izvrsi(Connection, CommandText, Parameters,
                                          Function(k)
                                            Using r As SqliteDataReader = k.ExecuteReader(behavior)
                                              Return r.GetSchemaTable()
                                            End Using
                                          End Function))
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
  End Sub
End Class

''' <summary>The reader as the program uses it: the schema of the result.</summary>
Public Class OleDbDataReader
  Private ReadOnly Sema As DataTable
  Friend Sub New(ByVal sema As DataTable)
    Me.Sema = sema
  End Sub
  Public Function GetSchemaTable() As DataTable
    Return Sema
  End Function
  Public Sub Close()
  End Sub
End Class

Public Class OleDbDataAdapter
  Public Property SelectCommand As New OleDbCommand

  Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
    SelectCommand.CommandText = sql
    SelectCommand.Connection = connection
  End Sub

  Public Function Fill(ByVal table As DataTable) As Integer
    Return Jet.Izvrsi(SelectCommand.Connection, SelectCommand.CommandText, SelectCommand.Parameters, Function(k) Jet.Napuni(k, table))
  End Function

  ''' <summary>Writes the table's added, changed and deleted rows to the table of the SELECT, by its key.</summary>
  Public Function Update(ByVal table As DataTable) As Integer
    Dim veza As OleDbConnection = SelectCommand.Connection
    Dim ime As String = Regex.Match(SelectCommand.CommandText, "\bFROM\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
    Dim kolone As New List(Of String), kljuc As New List(Of String)
    Jet.Izvrsi(veza, "PRAGMA table_info([" & ime & "])", New Object() {},
               Function(k)
                 Using r As SqliteDataReader = k.ExecuteReader()
                   While r.Read()
                     If table.Columns.Contains(r.GetString(1)) Then kolone.Add(r.GetString(1))
                     If r.GetInt32(5) > 0 Then kljuc.Add(r.GetString(1))
                   End While
                 End Using
                 Return 0
               End Function)
    Dim redovi(table.Rows.Count - 1) As DataRow
    table.Rows.CopyTo(redovi, 0)
    Dim n As Integer = 0
    For Each red As DataRow In redovi
      Dim sql As String
      Dim vrednosti As New List(Of Object)
      Select Case red.RowState
        Case DataRowState.Added
          sql = "INSERT INTO [" & ime & "] ([" & String.Join("], [", kolone) & "]) VALUES (" & String.Join(", ", kolone.ConvertAll(Function(c) "?")) & ")"
          For Each c As String In kolone
            vrednosti.Add(red(c))
          Next
        Case DataRowState.Modified, DataRowState.Deleted
          If kljuc.Count = 0 OrElse Not kljuc.TrueForAll(Function(c) kolone.Contains(c)) Then
            Throw New InvalidOperationException("Dynamic SQL generation is not supported against a SelectCommand that does not return any key column information.")
          End If
          If red.RowState = DataRowState.Modified Then
            sql = "UPDATE [" & ime & "] SET [" & String.Join("] = ?, [", kolone) & "] = ?"
            For Each c As String In kolone
              vrednosti.Add(red(c))
            Next
          Else
            sql = "DELETE FROM [" & ime & "]"
          End If
          sql &= " WHERE [" & String.Join("] = ? AND [", kljuc) & "] = ?"
          For Each c As String In kljuc
            vrednosti.Add(red(c, DataRowVersion.Original))
          Next
        Case Else
          Continue For
      End Select
      Jet.Izvrsi(veza, sql, vrednosti, Function(k) k.ExecuteNonQuery())
      red.AcceptChanges()
      n += 1
    Next
    Return n
  End Function
End Class

Public Class OleDbCommandBuilder
  Public Sub New(ByVal adapter As OleDbDataAdapter)
  End Sub
  ''' <summary>Update reads the table's key when it runs.</summary>
  Public Sub RefreshSchema()
  End Sub
End Class

Public Class OleDbError
  Public Message As String
  Public NativeError As Integer
  Public Source As String
  Public SQLState As String
End Class

''' <summary>A failed statement, with SQLite's message.</summary>
Public Class OleDbException
  Inherits Exception
  Public ReadOnly Errors As New List(Of OleDbError)
  Friend Sub New(ByVal poruka As String, ByVal kod As Integer)
    MyBase.New(poruka)
    Errors.Add(New OleDbError With {.Message = poruka, .NativeError = kod, .Source = "Microsoft JET Database Engine", .SQLState = ""})
  End Sub
End Class
