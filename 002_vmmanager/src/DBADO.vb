Imports System.Data.SqlClient

''' <summary>
''' DBADO
''' </summary>
''' <remarks>
''' DBReadADO의 기반 클래스. 파라메터, SELECT문 실행기, DataReader와 읽은 한 행을 가진다.
''' </remarks>
Public Class DBADO
    Inherits DBBase

    Protected _DBParam As New DBParam
    Protected _ADODataReader As SqlDataReader
    Private _Statement As DBADOStatement

    ''' <summary>
    ''' GetData로 읽은 한 행. 컬럼 이름은 소문자이다. 더 읽을 행이 없으면 Nothing.
    ''' </summary>
    Public RowData As DBRecord

    ''' <summary>
    ''' SELECT문 실행기. 설정될 때 SetParam으로 지정한 파라메터를 넘겨 받는다.
    ''' </summary>
    Protected Property _ADOStatement As DBADOStatement
        Get
            Return _Statement
        End Get
        Set(value As DBADOStatement)
            _Statement = value
            _Statement.Param = _DBParam
        End Set
    End Property
End Class
