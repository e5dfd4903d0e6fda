''' <summary>
''' A year-and-month picker control: a numeric up-down holds the year, and a combo box of twelve
''' month entries holds the month as its index plus one. On Load, InitControl fills the combo,
''' selects the current year and month, caches both as strings, sets LoadFlag and raises
''' ChangedValue once. After that, every change to either control refreshes the cache and raises
''' ChangedValue. The Year and Month setters write to the controls, so the cache follows through the
''' change handlers. YearMonth, DateFirst and DateLast read the controls directly.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(vYearMonth), "vYearMonth.bmp")> _
Public Class vYearMonth

    Event ChangedValue()

    Private LoadFlag As Boolean = False
    Private vYear As String
    Private vMonth As String


    ''' <summary>
    ''' (ReadOnly) 날짜 - 시작 '2014-01-01 00:00:00'
    ''' </summary>
    Public ReadOnly Property DateFirst() As String
        Get
            Return modCommonFunc.DateFirstDayOfString(YearMonth & "-01 00:00:00")
        End Get
    End Property

    ''' <summary>
    ''' (ReadOnly) 날짜 - 마지막 '2014-01-31 23:59:59'
    ''' </summary>
    Public ReadOnly Property DateLast() As String
        Get
            Return modCommonFunc.DateLastDayOfString(YearMonth & "-01 23:59:59")
        End Get
    End Property

    Public Property Year() As String
        Get
            Return vYear
        End Get
        Set(ByVal value As String)
            udYear.Value = CInt(value)
        End Set
    End Property

    Public Property Month() As String
        Get
            Return vMonth
        End Get
        Set(ByVal value As String)

            Dim vMonthTmp As String = ""
            Try
                vMonthTmp = value.Trim
                ' Input that is blank, longer than two characters or non-numeric falls back to
                ' "1", and numbers are clamped to 1..12; for example "13" gives "12" and " 7 "
                ' gives index 6.
                If vMonthTmp = "" Or vMonthTmp.Length > 2 Then vMonthTmp = "1"
                If Not IsNumeric(vMonthTmp) Then vMonthTmp = "1"
                If CInt(vMonthTmp) < 1 Then
                    vMonthTmp = "1"
                ElseIf CInt(vMonthTmp) > 12 Then
                    vMonthTmp = "12"
                End If
            Catch ex As Exception

            End Try

            Try
                cbMonth.SelectedIndex = CInt(vMonthTmp) - 1
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public ReadOnly Property YearMonth() As String
        Get
            ' The "0#" format pads the month to two digits, so year 2014 with index 0 gives
            ' "2014-01".
            Return udYear.Value.ToString & "-" & Format(cbMonth.SelectedIndex + 1, "0#")
        End Get
    End Property

    Private Sub vYearMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        InitControl()
    End Sub

    Private Sub InitControl()

        ' Changes made here fire the handlers before LoadFlag is set, so they update the cache but
        ' raise no event.
        udYear.Value = Now.Year

        For i As Integer = 1 To 12
            cbMonth.Items.Add(i & "월")
        Next
        cbMonth.SelectedIndex = Now.Month - 1

        vYear = udYear.Value.ToString
        vMonth = Format(cbMonth.SelectedIndex + 1, "0#")

        LoadFlag = True

        If LoadFlag Then
            RaiseEvent ChangedValue()
        End If

    End Sub

    Private Sub cbMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMonth.SelectedIndexChanged
        vMonth = Format(cbMonth.SelectedIndex + 1, "0#")
        If LoadFlag Then
            RaiseEvent ChangedValue()
        End If
    End Sub

    Private Sub udYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udYear.ValueChanged
        vYear = udYear.Value.ToString
        If LoadFlag Then
            RaiseEvent ChangedValue()
        End If
    End Sub
End Class
