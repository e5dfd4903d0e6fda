Imports vDatetimeTerm

''' <summary>
''' Tests for the date-range controls of the vDatetimeTerm library, each shown in a plain form.
''' </summary>
Public Class LibraryTests
    ''' <summary>
    ''' Showing the form and pumping messages lets the control's load code run; the tests expect one
    ''' ChangedValue by that point.
    ''' </summary>
    Private Shared Function Host(ctl As Control) As Form
        Dim f As New Form
        f.Controls.Add(ctl)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Click(ctl As Control, name As String)
        ' Searches nested controls and clicks the first button with that name.
        CType(ctl.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    Private Shared Function MonthLast(d As Date) As String
        ' The month's last moment as text; for February 2024 this is "2024-02-29 23:59:59".
        Return Format(New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month)), "yyyy-MM-dd") & " 23:59:59"
    End Function

    <Fact>
    Public Sub PeriodButtonsGiveTheirPeriodAndRaiseChangedValue()
        Dim t As New vDatetimeTerm.vDatetimeTerm
        Dim raised As Integer = 0
        AddHandler t.ChangedValue, Sub() raised += 1
        Using f = Host(t)
            Dim n = Now.Date
            ' The one raise comes from the control loading, and it starts on the current month.
            Assert.Equal(1, raised)
            Assert.Equal(Format(n, "yyyy-MM") & "-01 00:00:00", t.DateFirst)
            Assert.Equal(MonthLast(n), t.DateLast)

            Click(t, "btnToday")
            Assert.Equal(Format(n, "yyyy-MM-dd 00:00:00"), t.DateFirst)
            Assert.Equal(Format(n, "yyyy-MM-dd 23:59:59"), t.DateLast)
            ' Yesterday counted from today.
            Click(t, "btnPrevDay")
            Assert.Equal(Format(n.AddDays(-1), "yyyy-MM-dd"), t.DateFirstShort)
            Assert.Equal(Format(n.AddDays(-1), "yyyy-MM-dd"), t.DateLastShort)
            ' Two steps forward from yesterday land on tomorrow.
            Click(t, "btnNextDay")
            Click(t, "btnNextDay")
            Assert.Equal(Format(n.AddDays(1), "yyyy-MM-dd 00:00:00"), t.DateFirst)
            Assert.Equal(Format(n.AddDays(1), "yyyy-MM-dd 23:59:59"), t.DateLast)

            Click(t, "btnNowMonth")
            Assert.Equal(Format(n, "yyyy-MM") & "-01 00:00:00", t.DateFirst)
            Click(t, "btnPrevMonth")
            ' Only the year and month of pm are used, so AddMonths clamping the day does not
            ' matter.
            Dim pm = n.AddMonths(-1)
            Assert.Equal(Format(pm, "yyyy-MM") & "-01 00:00:00", t.DateFirst)
            Assert.Equal(MonthLast(pm), t.DateLast)
            Click(t, "btnNextMonth")
            Click(t, "btnNextMonth")
            Dim nm = n.AddMonths(1)
            Assert.Equal(Format(nm, "yyyy-MM") & "-01 00:00:00", t.DateFirst)
            Assert.Equal(MonthLast(nm), t.DateLast)

            Click(t, "btnNowYear")
            Assert.Equal(n.Year & "-01-01 00:00:00", t.DateFirst)
            Assert.Equal(n.Year & "-12-31 23:59:59", t.DateLast)
            Click(t, "btnPrevYear")
            ' Arithmetic binds tighter than &, so n.Year - 1 is computed before it is joined to
            ' the text.
            Assert.Equal(n.Year - 1 & "-01-01 00:00:00", t.DateFirst)
            Assert.Equal(n.Year - 1 & "-12-31 23:59:59", t.DateLast)
            Click(t, "btnNextYear")
            Click(t, "btnNextYear")
            Assert.Equal(n.Year + 1 & "-01-01 00:00:00", t.DateFirst)
            Assert.Equal(n.Year + 1 & "-12-31 23:59:59", t.DateLast)
            ' 13 raises: one from loading plus one for each of the 12 clicks above.
            Assert.Equal(13, raised)
        End Using
    End Sub

    <Fact>
    Public Sub YearMonthGivesTheMonthsFirstAndLastMoment()
        Dim ym As New vYearMonth
        Dim raised As Integer = 0
        AddHandler ym.ChangedValue, Sub() raised += 1
        Using f = Host(ym)
            ' Loading raises ChangedValue once before any property is set.
            Assert.Equal(1, raised)
            ym.Year = "2024"
            ym.Month = "2"
            ' The month is set as "2" but YearMonth reports it zero-padded.
            Assert.Equal("2024-02", ym.YearMonth)
            Assert.Equal("2024-02-01 00:00:00", ym.DateFirst)
            ' 2024 is a leap year, so February ends on the 29th; in 2023 it ends on the 28th.
            Assert.Equal("2024-02-29 23:59:59", ym.DateLast)
            ym.Year = "2023"
            Assert.Equal("2023-02-28 23:59:59", ym.DateLast)
            ym.Month = "12"
            Assert.Equal("2023-12-01 00:00:00", ym.DateFirst)
            Assert.Equal("2023-12-31 23:59:59", ym.DateLast)
            Assert.Equal("12", ym.Month)
            ' Only a lower bound is checked, because each of the four property changes raises at
            ' least once.
            Assert.True(raised >= 4)
        End Using
    End Sub

    <Fact>
    Public Sub YearMonthClampsTheMonth()
        Dim ym As New vYearMonth
        Using f = Host(ym)
            ' The test expects "13" to become "12", while "0", non-numeric text and "123" all come
            ' back as "01".
            ym.Month = "13"
            Assert.Equal("12", ym.Month)
            ym.Month = "0"
            Assert.Equal("01", ym.Month)
            ym.Month = "7"
            ym.Month = "abc"
            Assert.Equal("01", ym.Month)
            ym.Month = "7"
            ym.Month = "123"
            Assert.Equal("01", ym.Month)
        End Using
    End Sub
End Class
