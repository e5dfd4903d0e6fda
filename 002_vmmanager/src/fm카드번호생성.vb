''' <summary>
''' Shows the last stored card number and the next start number, then creates a chosen count of new
''' numbers after it. On load and after each successful batch, chk최종번호 reads the last number through
''' dbfunc_LastRFNumber12 and writes it into the labels. The generate button reads lbl최종생성번호 back as
''' its base, so that label carries the state between calls.
''' </summary>
Public Class fm카드번호생성

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        MyBase.Dispose()
    End Sub

    Private Sub fm카드번호생성_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chk최종번호()
    End Sub

    Private Sub chk최종번호()
        Dim vLastNumber As Integer
        vLastNumber = dbfunc_LastRFNumber12()

        ' A result of -1 means the lookup failed, and disabling the button keeps the click handler
        ' from running CInt on the error text.
        If vLastNumber = -1 Then
            btnGenNumber.Enabled = False
            lbl최종생성번호.Text = "조회오류"
            Exit Sub
        End If

        lbl최종생성번호.Text = vLastNumber
        lbl신규생성시작번호.Text = vLastNumber + 1
    End Sub


    Private Sub btnGenNumber_Click(sender As Object, e As EventArgs) Handles btnGenNumber.Click
        ' The batch end is last plus count, so last 99999990 with count 9 gives 99999999 and is
        ' rejected.
        If udNumber.Value + CInt(lbl최종생성번호.Text) >= 99999999 Then
            lbl처리결과.Text = "최종생성번호 초과(생성실패)"
            lbl처리결과.Visible = True
            Exit Sub
        End If

        If dbfunc_GenRFNumber(CInt(lbl최종생성번호.Text), udNumber.Value + CInt(lbl최종생성번호.Text)) Then
            ' Re-reading the labels makes the next batch start after the numbers just created.
            chk최종번호()
            lbl처리결과.Text = "번호생성 성공"
            lbl처리결과.Visible = True
        End If
    End Sub
End Class
