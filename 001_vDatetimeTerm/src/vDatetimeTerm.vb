''' <summary>
''' Provides a date-range picker control made of two date pickers and buttons that jump the range to
''' today, the previous or next day, month or year, or the current month or year. Each button
''' handler sets dtStart, then dtEnd, and then calls ChangeDate. ChangeDate writes the range into
''' DateFirst and DateLast as text bounds covering whole days and raises ChangedValue. The two
''' ValueChanged handlers keep the start on or before the end whenever either picker moves. LoadFlag
''' holds back ChangedValue until Load has set the initial current-month range.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(vDatetimeTerm), "vDatetimeTerm.bmp")> _
Public Class vDatetimeTerm

    Event ChangedValue()
    ''' <summary>
    ''' Holds text in the form yyyy-MM-dd HH:mm:ss once ChangeDate has run, so the first ten
    ''' characters are the date part.
    ''' </summary>
    Private hideDateFirst As String
    Private hideDateLast As String

    ''' <summary>
    ''' Stays False during Load's first ChangeDate, so that call raises no event. Load then sets it
    ''' and raises ChangedValue itself, once.
    ''' </summary>
    Private LoadFlag As Boolean = False

    Property DateFirst() As String
        Get
            Return hideDateFirst
        End Get
        Set(value As String)
            hideDateFirst = value
        End Set
    End Property
    Property DateLast() As String
        Get
            Return hideDateLast
        End Get
        Set(value As String)
            hideDateLast = value
        End Set
    End Property
    ReadOnly Property DateFirstShort() As String
        Get
            ' Takes the first ten characters, which is the yyyy-MM-dd date part of the value
            ' ChangeDate wrote.
            Return Microsoft.VisualBasic.Left(hideDateFirst, 10)
        End Get
    End Property
    ReadOnly Property DateLastShort() As String
        Get
            Return Microsoft.VisualBasic.Left(hideDateLast, 10)
        End Get
    End Property

    Private Sub btnToday_Click(sender As Object, e As EventArgs) Handles btnToday.Click
        dtStart.Value = Now()
        dtEnd.Value = Now()
        ChangeDate()
    End Sub

    Private Sub btnPrevDay_Click(sender As Object, e As EventArgs) Handles btnPrevDay.Click
        dtStart.Value = dtStart.Value.AddDays(-1)
        ' Collapses the range to the single new start day. If the start moved past the end,
        ' dtStart_ValueChanged has already pushed the end forward.
        dtEnd.Value = dtStart.Value
        ChangeDate()
    End Sub

    Private Sub btnNextDay_Click(sender As Object, e As EventArgs) Handles btnNextDay.Click
        dtStart.Value = dtStart.Value.AddDays(1)
        dtEnd.Value = dtStart.Value
        ChangeDate()
    End Sub

    Private Sub btnNowMonth_Click(sender As Object, e As EventArgs) Handles btnNowMonth.Click
        dtStart.Value = DateFirstDayOfString(Now().ToShortDateString)
        dtEnd.Value = DateLastDayOfString(Now().ToShortDateString)
        ChangeDate()
    End Sub

    Private Sub btnPrevMonth_Click(sender As Object, e As EventArgs) Handles btnPrevMonth.Click
        dtStart.Value = DateFirstDayOfString(dtStart.Value.AddMonths(-1).ToShortDateString)
        ' Reads the start that was just set, so the end lands in the same month as the new start.
        dtEnd.Value = DateLastDayOfString(dtStart.Value.ToShortDateString)
        ChangeDate()
    End Sub

    Private Sub btnNextMonth_Click(sender As Object, e As EventArgs) Handles btnNextMonth.Click
        dtStart.Value = DateFirstDayOfString(dtStart.Value.AddMonths(1).ToShortDateString)
        dtEnd.Value = DateLastDayOfString(dtStart.Value.ToShortDateString)
        ChangeDate()
    End Sub

    Private Sub btnNowYear_Click(sender As Object, e As EventArgs) Handles btnNowYear.Click
        ' Relies on the short date string starting with the four-digit year. It builds January 1
        ' and December 1 of that year, and the end becomes the last day of December.
        dtStart.Value = DateFirstDayOfString(Mid(Now().ToShortDateString, 1, 4) & "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(Now().ToShortDateString, 1, 4) & "-12-01")
        ChangeDate()
    End Sub

    Private Sub btnPrevYear_Click(sender As Object, e As EventArgs) Handles btnPrevYear.Click
        dtStart.Value = DateFirstDayOfString(Mid(dtStart.Value.AddYears(-1).ToShortDateString, 1, 4) & "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(dtStart.Value.ToShortDateString, 1, 4) & "-12-01")
        ChangeDate()
    End Sub

    Private Sub btnNextYear_Click(sender As Object, e As EventArgs) Handles btnNextYear.Click
        dtStart.Value = DateFirstDayOfString(Mid(dtStart.Value.AddYears(1).ToShortDateString, 1, 4) & "-01-01")
        dtEnd.Value = DateLastDayOfString(Mid(dtStart.Value.ToShortDateString, 1, 4) & "-12-01")
        ChangeDate()
    End Sub

    Private Sub vDatetimeTerm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtStart.Value = DateFirstDayOfString(Now().ToShortDateString)
        dtEnd.Value = DateLastDayOfString(Now().ToShortDateString)
        ChangeDate()
        LoadFlag = True
        If LoadFlag Then RaiseEvent ChangedValue()
    End Sub

    Private Sub ChangeDate()
        ' The start gets midnight and the end gets 23:59:59, so a single-day range still spans the
        ' whole day.
        DateFirst = Format(dtStart.Value, "yyyy-MM-dd 00:00:00")
        DateLast = Format(dtEnd.Value, "yyyy-MM-dd 23:59:59")
        If LoadFlag Then RaiseEvent ChangedValue()
    End Sub

    Private Sub dtStart_ValueChanged(sender As Object, e As EventArgs) Handles dtStart.ValueChanged
        ' Moving the end here fires dtEnd_ValueChanged, whose check is then false, so the two
        ' handlers do not loop.
        If dtStart.Value > dtEnd.Value Then dtEnd.Value = dtStart.Value
    End Sub

    Private Sub dtEnd_ValueChanged(sender As Object, e As EventArgs) Handles dtEnd.ValueChanged
        If dtEnd.Value < dtStart.Value Then dtStart.Value = dtEnd.Value
    End Sub
End Class
