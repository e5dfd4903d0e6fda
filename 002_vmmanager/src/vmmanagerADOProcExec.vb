Imports System.Data.SqlClient

Partial Public Class vmmanagerADO
    ''' <summary>
    ''' ExecSpNoOut
    ''' </summary>
    ''' <param name="procname"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 결과로 출력되는 데이타셋이 없이 실행만 되는 프로시저를 수행한다.
    ''' 이 프로시저를 사용할 경우 SetDBRecord 함수를 수행하여 파라메터를 먼저 지정해 주어야 한다.
    ''' </remarks>
    Public Function ExecSpNoOut(ByVal procname As String) As Boolean
        ' Exceptions from the connector or the procedure reach the caller. True means
        ' ExecuteNonQuery completed.
        Try
            Me._SPROC = Me.TheDBConnector.GetADOSProc(procname)
            Me._SPROC.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ExecSpTable
    ''' </summary>
    ''' <param name="procname"></param>
    ''' <param name="TableIndex"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 데이타셋을 출력하는 프로시저를 수행하고 그 결과를 ADOTable에 저장한다.
    ''' 이 프로시저를 사용할 경우 SetDBRecord 함수를 수행하여 파라메터를 먼저 지정해 주어야 한다.
    ''' </remarks>
    Public Function ExecSpTable(ByVal procname As String, ByVal TableIndex As Integer) As Boolean
        Try
            Me._SPROC = Me.TheDBConnector.GetADOSProc(procname)
            ' If GetADOTable throws, _ADOtable keeps its previous value, because the assignment
            ' happens only after the call returns.
            Me._ADOtable = TheDBConnector.GetADOTable(_SPROC, TableIndex)
            Return True
        Catch ex As Exception
            Throw ex
            Return False
        End Try
    End Function

End Class
