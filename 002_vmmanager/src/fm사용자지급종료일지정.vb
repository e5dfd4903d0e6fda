''' <summary>
''' A WinForms grid screen that sets the final supply end date for each user and writes it to the
''' database. Loading fills the grid from one of two table-adapter queries, chosen by a checkbox.
''' Apply writes the chosen final month into the visible rows and marks them "적용완료". Undo restores
''' the original end date. Save sends one UPDATE per row marked "적용완료", including rows hidden by a
''' filter. While a loop runs, isWorking blocks closing, and the command panel is disabled because
''' DoEvents lets UI events run mid-loop.
''' </summary>
Public Class fm사용자지급종료일지정
    ''' <summary>
    ''' True only while the apply, undo or save loops run; FormClosing reads it to refuse closing.
    ''' </summary>
    Private isWorking As Boolean = False
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub fm사용자지급종료일지정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        사용자지급종료일지정리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        사용자지급종료일지정리스트TableAdapter.ClearBeforeFill = True
        FillGrid()
    End Sub
    Private Sub FillGrid()
        Try
            ' Clears any user filter first, so the reloaded rows are not hidden by an earlier
            ' filter.
            fgrid사용자지급종료일지정.ClearFilter()

            If chk모두보이기.Checked Then
                사용자지급종료일지정리스트TableAdapter.Fill전체(Me.CARDDB_999DataSet.사용자지급종료일지정리스트)
            Else
                사용자지급종료일지정리스트TableAdapter.Fill종료일미지정(Me.CARDDB_999DataSet.사용자지급종료일지정리스트)
            End If
            ' Rows are numbered after every fill, because the row set can change on each refresh.
            Call GridNumbering(Me.fgrid사용자지급종료일지정)

            Me.fgrid사용자지급종료일지정.AutoResize = True
            Me.fgrid사용자지급종료일지정.AutoSizeCols()
            ' Fixed after AutoSizeCols so the status column stays wide enough for messages such as
            ' "저장성공".
            Me.fgrid사용자지급종료일지정.Cols("처리상태").Width = 200
            df.dLabel_text(lblStatus, "새로고침 성공.")
        Catch ex As Exception
            df.dLabel_text(lblStatus, "새로고침 오류.")
        End Try

    End Sub
    Private Sub btn새로고침_Click(sender As Object, e As EventArgs) Handles btn새로고침.Click
        FillGrid()

    End Sub
    Private Sub btn적용_Click(sender As Object, e As EventArgs) Handles btn적용.Click
        Try
            ' Row 0 is the header row, so a count of 1 means no data rows; every loop below starts
            ' at index 1 for the same reason.
            If Me.fgrid사용자지급종료일지정.Rows.Count <= 1 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Dim nCnt As Integer = 0
        Dim RtnFlag As Boolean = False
        ' Every applied row receives this same value; its first four characters are read as the
        ' year for the ten-year check.
        Dim MaxExpireMonth As String = Me.ym최종지급년월.DateLast
        Dim MaxExpireYear As String = Me.ym최종지급년월.DateLast.Substring(0, 4)

        ' Disabled during the loop, because DoEvents would otherwise let another button start a
        ' second pass.
        Me.pan명령패널.Enabled = False
        Try
            isWorking = True
            For i As Integer = 1 To Me.fgrid사용자지급종료일지정.Rows.Count - 1
                ' Only rows left visible by the grid filter are applied; rows without both a card
                ' supply date and a registration date are left untouched.
                If Me.fgrid사용자지급종료일지정.Rows(i).IsVisible Then
                    If Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "카드지급일")) AndAlso Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "사용자등록일")) Then
                        Try
                            ' Rows that already hold the target value are skipped and keep their
                            ' current status, so they are not counted or re-marked.
                            If Me.fgrid사용자지급종료일지정(i, "지급종료일") = MaxExpireMonth Then
                                GoTo SKIP_CONTINUE
                            End If
                        Catch ex As Exception

                        End Try
                        ' Compares years only. A registration year ten years before the target
                        ' year passes (difference 10); eleven years before fails (11 > 10).
                        If (CInt(MaxExpireYear) - CInt(Format(Me.fgrid사용자지급종료일지정(i, "사용자등록일"), "yyyy"))) > 10 Then
                            MessageBox.Show("최종 지급종료일이 너무 큽니다." + vbCrLf + _
                                            "지정가능한 지급종료일은" + vbCrLf + _
                                            "사용자등록일로부터 10년입니다." + vbCrLf + vbCrLf + _
                                            "지급종료일을 확대하시려면 개발사에 문의하세요.", "지급 종료일 지정오류", _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                            df.dLabel_text(Me.lblStatus, "지급종료일 지정 오류")
                            ' Jumps past the Catch, which ends the whole pass at this row; rows
                            ' already marked stay marked, and no count message is shown.
                            GoTo SKIP_REMARK
                        End If
                        ' A target earlier than either existing date marks the row "오류" and stops
                        ' the loop; earlier rows keep "적용완료".
                        If Me.fgrid사용자지급종료일지정(i, "사용자등록일") > MaxExpireMonth OrElse Me.fgrid사용자지급종료일지정(i, "카드지급일") > MaxExpireMonth Then
                            Me.fgrid사용자지급종료일지정(i, "처리상태") = "오류"
                            df.dLabel_text(lblStatus, i & "번 적용 오류 발생")
                            RtnFlag = True
                            MessageBox.Show("최종지급일이 사용자등록일이나 카드지급일보다 작을 수 없습니다.", "기간오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End If

                        ' Only the grid value changes here; nothing reaches the database until
                        ' Save.
                        Me.fgrid사용자지급종료일지정(i, "지급종료일") = MaxExpireMonth
                        Me.fgrid사용자지급종료일지정(i, "처리상태") = "적용완료"
                        nCnt = nCnt + 1
                        df.dLabel_text(lblStatus, "현재 " & i & " 번  처리중...")
                        Application.DoEvents()
                    End If
                End If
SKIP_CONTINUE:
            Next

            If RtnFlag = False Then
                ' Scrolls to the last row after a clean pass; after an error the view is left at
                ' its current position.
                Me.fgrid사용자지급종료일지정.TopRow = Me.fgrid사용자지급종료일지정.Rows.Count - 1
            End If
            If RtnFlag Then
                df.dLabel_text(lblStatus, nCnt & " 건 적용 완료, 오류에의해 적용작업 중단..")
            Else
                df.dLabel_text(lblStatus, nCnt & " 건 적용 완료.. " & "*참고 : 지급종료일 적용을 해도 적용이 되니 않는 것은 카드가 지급되지 않아서 입니다. 먼저 카드 할당을 하세요.")
            End If
        Catch ex As Exception
            df.dLabel_text(lblStatus, nCnt & " 건 적용 완료, 오류에의해 적용작업 중단..")
            MessageBox.Show(ex.Message)
        End Try
SKIP_REMARK:
        isWorking = False
        Me.pan명령패널.Enabled = True
    End Sub

    Private Sub btn적용취소_Click(sender As Object, e As EventArgs) Handles btn적용취소.Click
        Try

            If Me.fgrid사용자지급종료일지정.Rows.Count <= 1 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        ' Index of the first data row, where the view returns after the loop.
        Dim moveTop = 1
        Me.pan명령패널.Enabled = False
        Try
            isWorking = True
            For i As Integer = 1 To Me.fgrid사용자지급종료일지정.Rows.Count - 1
                If Me.fgrid사용자지급종료일지정.Rows(i).IsVisible Then
                    If Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "카드지급일")) AndAlso Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "사용자등록일")) Then
                        ' A row with no end date keeps it empty; otherwise the "지급종료일원본" value is
                        ' copied back, so every visible eligible row is marked "적용취소" whether or
                        ' not it was applied.
                        If IsDBNull(Me.fgrid사용자지급종료일지정(i, "지급종료일")) Then
                            Me.fgrid사용자지급종료일지정(i, "지급종료일") = DBNull.Value
                            Me.fgrid사용자지급종료일지정(i, "처리상태") = "적용취소"
                            df.dLabel_text(lblStatus, "현재 " & i & " 번  처리중...")
                            Application.DoEvents()
                        Else
                            Me.fgrid사용자지급종료일지정(i, "지급종료일") = Me.fgrid사용자지급종료일지정(i, "지급종료일원본")
                            Me.fgrid사용자지급종료일지정(i, "처리상태") = "적용취소"
                            df.dLabel_text(lblStatus, "현재 " & i & " 번  처리중...")
                            Application.DoEvents()
                        End If
                    End If
                End If
            Next
            Try
                Me.fgrid사용자지급종료일지정.TopRow = moveTop
            Catch ex As Exception
            End Try
            df.dLabel_text(lblStatus, "적용 취소 완료..")
        Catch
        End Try
        isWorking = False
        Me.pan명령패널.Enabled = True
    End Sub

    Private Sub fm사용자지급종료일지정_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is cancelled while a loop is running, since DoEvents lets the close request
        ' arrive mid-loop.
        If isWorking Then
            MessageBox.Show("현재 작업중인 항목이 있습니다. 작업이 끝날때 까지기다리세요.", "작업중 종료 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        Else
            e.Cancel = False
            ' The form is disposed explicitly once closing is allowed.
            Me.Dispose()
        End If
    End Sub

    Private Sub btn저장_Click(sender As Object, e As EventArgs) Handles btn저장.Click
        Try

            If Me.fgrid사용자지급종료일지정.Rows.Count <= 1 Then
                MessageBox.Show("작업할 내용이 없습니다.", "저장 데이터오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        Catch ex As Exception

        End Try
        If MessageBox.Show("" +
                           "처리상태가 '적용완료'가 된 행만 저장됩니다." + vbCrLf +
                           "필터링되어 감춰진 행들도 '적용완료'가 된 행은 저장됩니다." + vbCrLf +
                           "저장된 작업은 취소할 수 없습니다." + vbCrLf + vbCrLf +
                           "저장작업을 시작하시겠습니까?", "저장 안내 및 확인",
                                         MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2
                       ) = DialogResult.Cancel Then
            Exit Sub
        End If


        Dim moveTop = 1
        Dim nCnt As Integer = 0
        Dim RtnFlag As Boolean = False
        Me.pan명령패널.Enabled = False
        Try
            isWorking = True
            ' Unlike apply and undo, this loop does not check IsVisible, so filtered-out rows
            ' marked "적용완료" are saved too, as the dialog warns.
            For i As Integer = 1 To Me.fgrid사용자지급종료일지정.Rows.Count - 1
                If Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "처리상태")) AndAlso Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "지급종료일")) AndAlso Not IsDBNull(Me.fgrid사용자지급종료일지정(i, "처리상태")) Then
                    If Me.fgrid사용자지급종료일지정(i, "처리상태") = "적용완료" Then
                        df.dLabel_text(lblStatus, "현재 " & i & " 번  처리중...")
                        Application.DoEvents()

                        ' The end date is sent as text with a fixed 23:59:59 time, so the stored
                        ' expiry covers the whole last day.
                        If dbfunc_사용자지급종료일지정(Me.fgrid사용자지급종료일지정(i, "USER_ID"), Format(Me.fgrid사용자지급종료일지정(i, "지급종료일"), "yyyy-MM-dd 23:59:59")) Then
                            Me.fgrid사용자지급종료일지정(i, "처리상태") = "저장성공"
                            nCnt = nCnt + 1
                        Else
                            RtnFlag = True
                            MessageBox.Show("지급종료일 저장이 실패하였습니다." + vbCrLf + _
                                                "현재까지 저장된 지급종료일은 시스템에 적용됩니다.", "지급종료일 저장 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Stops at the first failed row; rows saved before it stay in the
                            ' database and show "저장성공".
                            Exit For
                        End If

                    End If
                End If
            Next
            Try
                Me.fgrid사용자지급종료일지정.TopRow = moveTop
            Catch ex As Exception

            End Try
            If RtnFlag Then
                df.dLabel_text(lblStatus, nCnt & " 건 저장 완료, 오류에의해 저장작업 중단..")
            Else
                df.dLabel_text(lblStatus, nCnt & " 건 저장 완료..")
            End If
        Catch ex As Exception
            df.dLabel_text(lblStatus, nCnt & " 건 저장 완료, 오류에의해 저장작업 중단..")
            MessageBox.Show(ex.Message)
        End Try
        isWorking = False
        Me.pan명령패널.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True only when RunQryUpdate returns 0. A return of -1 gives False with no message
    ''' here; any other value or an exception shows a message and gives False.
    ''' </summary>
    Private Function dbfunc_사용자지급종료일지정(USER_ID As Integer, dt지급종료일 As String) As Boolean
        Dim ret As Boolean = False
        Dim sql As String = ""
        sql = MakeSql사용자지급종료일지정(USER_ID, dt지급종료일)
        Try

            Dim rtn As Integer = RunQryUpdate(sql)

            If rtn <> -1 Then
                If rtn = 0 Then
                    ret = True
                Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Builds one UPDATE of RF_USER_INFO keyed by USER_ID. The id is an Integer, so it is
    ''' concatenated directly; single quotes in the date text are doubled before it is placed in a
    ''' literal. If building fails, the function returns an empty string.
    ''' </summary>
    Private Function MakeSql사용자지급종료일지정(USER_ID As Integer, USER_EXPIRE_DATE As String) As String

        Dim sql As String = ""
        Dim Rtn As String = ""
        Try

            sql &= "DECLARE @USER_ID            INT                                 " + vbCrLf
            ' A DATETIME variable keeps the end-of-day time of the text it is given.
            sql &= "DECLARE @USER_EXPIRE_DATE   DATETIME                            " + vbCrLf

            sql &= "SET  @USER_ID              =    " & USER_ID & "                 " + vbCrLf
            sql &= "Set  @USER_EXPIRE_DATE     =    '" & Replace(USER_EXPIRE_DATE, "'", "''") & "'      " + vbCrLf

            sql &= "-- 변수 선언 끝                                                 " + vbCrLf
            sql &= "UPDATE [RF_USER_INFO]                                           " + vbCrLf
            sql &= "SET                                                             " + vbCrLf
            sql &= "      USER_EXPIRE_DATE  = @USER_EXPIRE_DATE                     " + vbCrLf
            sql &= "WHERE                                                           " + vbCrLf
            sql &= "      USER_ID           = @USER_ID                              " + vbCrLf
            sql &= "/* --================================================ */        " + vbCrLf

            Rtn = sql
        Catch ex As Exception
            Rtn = ""
        End Try
        Return Rtn
    End Function
End Class
