Imports System.Data.SqlClient

''' <summary>
''' DBRead
''' </summary>
''' <remarks>
''' DBRead는 데이타 조회 SQL문을 수행하기 위한 클래스이다.
''' </remarks>
Public Class DBReadADO
    Inherits DBADO
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' SELECT 문을 사용하여 질의하기 전에 사용할 파라메터를 설정한다.
    ''' </summary>
    ''' <param name="name">파라메터 이름</param>
    ''' <param name="value">파라메터 값</param>
    ''' <remarks>
    ''' 이 메소드는 반드시 GetViaSql로 데이타를 읽기 전에 사용되어야 한다.
    ''' </remarks>
    ''' 

    ''' <summary>
    ''' 질의문에서 사용할 파라메터를 설정한다.
    ''' </summary>
    ''' <param name="sParamName"></param>
    ''' <param name="vParamValue"></param>
    ''' <remarks></remarks>
    Public Sub SetParam(ByVal sParamName As String, ByVal vParamValue As Object)
        ' DBParam upper-cases names, so "@id" and "@ID" set the same parameter, and a later call
        ' overwrites the earlier value.
        _DBParam.SetValue(sParamName, vParamValue)
    End Sub

    ''' <summary>
    ''' GetViaSql
    ''' </summary>
    ''' <param name="sSQL"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' GetViaSql로 읽은 데이타는 Open/Close와 상관없이 순방향으로만 읽혀진다.
    ''' SELECT문을 이용하여 데이타를 읽는다.
    ''' 사용되는 파라메터는 SetParam으로 설정이 되어 있어야 한다.
    ''' 단, 인수가 0개인 함수는 파라메터 및 파라메터 값이 없이도 수행이 가능하다 
    ''' </remarks>
    Public Function GetViaSql(ByVal sSQL As String) As Boolean
        Try
            _ADOStatement = TheDBConnector.GetADOStatement(sSQL)
            _ADODataReader = _ADOStatement.ExecuteReader()

            ' Returns True whenever the reader is open, even for a query with no rows; rows are
            ' fetched one at a time with GetData.
            Return Not _ADODataReader.IsClosed
        Catch ex As Exception
            Throw ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' DBRead로부터 한 행을 읽어 온다.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' GetData를 호출하는 함수는 GetViaSql를 먼저 호출하여야 한다.
    ''' 한 번에 한 행씩 데이타를 읽어서 RowData에 저장한다.
    ''' 더 읽을 데이타가 없는 경우 EOF 값을 설정하고 RowData는 Nothing이 된다.
    ''' </remarks>
    ''' 
    Public Function GetData() As Boolean
        If _ADODataReader Is Nothing Then
            Return False
        End If

        If _ADODataReader.IsClosed Then
            Return False
        End If

        ' Closing at the end makes every later GetData call return False until GetViaSql opens a
        ' new reader.
        If Not _ADODataReader.Read Then
            _ADODataReader.Close()
            RowData = Nothing
            Return False
        End If

        RowData = New DBRecord
        For i As Integer = 0 To _ADODataReader.FieldCount - 1
            RowData(_ADODataReader.GetName(i).ToLower) = _ADODataReader.GetValue(i)
        Next
        Return True
    End Function

End Class
