''' <summary>
''' Dialog that lets the logged-in user change their password. Save runs InputDataOK first and calls
''' SavePassword only if every check passes. On success it reports the change and closes the form
''' through the Cancel button. The code shares uid, the login ID that is shown and used to pick the
''' database row, and ups, the current password that the checks compare against and that a
''' successful save replaces.
''' </summary>
Public Class fmChangePassword

    Private Sub fmChangePassword_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        lblCurrentID.Text = uid

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If InputDataOK() Then
            If SavePassword() Then
                MessageBox.Show("비밀번호가 변경되었습니다." + vbCrLf + vbCrLf + "다음 로그인부터 적용됩니다.", "비밀번호 변경 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reuses the Cancel handler so the form is disposed in one place.
                btnCancel.PerformClick()
            End If
        End If
    End Sub

    Private Function InputDataOK() As Boolean

        Dim RtnValue As Boolean = False

        ' Trimmed text is written back into the boxes, so " abcd " is validated and saved as
        ' "abcd".
        txtCurrentPass.Text = Trim(txtCurrentPass.Text)
        txtChangePass1.Text = Trim(txtChangePass1.Text)
        txtChangePass2.Text = Trim(txtChangePass2.Text)

        ' Checks run in order and the first failure wins, showing its message and focusing that
        ' box. Empty boxes are caught first, then length, then the current password, then the
        ' match.
        If txtCurrentPass.Text = "" Then
            MessageBox.Show("비밀번호가 입력되지 않았습니다.")
            txtCurrentPass.Focus()

        ElseIf txtChangePass1.Text = "" Then
            MessageBox.Show("비밀번호가 입력되지 않았습니다.")
            txtChangePass1.Focus()

        ElseIf txtChangePass2.Text = "" Then
            MessageBox.Show("비밀번호가 입력되지 않았습니다.")
            txtChangePass2.Focus()

        ElseIf txtChangePass1.TextLength < 4 Then
            MessageBox.Show("비밀번호는 최소 4자 이상입니다.")
            txtChangePass1.Focus()

        ElseIf txtChangePass2.TextLength < 4 Then
            MessageBox.Show("비밀번호는 최소 4자 이상입니다.")
            txtChangePass2.Focus()

        ElseIf txtCurrentPass.Text <> ups Then
            MessageBox.Show("현재 비밀번호가 틀렸습니다.")
            txtCurrentPass.Focus()

        ElseIf txtChangePass1.Text <> txtChangePass2.Text Then
            MessageBox.Show("변경할 비밀번호가 서로 다릅니다.")
            txtChangePass1.Focus()

        Else
            RtnValue = True
        End If

        Return RtnValue

    End Function

    Private Function SavePassword() As Boolean

        Dim RtnValue As Boolean = False
        Dim qry As String = ""

        qry += "UPDATE RF_EMP_INFO_OFFICE                                     " + vbCrLf
        qry += "    SET                                                       " + vbCrLf
        ' The stored value is the PasswordHash result, not the typed text.
        qry += "         LOGIN_PASS          = '" + PasswordHash(txtChangePass1.Text) + "'  " + vbCrLf
        qry += "        ,FIRST_PASS_CHANGED  = 1                              " + vbCrLf
        qry += "WHERE                                                         " + vbCrLf
        ' Doubling single quotes keeps an ID such as O'Neil inside the SQL literal.
        qry += "    LOGIN_ID                  = '" + Replace(uid, "'", "''") + "'                 " + vbCrLf

        Try
            Select Case RunQryUpdate(qry)
                Case 0
                    ' Only return code 0 counts as success. Updating ups here makes later checks
                    ' in this session use the new password.
                    ups = txtChangePass1.Text
                    RtnValue = True

                Case 3
                    MessageBox.Show("입력한 자료의 길이가 지정된 자리수를 초과합니다.")

                ' Code -1 and any unlisted code return False without a message.
                Case -1
                    '다른 사용자에 의해 데이터가 사라진 경우
                    '사실 데이터가 사라진다는 것은 행정적 오류외에는 없다
            End Select

        Catch ex As Exception
            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
        End Try

        Return RtnValue

    End Function

    Private Sub txtCurrentPass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtChangePass1.KeyPress, txtChangePass2.KeyPress, txtCurrentPass.KeyPress
        ' Enter moves focus to the next control in tab order. Handled stops the key from reaching
        ' the text box.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SelectNextControl(ActiveControl, True, True, True, True)
        End If
    End Sub

End Class
