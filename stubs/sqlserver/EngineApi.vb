' Stands in for SQL Server's engine as the TDS layer of the sqlserver stand-in sees it (the fixed
' interface of sqlinterface.md); the T-SQL work is done by Eng (Engine*.vb) over SQLite.
Public Class SqlParam
    Public Name As String
    Public TypeName As String
    Public Value As Object
End Class

Public Class SqlColumn
    Public Name As String
    Public TypeName As String
    Public MaxLength As Integer
    Public Precision As Byte
    Public Scale As Byte
End Class

Public Class SqlResultSet
    Public Columns As New List(Of SqlColumn)
    Public Rows As New List(Of Object())
End Class

Public Class SqlMessage
    Public IsError As Boolean
    Public Number As Integer
    Public State As Byte = 1
    Public Severity As Byte
    Public Text As String
    Public LineNumber As Integer
End Class

Public Class SqlDone
    Public HasCount As Boolean
    Public RowCount As Long
End Class

Public Class SqlSession
    Private ReadOnly E As Eng

    Public Sub New(dataFolder As String, schemaScript As String, catalog As String)
        E = New Eng(dataFolder, schemaScript, catalog)
    End Sub
    Public ReadOnly Property Catalog As String
        Get
            Return E.CatalogName
        End Get
    End Property
    Public Function Execute(sql As String, params As List(Of SqlParam)) As List(Of Object)
        Return E.Execute(sql, params)
    End Function
    Public Function ExecProc(name As String, params As List(Of SqlParam)) As List(Of Object)
        Return E.ExecProc(name, params)
    End Function
    Public Sub BeginTransaction()
        E.BeginTran()
    End Sub
    Public Sub CommitTransaction()
        E.CommitTran()
    End Sub
    Public Sub RollbackTransaction()
        E.RollbackTran()
    End Sub
    Public ReadOnly Property InTransaction As Boolean
        Get
            Return E.TranCount > 0
        End Get
    End Property
    Public Sub Reset()
        E.Reset()
    End Sub
    Public Sub Close()
        E.Close()
    End Sub
End Class
