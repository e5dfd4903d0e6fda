Option Explicit On
Option Strict On

Imports vmmanager.modDatabase
Imports System.Security

Public Class fmLogin

    ''' <summary>
    ''' Counts calls to LoginTry made by this form instance. The count is raised before the query
    ''' runs, so a failed lookup also counts. An empty ID never reaches LoginTry and is not counted.
    ''' </summary>
    Private LoginTryCnt As Integer = 0
    ''' <summary>
    ''' Help file path is resolved next to the executable; Load assigns it to HelpProvider1, which
    ''' btnHelp_Click later reads.
    ''' </summary>
    Dim strHelpPath As String = System.IO.Path.Combine(Application.StartupPath, "VMHelp.chm")

    Private Sub fmLogin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.HelpProvider1.HelpNamespace = strHelpPath
        Try
            ' Dir returns an empty string when the file is absent. With no new.rtf the update
            ' history is skipped entirely; with new.rtf but no old.rtf it is always shown.
            If Dir(Application.StartupPath & "\new.rtf") = "" Then
                GoTo quit
            ElseIf Dir(Application.StartupPath & "\old.rtf") = "" Then
                fmUpdateHistory.ShowDialog()
            Else
                ' The flag defaults to "0" when the value is missing, so the history is shown
                ' unless the registry explicitly stores something else. Only in that case are the
                ' two file sizes compared.
                If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "NOAUTOVIEW_UPDATE_HISTORY", "0") = "0" Then
                    fmUpdateHistory.ShowDialog()
                Else

                    Dim file1 As System.IO.FileInfo
                    Dim file2 As System.IO.FileInfo
                    Try
                        file1 = My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\new.rtf")
                    Catch ex As Exception

                    End Try
                    Try
                        file2 = My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\old.rtf")
                    Catch ex As Exception

                    End Try

                    Try
                        ' Shows the history when new.rtf and old.rtf differ in length. If either
                        ' GetFileInfo failed above, the exception here is swallowed and nothing is
                        ' shown.
                        If file1.Length <> file2.Length Then
                            fmUpdateHistory.ShowDialog()
                        End If
                    Catch ex As Exception

                    End Try

                End If
            End If
        Catch ex As Exception

        End Try
