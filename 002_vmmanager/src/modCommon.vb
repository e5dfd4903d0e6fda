''' <summary>
''' Holds the shared connection string and helpers that turn a year-month string into month range
''' bounds.
''' </summary>
Module modCommon
    Public DbConnectString As String = "Data Source=localhost;Initial Catalog=CARDDB_999;Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connect Timeout=5"


    Public Function DateFirstDayOfString(vdt As String) As String
        Dim rtn As String = "1900-01-01 00:00:01"
        Try
            ' Keeps the first seven characters, the year and month, and appends day 01 and a start
            ' time.
            rtn = Left(vdt, 7) + "-01 00:00:01"
        Catch ex As Exception

        End Try
        Return rtn
    End Function

    Public Function DateLastDayOfString(vdt As String) As String
        ' This conversion sits outside the Try, so unparsable input throws instead of returning
        ' the fallback.
        Dim iCal As DateTime = (vdt + "-01")
        Dim rtn As String = "1900-01-01 23:59:59"
        Try
            Dim oCal As DateTime = DateAdd(DateInterval.Month, 1, iCal)

            ' Adding a month and stepping back one day from the first of that month gives the last
            ' day of the input month, such as day 28 for February in a non-leap year.
            oCal = DateAdd(DateInterval.Day, -1, CDate(oCal.ToString("yyyy-MM-01")))
            rtn = oCal.ToShortDateString + " 23:59:59"
        Catch ex As Exception

        End Try
        Return rtn
    End Function

    Public Function YearMonthNextYearMonth(vYearMonth As String) As String
        Dim iCal As DateTime = (vYearMonth + "-01")
        Dim rtn As String = "1900-01"
        Try
            ' Left turns the Date back into text in the current culture's format, so the first
            ' seven characters are the year and month only under a year-first format.
            rtn = Left(CDate(DateAdd(DateInterval.Month, 1, iCal).ToString("yyyy-MM-dd")), 7)
        Catch ex As Exception

        End Try
        Return rtn
    End Function
End Module
