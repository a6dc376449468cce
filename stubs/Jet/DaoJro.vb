' Stand-in for DAO 3.6 and JRO (Jet Replication Objects): CompactDatabase on the SQLite files of the Jet stand-in.
Imports System.Runtime.InteropServices

Namespace DAO
  <ProgId("DAO.DBEngine.36")>
  Public Class DBEngine
    ''' <summary>Writes the compacted copy of the database stara (a path) to nova.</summary>
    Public Sub CompactDatabase(ByVal stara As String, ByVal nova As String)
      Jet.Sazmi(stara, nova)
    End Sub
  End Class
End Namespace

Namespace JRO
  <ProgId("JRO.JetEngine")>
  Public Class JetEngine
    ''' <summary>As DAO's, with Jet connection strings for the two databases.</summary>
    Public Sub CompactDatabase(ByVal stara As String, ByVal nova As String)
      Jet.Sazmi(stara, nova)
    End Sub
  End Class
End Namespace
