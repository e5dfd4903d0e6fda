' Stands in for System.Data.OleDb with the provider MSOLEDBSQL (Mono 6.8 throws "OleDb is not implemented"):
' the members modDatabase calls, handing on to System.Data.SqlClient. Compiled into vmmanager, so these
' types win over System.Data.dll's for the program's code.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Linq

Namespace Global.System.Data.OleDb

    Public Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        ''' <summary>
        ''' Write-only here, so the builder's Provider, DataSource and PersistSecurityInfo cannot be
        ''' read back as they can on the System.Data.OleDb builder.
        ''' </summary>
        Public WriteOnly Property Provider As String
            Set(value As String)
                Me("Provider") = value
            End Set
        End Property

        Public WriteOnly Property DataSource As String
            Set(value As String)
                Me("Data Source") = value
            End Set
        End Property

        Public WriteOnly Property PersistSecurityInfo As Boolean
            Set(value As Boolean)
                Me("Persist Security Info") = value
            End Set
        End Property
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sql As New SqlConnection

        ''' <summary>OLE DB 연결 문자열. Open할 때 Provider를 빼고 SqlClient 연결 문자열로 넘긴다.</summary>
        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sql.State
            End Get
        End Property

        ''' <summary>
        ''' The Provider keyword is dropped and the rest goes to SqlClient unchanged, so whatever
        ''' provider is named, the connection always goes to SQL Server. A failure here is raised
        ''' with connecting set, so it maps to the server-connection code unless it is a known
        ''' login, key or NULL error.
        ''' </summary>
        Public Sub Open()
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            b.Remove("Provider")
            Sql.ConnectionString = b.ConnectionString
            Try
                Sql.Open()
            Catch ex As SqlException
                Throw New OleDbException(ex, True)
            End Try
        End Sub

        Public Sub Close()
            Sql.Close()
        End Sub

        Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction With {.Sql = Sql.BeginTransaction(isolationLevel)}
        End Function
    End Class

    Public Class OleDbTransaction
        Implements IDisposable
        Friend Sql As SqlTransaction

        Public Sub Commit()
            Sql.Commit()
        End Sub

        Public Sub Rollback()
            Sql.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sql.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Private ReadOnly Sql As New SqlCommand
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction

        Private Function Prepare() As SqlCommand
            Sql.CommandText = CommandText
            Sql.CommandType = CommandType
            Sql.Connection = If(Connection Is Nothing, Nothing, Connection.Sql)
            ' 끝난 트랜잭션은 연결이 없으므로 넘기지 않는다.
            Sql.Transaction = If(Transaction Is Nothing OrElse Transaction.Sql.Connection Is Nothing, Nothing, Transaction.Sql)
            Return Sql
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Try
                Return New OleDbDataReader With {.Sql = Prepare().ExecuteReader()}
            Catch ex As SqlException
                Throw New OleDbException(ex)
            End Try
        End Function

        ''' <summary>첫 결과 집합의 첫 값. 남은 결과를 끝까지 읽어 뒤 문장의 오류도 알린다.</summary>
        Public Function ExecuteScalar() As Object
            Dim v As Object = Nothing
            Try
                Using r = Prepare().ExecuteReader()
                    If r.Read() Then v = r.GetValue(0)
                    Do While r.NextResult()
                    Loop
                End Using
            Catch ex As SqlException
                Throw New OleDbException(ex)
            End Try
            Return v
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Return Prepare().ExecuteNonQuery()
            Catch ex As SqlException
                Throw New OleDbException(ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sql.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Friend Sql As SqlDataReader

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Sql(name)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Sql.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Try
                Return Sql.Read()
            Catch ex As SqlException
                Throw New OleDbException(ex)
            End Try
        End Function

        Public Sub Close()
            Sql.Close()
        End Sub
    End Class

    ''' <summary>
    ''' This stub has no members: unlike the System.Data.OleDb adapter, it cannot fill or update a
    ''' DataSet here.
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits ComponentModel.Component
    End Class

    ''' <summary>
    ''' ErrorCode는 MSOLEDBSQL의 HRESULT: 중복 키 -2147217873, NULL 불가 칼럼에 NULL 또는 문자열 길이 초과 -2147217833,
    ''' 로그인 실패 -2147217843, 서버 연결 실패 -2147467259, 그 밖의 명령 오류 -2147217900.
    ''' </summary>
    Public Class OleDbException
        Inherits DbException

        ' Mono의 SqlException.Message는 오류 문장을 두 번 담으므로 오류마다의 문장을 잇는다.
        Friend Sub New(ByVal ex As SqlException, Optional ByVal connecting As Boolean = False)
            MyBase.New(String.Join(vbLf, ex.Errors.Cast(Of SqlError).Select(Function(e) e.Message)), ErrorCodeOf(ex, connecting))
        End Sub

        Private Shared Function ErrorCodeOf(ByVal ex As SqlException, ByVal connecting As Boolean) As Integer
            Select Case ex.Number
                Case 2627, 2601
                    Return -2147217873
                Case 515, 8152
                    Return -2147217833
                Case 18456
                    Return -2147217843
            End Select
            If connecting OrElse ex.Class >= 20 Then Return -2147467259
            Return -2147217900
        End Function
    End Class

End Namespace
