Imports System.Data.Common
Imports System.Data.SqlClient

''' <summary>
''' DBParam
''' </summary>
''' <remarks>
'''  DB로 질의하는 SQL문에서 사용하는 파라메터 정보를 제공하는 역할을 한다.
''' </remarks>
Public Class DBParam
    ''' <summary>
    ''' SQL문에서 사용되는 파라메터를 저장하고 있다.
    ''' </summary>
    ''' <remarks>
    ''' Key = 파라메터 이름
    ''' Value = 파라메터 값
    ''' Key는 항상 대문자로 변환되어 저장된다.
    ''' </remarks>
    Public Param As New Dictionary(Of String, Object)

    ''' <summary>
    ''' 새로운 파라메터와 파라메터 값을 설정한다.
    ''' </summary>
    ''' <param name="Name">파라메터 이름</param>
    ''' <param name="Value">파라메터 값</param>
    ''' <remarks>
    ''' Name은 대문자로 변환되어 저장된다.
    ''' </remarks>
    ''' 
    Public Sub SetValue(ByVal Name As String, ByVal Value As Object)
        ' Upper-casing makes names case-insensitive. SetValue("@id", 1) then SetValue("@ID", 2)
        ' leaves one key "@ID" with value 2. A Nothing name throws.
        Param(Name.ToUpper) = Value
    End Sub

End Class
