Namespace CrystalDecisions.Shared
  Public Class ParameterValues
    Inherits System.Collections.ArrayList
  End Class
  Public Class ParameterDiscreteValue
    Public Value As Object
  End Class
  Public Enum SortFieldType
    RecordSortField
    GroupSortField
  End Enum
  Public Enum SortDirection
    AscendingOrder
    DescendingOrder
  End Enum
End Namespace
Namespace CrystalDecisions.CrystalReports.Engine
  Public Class ReportDocument
    Implements System.IDisposable
    Public RecordSelectionFormula As String
    Public Sub SetParameterValue(name As String, value As Object)
    End Sub
    Public ReadOnly Property DataSourceConnections As System.Collections.Generic.List(Of ConnectionInfo)
    Public ReadOnly Property Database As Database
    Public ReadOnly Property DataDefinition As DataDefinition
    Public Sub Dispose() Implements System.IDisposable.Dispose
    End Sub
  End Class
  Public Class ConnectionInfo
    Public Sub SetConnection(server As String, database As String, integratedSecurity As Boolean)
    End Sub
  End Class
  Public Class Database
    Public ReadOnly Property Tables(name As String) As Table
      Get
        Return Nothing
      End Get
    End Property
  End Class
  Public Class Table
    Public ReadOnly Property Fields(name As String) As DatabaseFieldDefinition
      Get
        Return Nothing
      End Get
    End Property
  End Class
  Public Class DatabaseFieldDefinition
  End Class
  Public Class DataDefinition
    Public ReadOnly Property SortFields As System.Collections.Generic.List(Of SortField)
  End Class
  Public Class SortField
    Public SortType As CrystalDecisions.Shared.SortFieldType
    Public Field As DatabaseFieldDefinition
    Public SortDirection As CrystalDecisions.Shared.SortDirection
  End Class
End Namespace
Namespace CrystalDecisions.Windows.Forms
  Public Class CrystalReportViewer
    Inherits System.Windows.Forms.Control
    Public ActiveViewIndex As Integer
    Public BorderStyle As System.Windows.Forms.BorderStyle
    Public SelectionFormula As String
    Public ViewTimeSelectionFormula As String
    Public DisplayGroupTree As Boolean
    Public ReportSource As Object
    Public Sub PrintReport()
    End Sub
  End Class
End Namespace
