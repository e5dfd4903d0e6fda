''' <summary>
''' Picks a month: accepting resets the shared ReciveValue variables, fills them from ym's first and
''' last dates, year-month, year and month, and returns OK, while exit only resets them.
''' </summary>
Public Class fm년월선택

    Private Sub btnAccept_Click(sender As System.Object, e As System.EventArgs) Handles btnAccept.Click
        Call InitReciveValue()  'reciveval변수에 공통으로 사용할값 할당

        ReciveValue1 = ym.DateFirst  '달의 시작일자
        ReciveValue2 = ym.DateLast
        ReciveValue3 = ym.YearMonth
        ReciveValue4 = ym.Year  '년
        ReciveValue5 = ym.Month  '월
        Me.DialogResult = DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Clears the shared values without setting DialogResult here.
        Call InitReciveValue()
    End Sub
End Class
