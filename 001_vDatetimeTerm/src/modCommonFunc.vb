Module modCommonFunc
    ''' <summary>
    ''' 'yyyy-MM'으로 시작하는 날짜 문자열의 그 달 첫 시각 'yyyy-MM-01 00:00:00'
    ''' </summary>
    Public Function DateFirstDayOfString(ByVal sDate As String) As String
        Return Left(sDate, 7) & "-01 00:00:00"
    End Function

    ''' <summary>
    ''' 'yyyy-MM'으로 시작하는 날짜 문자열의 그 달 마지막 시각 'yyyy-MM-(말일) 23:59:59'
    ''' </summary>
    Public Function DateLastDayOfString(ByVal sDate As String) As String
        Dim d As Date = DateSerial(CInt(Left(sDate, 4)), CInt(Mid(sDate, 6, 2)) + 1, 0)
        Return Format(d, "yyyy-MM-dd") & " 23:59:59"
    End Function
End Module