' Every path through the update-history check, including swallowed exceptions, continues here to
' set up tooltips, the clock and the login state.
quit:

        tip.AutoPopDelay = 5000
        tip.InitialDelay = 500
        tip.ReshowDelay = 500
        tip.ShowAlways = True

        tip.SetToolTip(Me.lblDbPath1, "수정하려면 서버주소를" & vbCrLf & _
                       "더블클릭하세요")
        tip.SetToolTip(Me.lblDbPath2, "수정하려면 서버주소를" & vbCrLf & _
                       "더블클릭하세요")
        tip.SetToolTip(Me.stbar, "날짜/시간을 수정하려면 더블클릭하세요")
        tslbl.Text = CStr(Now)

        ' Starts each showing as not logged in. Only a successful btnLogin_Click sets it True
        ' before the form is disposed.
        LoginTryResult = False
        If DbConnectStatus = False Then
            MessageBox.Show("현재 데이타베이스와 연결되어 있지 않습니다.", "DB연결오류", MessageBoxButtons.OK)
            btnLogin.Enabled = False
        End If

        lblDbPath2.Text = GetDbPathString()
        Me.Text = GetProgramName() & GetProgramVersion()

    End Sub

    Private Sub fmLogin_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' 2. 유니코드 입력모드. 64비트에서는 이 3개를 같이 해 주지 않으면 텍스트 컨트롤에 입력이 안먹는다.
        txtID.ImeMode = Windows.Forms.ImeMode.Alpha
        txtPassword.ImeMode = Windows.Forms.ImeMode.Alpha

        ' UCase makes the stored "True"/"true" comparison case-insensitive. A missing value
        ' defaults to "False", so the ID box starts empty.
        If UCase(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID_KEEP", "False")) = UCase("True") Then
            txtID.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID", "")
            chkKeepLastUserID.Checked = True
            txtID.SelectAll()
            txtPassword.Focus()
        Else
            chkKeepLastUserID.Checked = False
            txtID.Text = ""
        End If
        If DbConnectStatus = True Then
        End If
    End Sub
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Disposing without touching LoginTryResult leaves it False as set in Load.
        Dispose()
    End Sub

    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        If DbConnectStatus = True Then
            Try

                ' The trimmed ID is written back to the box, so the value queried and later saved
                ' to the registry has no surrounding spaces.
                txtID.Text = Trim(txtID.Text)
                If txtID.Text = "" Then
                    MessageBox.Show("ID는 필수 입력항목입니다.", "입력오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtID.Focus()
                    Exit Sub
                End If

                If LoginTry(txtID.Text, txtPassword.Text) = True Then
                    '로그인 성공
                    DbConnectStatus = True
                    LoginTryResult = True
                    Dispose()

                Else
                    '로그인 실패
                    If LoginTryCnt >= 3 Then
                        MessageBox.Show("로그인시도가 3회 틀렸읍니다. 프로그램을 종료합니다.", "로그인시도 초과", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        DbConnectStatus = False
                        Dispose()
                    End If

                End If
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("현데 데이타베이스와 연결되어 있지 않습니다.", "DB연결오류", MessageBoxButtons.OK)
        End If

    End Sub
    Private Function LoginTry(USRID As String, USRPS As String) As Boolean
        Dim StrSQL As String = ""

        StrSQL = StrSQL & "SELECT                               " & vbCrLf
        StrSQL = StrSQL & "       A.[EMP_ID]                    " & vbCrLf
        StrSQL = StrSQL & "      ,A.[EMP_NAME]                  " & vbCrLf
        StrSQL = StrSQL & "      ,A.[EMP_OFFICE_PART]           " & vbCrLf
        StrSQL = StrSQL & "      ,A.[EMP_OFFICE_TEL]            " & vbCrLf
        StrSQL = StrSQL & "      ,A.[EMP_TEL]                   " & vbCrLf
        StrSQL = StrSQL & "      ,A.[EMP_MAIL]                  " & vbCrLf
        StrSQL = StrSQL & "      ,A.[LOGIN_ID]                  " & vbCrLf
        StrSQL = StrSQL & "      ,A.[LOGIN_PASS]                " & vbCrLf
        StrSQL = StrSQL & "      ,A.[FIRST_PASS_CHANGED]        " & vbCrLf
        StrSQL = StrSQL & "FROM                                 " & vbCrLf
        StrSQL = StrSQL & "       [RF_EMP_INFO_OFFICE] AS A     " & vbCrLf
        StrSQL = StrSQL & "WHERE                                " & vbCrLf
        ' Doubling single quotes keeps an apostrophe in the ID inside the literal, e.g. O'Neil
        ' becomes 'O''Neil'. The EMP_STATUS = 1 filter makes rows with any other status fall into
        ' Case 0.
        StrSQL = StrSQL & "    A.[LOGIN_ID]   = '" & Replace(USRID, "'", "''") & "' " & vbCrLf
        StrSQL = StrSQL & "    AND                              " & vbCrLf
        StrSQL = StrSQL & "    A.[EMP_STATUS] = 1               " & vbCrLf
        Try
            LoginTryCnt += 1
            ' RunQrySelect fills the shared OleRdr, and its return value picks the branch: 0 means
            ' no matching row, 1 means read the single row, and -1 or anything else is reported as
            ' a search failure.
            Select Case RunQrySelect(StrSQL, OleRdr)
                Case 0
                    'record 가 없음.
                    txtID.Focus()
                    MessageBox.Show("등록되지 않은 사용자입니다.", "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Case 1
                    OleRdr.Read()
                    ' The stored LOGIN_PASS is compared with PasswordHash of the typed password,
                    ' given the part of the stored value before its first colon. For a stored
                    ' "abc:xyz" the second argument is "abc".
                    If Trim(CStr(OleRdr("LOGIN_PASS"))) <> PasswordHash(USRPS, Split(Trim(CStr(OleRdr("LOGIN_PASS"))), ":")(0)) Then
                        txtPassword.Focus()
                        MessageBox.Show("Password 가 틀렸습니다.", "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If

                    ' Copies the user's details into the module-level variables only after the
                    ' password matches, so a failed attempt leaves the previous values untouched.
                    Uid = CStr(OleRdr("LOGIN_ID"))
                    Ups = USRPS
                    Unm = CStr(OleRdr("EMP_NAME"))
                    UTel = CStr(OleRdr("EMP_TEL"))
                    Ups_FIRST_PASS_CHANGED = CBool(OleRdr("FIRST_PASS_CHANGED"))

                    ULoginDateTime = DateTime.Now()

                    ' LAST_USERID is written on every successful login. The KEEP flag below
                    ' decides whether fmLogin_Shown restores it next time.
                    Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID", Uid)
                    If chkKeepLastUserID.Checked = True Then
                        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID_KEEP", "True")
                    Else
                        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID_KEEP", "False")
                    End If

                    Return True
                Case -1
                    MessageBox.Show("검색이 실패하였습니다.", "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Case Else
                    MessageBox.Show("검색이 실패하였습니다.", "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
            End Select
        Catch ex As Exception
            MessageBox.Show("검색이 실패하였습니다.", "로그인 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
            Return False
        Finally
            ' Finally runs after each Return above, so the shared reader is closed and released
            ' whichever branch exits.
            OleRdr.Close()
            OleRdr = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Handles double-clicks on both path labels. The text shown before the dialog is kept so a
    ''' reconnect happens only when the path actually changed.
    ''' </summary>
    Private Sub lblDbPath2_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDbPath2.DoubleClick, lblDbPath1.DoubleClick
        Dim serverpath1 As String
        serverpath1 = lblDbPath2.Text
        fmChangeDbPath.ShowDialog()
        lblDbPath2.Text = GetDbPathString()


        If serverpath1 <> lblDbPath2.Text Then
            LoginTryResult = False


            ' Status is cleared before reconnecting so that a failed connect leaves both the flag
            ' and the login button off, matching the state Load sets when no database is
            ' connected.
            DbConnectStatus = False
            If funcDataBaseConnect() = True Then
                DbConnectStatus = True
                btnLogin.Enabled = True
            Else
                DbConnectStatus = False
                btnLogin.Enabled = False
            End If


        End If

    End Sub

    Private Sub tm_Tick(sender As System.Object, e As System.EventArgs) Handles tm.Tick
        ' Refreshes the status-bar clock that Load first filled with the current time.
        Me.tslbl.Text = CStr(Now)
    End Sub
    Private Sub tslbl_DoubleClick(sender As Object, e As System.EventArgs) Handles tslbl.DoubleClick

        ' Opens the Windows date/time control panel applet from the system folder.
        Process.Start(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\timedate.cpl")

    End Sub

    Private Sub txtID_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' Enter moves focus to the next tab stop, and marking the key handled stops the
            ' default processing of Enter in the text box.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            e.Handled = True
        End If
    End Sub


    Private Sub txtID_GotFocus(sender As Object, e As EventArgs) Handles txtID.GotFocus, txtPassword.GotFocus
        ' Both text boxes share the focus-colour helpers, which receive the box that raised the
        ' event as sender.
        txtBoxGotFocusColor(sender, e)
    End Sub

    Private Sub txtID_LostFocus(sender As Object, e As EventArgs) Handles txtID.LostFocus, txtPassword.LostFocus
        txtBoxLostFocusColor(sender, e)
    End Sub

    Private Sub LoadLogoImage()

        Try
            ' "None" is the default when the value is missing, so the picture is loaded only when
            ' a logo path is stored. Load failures are ignored.
            If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LOGO_FILE_PATH", "None").Equals("None") Then
            Else
                PictureBox1.Load(Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LOGO_FILE_PATH", "None"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click

        Try
            ' Opens the table of contents of the CHM path assigned to HelpProvider1 in Load. A
            ' missing file raises no error to the user.
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents)

        Catch ex As Exception

        End Try

    End Sub

End Class
