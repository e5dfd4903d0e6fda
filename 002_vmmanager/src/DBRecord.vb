Imports System.Data.SqlClient

''' <summary>
''' DBRecord
''' DB 테이블의 한 행의 데이타를 저장하고 있는 클래스
''' 데이타는 Dictionary&lt;ColumnName, ColumnValue&gt;의 형태로 저장된다.
''' ColumnName은 항상 소문자로 저장된다.
''' </summary>
''' <remarks>
''' </remarks>
''' 
Public Class DBRecord
    Inherits Dictionary(Of String, Object)
End Class
