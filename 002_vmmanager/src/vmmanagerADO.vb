Imports System.Data.SqlClient

''' <summary>
''' vmmanagerADO
''' </summary>
''' <remarks>
''' 프로시저를 실행하는 클래스. ExecSpTable의 결과는 ADOTable로 읽는다.
''' </remarks>
Partial Public Class vmmanagerADO
    Inherits DBBase

    Private _Command As New SqlCommand
    Protected _ADOtable As DataTable

    ''' <summary>
    ''' 프로시저 명령. 새 명령이 설정되면 그 전에 SetParam으로 넣은 파라메터를 옮겨 받는다.
    ''' </summary>
    Protected Property _SPROC As SqlCommand
        Get
            Return _Command
        End Get
        Set(value As SqlCommand)
            Do While _Command.Parameters.Count > 0
                Dim param As SqlParameter = _Command.Parameters(0)
                _Command.Parameters.RemoveAt(0)
                value.Parameters.Add(param)
            Loop
            _Command = value
        End Set
    End Property

    Public ReadOnly Property ADOTable() As DataTable
        Get
            Return _ADOtable
        End Get
    End Property
End Class
