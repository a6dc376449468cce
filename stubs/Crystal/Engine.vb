' Stand-in for the Crystal Reports engine (CrystalDecisions.Shared, CrystalDecisions.CrystalReports.Engine): no renderer;
' a report reads its table through the Jet stand-in and lays the rows out as plain text (README.md).
Namespace CrystalDecisions.Shared
  Public Class ParameterValues
    Inherits System.Collections.ArrayList
  End Class
  Public Class ParameterDiscreteValue
    Public Value As Object
  End Class
  Public Enum SortFieldType
    RecordSortField
  End Enum
  Public Enum SortDirection
    AscendingOrder
  End Enum
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
  ''' <summary>A report. The designer's class (rptX) names its table (or the query that joins its tables),
  ''' the fields it shows once above the rows (from the first row kept), the fields of the rows, the rows
  ''' its details section shows (a DataTable.Select expression) and its sort fields.</summary>
  Public Class ReportDocument
    Implements IDisposable
    Protected TableName As String
    Protected Query As String
    Protected HeaderNames As String() = {}
    Protected FieldNames As String() = {}
    Protected DetailRows As String = ""
    Public RecordSelectionFormula As String = ""
    Public ReadOnly Property DataSourceConnections As New List(Of ConnectionInfo) From {New ConnectionInfo}
    Public ReadOnly Property Database As New Database
    Public ReadOnly Property DataDefinition As New DataDefinition
    Private ReadOnly Parameters As New Dictionary(Of String, String)

    ' One condition as the program writes it: {T.F}=number, date({T.F})=#date#, {T.F} = 'text'.
    Private Shared ReadOnly Condition As New Regex(
      "(date\()?\{\w+\.(\w+)\}\)?\s*=\s*(#[^#]*#|'(?:[^']|'')*'|-?[\d.]+)", RegexOptions.IgnoreCase)

    Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
      Dim values As New List(Of String)
      ' Only a ParameterValues collection is accepted here, and its values are joined with commas;
      ' the real SetParameterValue also takes a plain value.
      For Each v As CrystalDecisions.Shared.ParameterDiscreteValue In CType(value, CrystalDecisions.Shared.ParameterValues)
        values.Add(CStr(v.Value))
      Next
      Parameters(name) = String.Join(", ", values)
    End Sub

    ''' <summary>The report as the viewer shows it: its name, the parameters, then the rows.</summary>
    Friend Function ToText() As String
      Dim table As New DataTable
      Dim cn As New OleDbConnection
      cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataSourceConnections(0).DatabaseName
      cn.Open()
      Call New OleDbDataAdapter(If(Query, "SELECT * FROM " & TableName), cn).Fill(table)
      cn.Close()
      cn.Dispose()

      Dim conditions = Condition.Matches(RecordSelectionFormula)
      ' Only equality conditions joined by 'and' are understood here, and anything else throws;
      ' the real engine evaluates the full Crystal formula language.
      If Regex.Replace(Condition.Replace(RecordSelectionFormula, ""), "\band\b|\s", "", RegexOptions.IgnoreCase) <> "" Then
        Throw New Exception("Error in formula: " & RecordSelectionFormula)
      End If
      Dim sort As New List(Of String)
      For Each f As SortField In DataDefinition.SortFields
        If f.Field IsNot Nothing Then sort.Add(f.Field.Name)
      Next

      Dim lines As New List(Of String()) From {FieldNames}
      Dim header As DataRow = Nothing
      For Each row As DataRow In table.Select(DetailRows, String.Join(", ", sort))
        If Not Keeps(row, conditions) Then Continue For
        If header Is Nothing Then header = row
        lines.Add(Array.ConvertAll(FieldNames, Function(f) Cell(row(f))))
      Next
      Dim text As New System.Text.StringBuilder(Me.GetType().Name & vbCrLf)
      For Each p In Parameters
        text.Append(p.Key & ": " & p.Value & vbCrLf)
      Next
      For Each f In If(header Is Nothing, {}, HeaderNames)
        text.Append(f & ": " & Cell(header(f)) & vbCrLf)
      Next
      Dim widths(FieldNames.Length - 1) As Integer
      Dim number = Array.ConvertAll(FieldNames, Function(f) Type.GetTypeCode(table.Columns(f).DataType) >= TypeCode.SByte AndAlso Type.GetTypeCode(table.Columns(f).DataType) <= TypeCode.Decimal)
      For Each line In lines
        For i = 0 To FieldNames.Length - 1
          widths(i) = Math.Max(widths(i), line(i).Length)
        Next
      Next
      For Each line In lines
        text.Append(vbCrLf)
        For i = 0 To FieldNames.Length - 1
          text.Append(If(number(i), line(i).PadLeft(widths(i)), line(i).PadRight(widths(i))) & "  ")
        Next
      Next
      Return text.ToString()
    End Function

    Private Shared Function Keeps(ByVal row As DataRow, ByVal conditions As MatchCollection) As Boolean
      For Each c As Match In conditions
        Dim value = row(c.Groups(2).Value)
        Dim literal = c.Groups(3).Value
        If IsDBNull(value) Then Return False
        If literal.StartsWith("#") Then
          If c.Groups(1).Success Then value = CDate(value).Date
          If CDate(value) <> CDate(literal.Trim("#"c)) Then Return False
        ElseIf literal.StartsWith("'") Then
          If CStr(value) <> literal.Substring(1, literal.Length - 2).Replace("''", "'") Then Return False
        ElseIf CDbl(value) <> Val(literal) Then
          Return False
        End If
      Next
      Return True
    End Function

    Private Shared Function Cell(ByVal value As Object) As String
      If TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Single Then Return Format(value, "#,##0.00")
      If TypeOf value Is Date Then Return CDate(value).ToShortDateString()
      Return value.ToString()
    End Function

    ''' <summary>
    ''' Frees nothing here; the real ReportDocument releases its loaded report on Dispose.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
  End Class
  Public Class ConnectionInfo
    Friend DatabaseName As String
    Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal integratedSecurity As Boolean)
      ' Server and integratedSecurity are ignored here, while the real ConnectionInfo keeps them.
      DatabaseName = database
    End Sub
  End Class
  Public Class Database
    Public ReadOnly Property Tables(ByVal name As String) As Table
      Get
        ' Any name gives a new table here; the real Tables collection looks the name up.
        Return New Table
      End Get
    End Property
  End Class
  Public Class Table
    Public ReadOnly Property Fields(ByVal name As String) As DatabaseFieldDefinition
      Get
        Return New DatabaseFieldDefinition With {.Name = name}
      End Get
    End Property
  End Class
  Public Class DatabaseFieldDefinition
    Public Name As String
  End Class
  Public Class DataDefinition
    Public ReadOnly Property SortFields As New List(Of SortField)
  End Class
  Public Class SortField
    Public SortType As CrystalDecisions.Shared.SortFieldType
    Public Field As DatabaseFieldDefinition
    Public SortDirection As CrystalDecisions.Shared.SortDirection
  End Class
End Namespace
