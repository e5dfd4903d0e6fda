Imports System.Data.Common
Imports System.Data.SqlClient

''' <summary>
''' DBADOStatement
''' </summary>
''' <remarks>
''' SELECT문을 실행하기 위하여 SqlCommand/SqlDataReader를 각각 설정하고 실행한다.
''' </remarks>
Public Class DBADOStatement
    Private _Command As SqlCommand

    ''' <summary>
    ''' SetParam으로 지정한 파라메터. ExecuteReader가 명령에 넣는다.
    ''' </summary>
    Public Param As DBParam

    Public Sub New(ByVal cmd As SqlCommand)
        _Command = cmd
    End Sub

    Public Function ExecuteReader() As SqlDataReader
        If Param IsNot Nothing Then
            For Each p As KeyValuePair(Of String, Object) In Param.Param
                _Command.Parameters.AddWithValue(p.Key, If(p.Value, DBNull.Value))
            Next
        End If
        Return _Command.ExecuteReader()
    End Function
End Class
