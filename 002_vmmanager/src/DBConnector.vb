Imports System.Data.SqlClient

''' <summary>
''' DBConnector
''' </summary>
''' <remarks>
''' 프로그램의 연결 설정(SqlConnectString)으로 DB에 연결하고 SQL문/프로시저를 실행할 명령을 만든다.
''' 명령을 만들 때 연결되어 있지 않으면 먼저 연결한다.
''' </remarks>
Public Class DBConnector
    Private _Connection As New SqlConnection

    Public Sub Connect()
        If _Connection.State = ConnectionState.Open Then Exit Sub
        _Connection.ConnectionString = SqlConnectString.ConnectionString
        _Connection.Open()
    End Sub

    Public Sub Close()
        _Connection.Close()
    End Sub

    ''' <summary>
    ''' SELECT문을 실행할 DBADOStatement를 만든다.
    ''' </summary>
    Public Function GetADOStatement(ByVal sSQL As String) As DBADOStatement
        Connect()
        Return New DBADOStatement(New SqlCommand(sSQL, _Connection))
    End Function

    ''' <summary>
    ''' 프로시저를 실행할 명령을 만든다.
    ''' </summary>
    Public Function GetADOSProc(ByVal procname As String) As SqlCommand
        Connect()
        Return New SqlCommand(procname, _Connection) With {.CommandType = CommandType.StoredProcedure}
    End Function

    ''' <summary>
    ''' 프로시저를 실행하여 결과 데이타셋 중 TableIndex번째 테이블을 돌려준다.
    ''' </summary>
    Public Function GetADOTable(ByVal sproc As SqlCommand, ByVal TableIndex As Integer) As DataTable
        Dim ds As New DataSet
        Using adapter As New SqlDataAdapter(sproc)
            adapter.Fill(ds)
        End Using
        Return ds.Tables(TableIndex)
    End Function
End Class
