' Stand-in for the Jet OLE DB provider (see README.md): compile shell, filled by the SQLite work.
Public Class OleDbConnection
  Implements System.IDisposable
  Public Property ConnectionString As String
  Public Sub Open()
  End Sub
  Public Sub Close()
  End Sub
  Public Sub Dispose() Implements System.IDisposable.Dispose
  End Sub
  Public Function GetSchema(collection As String, restrictions As String()) As System.Data.DataTable
    Return New System.Data.DataTable()
  End Function
End Class
Public Class OleDbParameterCollection
  Inherits System.Collections.ArrayList
  Public Function AddWithValue(name As String, value As Object) As Object
    Add(value)
    Return value
  End Function
End Class
Public Class OleDbCommand
  Implements System.IDisposable
  Public Property CommandText As String
  Public Property CommandType As System.Data.CommandType
  Public Property Connection As OleDbConnection
  Public ReadOnly Property Parameters As New OleDbParameterCollection
  Public Function ExecuteNonQuery() As Integer
    Return 0
  End Function
  Public Function ExecuteReader(behavior As System.Data.CommandBehavior) As OleDbDataReader
    Return New OleDbDataReader()
  End Function
  Public Sub Dispose() Implements System.IDisposable.Dispose
  End Sub
End Class
Public Class OleDbDataReader
  Public Function GetSchemaTable() As System.Data.DataTable
    Return New System.Data.DataTable()
  End Function
  Public Sub Close()
  End Sub
End Class
Public Class OleDbDataAdapter
  Public Property SelectCommand As New OleDbCommand
  Public Sub New(sql As String, connection As OleDbConnection)
  End Sub
  Public Function Fill(table As System.Data.DataTable) As Integer
    Return 0
  End Function
  Public Function Update(table As System.Data.DataTable) As Integer
    Return 0
  End Function
End Class
Public Class OleDbCommandBuilder
  Public Sub New(adapter As OleDbDataAdapter)
  End Sub
  Public Sub RefreshSchema()
  End Sub
End Class
Public Class OleDbError
  Public Message As String
  Public NativeError As Integer
  Public Source As String
  Public SQLState As String
End Class
Public Class OleDbException
  Inherits System.Exception
  Public ReadOnly Errors As New System.Collections.Generic.List(Of OleDbError)
End Class
