Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports Microsoft.Win32
Imports vmmanager

Public Class StartupTests
    <Fact>
    Public Sub LoginOfTheSeedUserOpensAndAWrongPasswordIsRefused()
        Connect()
        Dim f = Open(New fmLogin)
        CType(f.Controls.Find("txtID", True)(0), TextBox).Text = "user"
        CType(f.Controls.Find("txtPassword", True)(0), TextBox).Text = "0000"
        Click(f, "btnLogin")
        ' The seed user with "0000" is refused with a message naming the password. LoginTryResult
        ' turns True only when "1111" is tried on the same window.
        Assert.Contains("Password", LastMessage())
        Assert.False(LoginTryResult)
        CType(f.Controls.Find("txtPassword", True)(0), TextBox).Text = "1111"
        Click(f, "btnLogin")
        Assert.True(LoginTryResult)
    End Sub

    Private Shared Function Unique() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    ' Logs in on a new login window as the user does; returns LoginTryResult.
    Private Shared Function Login(id As String, pw As String, Optional keep As Boolean = False) As Boolean
        Dim f = Open(New fmLogin)
        f.chkKeepLastUserID.Checked = keep
        f.txtID.Text = id : f.txtPassword.Text = pw
        Click(f, "btnLogin")
        ' The form is disposed before LoginTryResult is read, so the result outlives the window.
        f.Dispose()
        Return LoginTryResult
    End Function

    Private Shared Function NewUser(pw As String) As String
        Dim id = "u" & Unique()
        ' LOGIN_PASS receives PasswordHash(pw), not the password as typed. Later tests check this
        ' by looking for the digits in the stored value.
        Scalar("INSERT INTO RF_EMP_INFO_OFFICE (EMP_NAME, EMP_TEL, LOGIN_ID, LOGIN_PASS, EMP_STATUS) VALUES (N'시험', N'', @p0, @p1, 1)", id, PasswordHash(pw))
        Return id
    End Function

    <Fact>
    Public Sub WithoutAutorunTheProgramShowsItsNoticeAndEnds()
        Answer()
        modStartup.main(New String() {})
        Assert.Contains("직접 실행되지 않습니다", LastMessage())
    End Sub

    <Fact>
    Public Sub TheFirstRunAsksForTheServerKeepsItAndOpensTheMainWindow()
        Dim port = If(Environment.GetEnvironmentVariable("DATABASEPORT"), "49512")
        ' Removing the program's registry key makes this a first run with no server stored; False
        ' means no error when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\" & REGKEY_APPNAME, False)
        DbConnectStatus = False
        ' the notice; then in the main window on a new database: password reminder, settings and items prompts
        Answer(DialogResult.OK, DialogResult.OK, DialogResult.Cancel, DialogResult.Cancel)
        OnForm(Of fmChangeDbPath)(Sub(f)
                                      f.txtChangeDbPath.Text = "127.0.0.1" : f.txtChangeDbPort.Text = port : f.txtChangeDBName.Text = "STARTUP_FIRSTRUN"
                                      f.btnSave.PerformClick()
                                  End Sub)
        OnForm(Of fmLogin)(Sub(f)
                               f.txtID.Text = "user" : f.txtPassword.Text = "1111"
                               f.btnLogin.PerformClick()
                           End Sub)
        Dim shown As Form = Nothing
        ' Ticks every 100 ms. idle counts consecutive ticks on which the main window is enabled.
        Dim closer As New Timer With {.Interval = 100}, idle = 0
        OnForm(Of fmMain)(Sub(f)
                              shown = f
                              ' closes the main window once its start-up prompts are over (no prompt for two ticks)
                              AddHandler closer.Tick, Sub()
                                                          ' A modal prompt disables its owner, so a disabled
                                                          ' window resets the count. Two enabled ticks in a
                                                          ' row, about 200 ms, mean the prompts are over.
                                                          idle = If(f.Enabled, idle + 1, 0)
                                                          If idle < 2 Then Return
                                                          closer.Stop()
                                                          f.Close()
                                                      End Sub
                              closer.Start()
                          End Sub)
        ' main runs until the main window is closed, so the handlers above drive the whole
        ' start-up, and the assertions run after it returns.
        modStartup.main(New String() {"/autorun"})
        closer.Dispose()
        Assert.Contains(Messages, Function(m) m.Contains("데이타베이스 서버의 위치가 지정되지 않았습니다"))
        ' The server address and database name typed into fmChangeDbPath must be kept in the
        ' registry; "None" and "" are only the defaults for a missing value.
        Assert.Equal("127.0.0.1", Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "None"))
        Assert.Equal("STARTUP_FIRSTRUN", Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", ""))
        Assert.NotNull(shown)
        ' Closing the main window asks whether to end the program, which is the last message
        ' shown.
        Assert.Equal("프로그램을 종료 하시겠습니까?", LastMessage())
    End Sub

    <Fact>
    Public Sub AnUnknownUserIsRefused()
        Connect()
        Assert.False(Login("nobody" & Unique(), "1111"))
        Assert.Equal("등록되지 않은 사용자입니다.", LastMessage())
    End Sub

    <Fact>
    Public Sub TheThirdFailedLoginEndsTheProgram()
        Connect()
        Dim f = Open(New fmLogin)
        f.txtID.Text = "user"
        ' Three wrong passwords, "x1" to "x3", on one window. The third ends the program,
        ' disconnects and disposes the login form.
        For i = 1 To 3
            f.txtPassword.Text = "x" & i
            Click(f, "btnLogin")
        Next
        Assert.Contains("로그인시도가 3회 틀렸읍니다", LastMessage())
        Assert.False(DbConnectStatus)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub KeepLastIdFillsTheIdOnTheNextLogin()
        Connect()
        ' Logging in with keep set makes the next login window fill in the ID and tick the box.
        ' Logging in without it leaves the next ID empty.
        Assert.True(Login("user", "1111", keep:=True))
        Dim f = Open(New fmLogin)
        Assert.Equal("user", f.txtID.Text)
        Assert.True(f.chkKeepLastUserID.Checked)
        f.Dispose()
        Assert.True(Login("user", "1111", keep:=False))
        f = Open(New fmLogin)
        Assert.Equal("", f.txtID.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AChangedPasswordHoldsForTheNextLogin()
        Connect()
        Dim id = NewUser("1111")
        Assert.True(Login(id, "1111"))
        ' A plain owner form is open so the test can check it is enabled again after the modal
        ' dialog closes.
        Dim owner = Open(New Form)
        OnForm(Of fmChangePassword)(Sub(f)
                                        f.txtCurrentPass.Text = "1111" : f.txtChangePass1.Text = "5678" : f.txtChangePass2.Text = "5678"
                                        ' The click is posted with BeginInvoke so it runs after
                                        ' ShowDialog has started the dialog's message loop.
                                        f.BeginInvoke(New Action(AddressOf f.btnSave.PerformClick))
                                    End Sub)
        vmmanager.My.MyProject.Forms.fmChangePassword.ShowDialog()
        Assert.Equal("비밀번호가 변경되었습니다." & vbCrLf & vbCrLf & "다음 로그인부터 적용됩니다.", LastMessage())
        Assert.True(owner.Enabled)
        owner.Dispose()
        ' The new password is not stored as typed. Afterwards the old password is refused and the
        ' new one accepted.
        Assert.DoesNotContain("5678", CStr(Scalar("SELECT LOGIN_PASS FROM RF_EMP_INFO_OFFICE WHERE LOGIN_ID = @p0", id)))
        Assert.False(Login(id, "1111"))
        Assert.True(Login(id, "5678"))
    End Sub

    <Fact>
    Public Sub ANewSystemUserIsSavedAndLogsInWith1111()
        Connect()
        Dim id = "n" & Unique()
        Dim f = Open(New fm시스템사용자등록관리)
        ' Only a name and an ID are entered, no password, yet the new user logs in with "1111".
        Click(f, "btnNew")
        f.txt_EMP_NAME.Text = "신규사용자" : f.txt_LOGIN_ID.Text = id
        Click(f, "btnSave")
        Dim g = f.fgrid시스템사용자등록관리
        Assert.Contains(Enumerable.Range(1, g.Rows.Count - 1), Function(r) CStr(g(r, "LOGIN_ID")) = id)
        Assert.True(g.Cols("LOGIN_ID").Visible)
        Assert.Equal("로그인ID", g.Cols("LOGIN_ID").Caption)
        f.Dispose()
        Assert.True(Login(id, "1111"))
    End Sub

    <Fact>
    Public Sub PasswordResetPutsTheSelectedUserBackTo1111()
        Connect()
        Dim id = NewUser("9999")
        Dim f = Open(New fm시스템사용자등록관리)
        Dim g = f.fgrid시스템사용자등록관리
        ' First throws if no row holds the new ID, failing the test before the reset.
        g.Row = Enumerable.Range(1, g.Rows.Count - 1).First(Function(r) CStr(g(r, "LOGIN_ID")) = id)
        Click(f, "btn비밀번호초기화")
        f.Dispose()
        Assert.Contains("초기화된 비밀번호는 1111", LastMessage())
        Assert.DoesNotContain("1111", CStr(Scalar("SELECT LOGIN_PASS FROM RF_EMP_INFO_OFFICE WHERE LOGIN_ID = @p0", id)))
        Assert.True(Login(id, "1111"))
    End Sub

    <Fact>
    Public Sub ALoginIdTypedForAUserWithoutOneIsSaved()
        Connect()
        Dim name = "무아이디" & Unique(), id = "i" & Unique()
        ' Removing rows with an empty LOGIN_ID first leaves the row inserted next as the only one
        ' with an empty ID, so the search by name below finds it alone among them.
        Scalar("DELETE FROM RF_EMP_INFO_OFFICE WHERE LOGIN_ID = N''")
        Scalar("INSERT INTO RF_EMP_INFO_OFFICE (EMP_NAME, EMP_TEL, LOGIN_ID, EMP_STATUS) VALUES (@p0, N'', N'', 1)", name)
        Dim f = Open(New fm시스템사용자등록관리)
        Dim g = f.fgrid시스템사용자등록관리
        g.Row = Enumerable.Range(1, g.Rows.Count - 1).First(Function(r) CStr(g(r, "EMP_NAME")) = name)
        ' For a user with an empty login ID, the ID box must be editable.
        Assert.False(f.txt_LOGIN_ID.ReadOnly)
        f.txt_LOGIN_ID.Text = id
        Answer(DialogResult.OK)
        Click(f, "btnSave")
        f.Dispose()
        Assert.Equal(id, Scalar("SELECT LOGIN_ID FROM RF_EMP_INFO_OFFICE WHERE EMP_NAME = @p0", name))
        Assert.True(Login(id, "1111"))
    End Sub

    <Fact>
    Public Sub DialogsWithoutControlBoxShowTheirButtonsWhole()
        Connect()
        For Each f As Form In {New fmLogin, New fmChangePassword, New fm시스템사용자등록관리, New fmAbout}
            Open(f)
            ' The cancel button's rectangle goes to screen coordinates and back into the form's
            ' client coordinates, so it can be compared with ClientRectangle however deeply it is
            ' nested.
            Dim b = CType(f.CancelButton, Control), r = f.RectangleToClient(b.RectangleToScreen(b.ClientRectangle))
            Assert.True(f.ClientRectangle.Contains(r), f.Name)
            ' On the login window the button must also end above the status bar.
            If TypeOf f Is fmLogin Then Assert.True(r.Bottom <= CType(f, fmLogin).stbar.Top)
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub ProgramInfoShowsNameAndVersionAndClosesOnItsPicture()
        Dim owner = Open(New Form), shown = ""
        OnForm(Of fmAbout)(Sub(f)
                               shown = f.lblProgtitle.Text & " " & f.lblProgVer.Text
                               ' OnClick is protected and reached by reflection. BeginInvoke
                               ' delays it until the modal loop runs, and clicking the picture
                               ' must close the dialog.
                               f.BeginInvoke(New Action(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.PictureBox1, {EventArgs.Empty})))
                           End Sub)
        vmmanager.My.MyProject.Forms.fmAbout.ShowDialog()
        Assert.StartsWith("VM 관리자 Ver ", shown)
        Assert.True(owner.Enabled)
        owner.Dispose()
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndLoadedBack()
        Connect()
        Dim name = "업체" & Unique()
        Dim f = Open(New fm설정)
        f.txt사용업체명.Text = name : f.nu자동초기화수량.Value = 7 : f.chk자동재고이월함.Checked = True
        Click(f, "btnSave")
        Assert.Equal("설정 저장이 성공 하였습니다.", LastMessage())
        f.Dispose()
        f = Open(New fm설정)
        Assert.Equal(name, f.txt사용업체명.Text)
        ' NumericUpDown.Value is Decimal, hence 7D.
        Assert.Equal(7D, f.nu자동초기화수량.Value)
        Assert.True(f.chk자동재고이월함.Checked)
        f.Dispose()
    End Sub

    ' Runs act with the launcher stand-in in a folder of its own as REGKEY_APPPATH, where "vmmanager.exe"
    ' only notes its arguments; returns the arguments the launcher started it with.
    Private Shared Function Relaunched(act As Action) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "launcher" & Unique()), mark = Path.Combine(dir, "started")
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SeldarioLauncher.exe"), Path.Combine(dir, "SeldarioLauncher.exe"))
        ' The script writes its arguments to "started.new" and then renames it to "started", so
        ' the wait below never reads a half-written file.
        File.WriteAllText(Path.Combine(dir, "vmmanager.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & mark & ".new' && mv '" & mark & ".new' '" & mark & "'" & vbLf)
        ' The script needs the execute bit before the launcher can start it.
        Process.Start("chmod", "+x " & Path.Combine(dir, "vmmanager.exe")).WaitForExit()
        Dim old = REGKEY_APPPATH
        ' REGKEY_APPPATH points at the folder only while act runs. Finally restores it and deletes
        ' the folder.
        REGKEY_APPPATH = dir
        Try
            act()
            Dim t = Stopwatch.StartNew()
            ' Polls every 100 ms for up to 30 seconds. If the mark never appears, ReadAllText
            ' throws and the test fails.
            While Not File.Exists(mark) AndAlso t.Elapsed.TotalSeconds < 30
                Threading.Thread.Sleep(100)
            End While
            Return File.ReadAllText(mark).Trim()
        Finally
            REGKEY_APPPATH = old
            Directory.Delete(dir, True)
        End Try
    End Function

    <Fact>
    Public Sub LogoffStartsTheLauncherBesideTheProgram()
        Assert.Equal("/autorun", Relaunched(Sub()
                                                Dim f As New fmMain
                                                ' Logoff must dispose the main window and start the
                                                ' launcher with "/autorun".
                                                f.로그오프ToolStripMenuItem.PerformClick()
                                                Assert.True(f.IsDisposed)
                                            End Sub))
    End Sub

    <Fact>
    Public Sub WithoutAConnectionTheMainWindowClosesAndTheLauncherStartsAgain()
        Dim f As New fmMain
        Answer()
        Try
            Assert.Equal("/autorun", Relaunched(Sub()
                                                    ' Both flags are cleared before Show, so the
                                                    ' window's load finds no connection and disposes it.
                                                    DbConnectStatus = False : Ups_FIRST_PASS_CHANGED = False
                                                    ' Mono's Show meets the form that its Load disposed
                                                    Assert.Throws(Of ObjectDisposedException)(Sub() f.Show())
                                                End Sub))
            Assert.Equal("서버와 접속이 실패하였습니다." & vbCrLf & "통신확인 후 다시 로그인 하세요.", LastMessage())
            Assert.True(f.IsDisposed)
        Finally
            ' Connects again whatever the outcome, since this test cleared DbConnectStatus.
            Connect()
        End Try
    End Sub
End Class
