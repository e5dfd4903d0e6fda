Imports System.Data.Common
Imports System.Data.SqlClient

''' <summary>
''' DBADOStatement
''' </summary>
''' <remarks>
''' SELECT문을 실행하기 위하여 SqlCommand/SqlDataReader를 각각 설정하고 실행한다.
''' </remarks>
Public Class DBADOStatement
End Class
