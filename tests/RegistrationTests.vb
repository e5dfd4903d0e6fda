Imports System.Linq
Imports System.IO
Imports System.Reflection
Imports NPOI.HSSF.UserModel
Imports vmmanager

' The 등록 관리 menu: field managers, sites, machines, card users and RF cards, singly and in bulk.
Public Class RegistrationTests
    ''' <summary>
    ''' One shared generator, so machine serials drawn in a run do not repeat a seed.
    ''' </summary>
    Private Shared ReadOnly Rnd As New Random()

    ''' <summary>
    ''' Eight hex digits of a new GUID on every call, so two calls give different names.
    ''' </summary>
    Private Shared Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Clicks the grid row whose column holds value (moving off it first when it is the current row).
    Private Shared Function SelectRow(g As C1.Win.C1FlexGrid.C1FlexGrid, col As String, value As Object) As Integer
        ' First throws when no row matches; values are compared as text, so an Integer id finds
        ' its cell.
        Dim r = Enumerable.Range(1, g.Rows.Count - 1).First(Function(i) Equals(CStr(g(i, col)), CStr(value)))
        ' Moving off a row that is already current makes setting it again a real row change, which
        ' is only possible with a header plus at least two rows.
        If g.Row = r AndAlso g.Rows.Count > 2 Then g.Row = If(r > 1, r - 1, r + 1)
        g.Row = r
        ' The click then acts on the selected row as a user's would.
        UserClick(g)
        Return r
    End Function

    ' A click on a control without PerformClick (labels open the searches).
    Private Shared Sub UserClick(c As Control)
        ' OnClick is protected, so it is invoked through reflection; DoEvents lets any messages
        ' the click posted run before the test goes on.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' A fresh catalog of the test's own, for card work whose leftovers the shared one must not hand out.
    Private Shared Sub OwnCatalog()
        Connect()
        ' A new catalog name on every call, so the test starts from an empty card pool.
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", "ISSUE9_" & Tag())
        Assert.True(funcDataBaseConnect())
    End Sub

    ' A site and a card user made directly in the database; returns the USER_ID.
    Private Shared Function NewUser(site As String, name As String) As Integer
        ' SCOPE_IDENTITY is cast to INT so the returned id converts straight to Integer.
        Dim sid = Scalar("INSERT INTO RF_SITE_INFO (SITE_NAME) VALUES (@p0); SELECT CAST(SCOPE_IDENTITY() AS INT)", site)
        ' 구분1 to 구분3 hold "1", "2", "3", matching the 1학년2반3번 text in USER_SITE_INFO.
        Return CInt(Scalar("INSERT INTO RF_USER_INFO (SITE_ID, USER_SITE_INFO, 구분1, 구분2, 구분3, USER_NAME, USER_TEL, USER_REGISTED_DATE) " &
                           "VALUES (@p0, N'1학년2반3번', N'1', N'2', N'3', @p1, N'010', GETDATE()); SELECT CAST(SCOPE_IDENTITY() AS INT)", sid, name))
    End Function

    ' A field manager saved through 장비관리자등록관리; returns its EMP_ID.
    Private Shared Function NewManager(f As fm장비관리자등록관리, name As String) As Integer
        f.btnNew.PerformClick()
        f.txt장비관리자명.Text = name : f.txt주민번호1.Text = "800101" : f.txt주민번호2.Text = "1234567" : f.txt전화.Text = "010-1111"
        f.btnSave.PerformClick()
        ' Looked up by name, so each name must be unique, which the callers' Tag suffix provides.
        Return CInt(Scalar("SELECT EMP_ID FROM RF_EMP_INFO_FIELD WHERE EMP_NAME = @p0", name))
    End Function

    ' A site saved through 현장등록관리 with its manager picked in 장비관리자검색; returns its SITE_ID.
    Private Shared Function NewSite(name As String, manager As String) As Integer
        Dim f = Open(New fm현장등록관리)
        f.btnNew.PerformClick()
        f.txt현장명.Text = name : f.txt현장주소.Text = "서울"
        ' Registered before the label click opens the manager search.
        OnForm(Of fm장비관리자검색)(Sub(d)
                                  SelectRow(d.fgrid장비관리자검색, "장비관리자명", manager)
                                  d.btnSelect.PerformClick()
                              End Sub)
        UserClick(f.lblFindFieldEmp)
        f.btnSave.PerformClick()
        f.Dispose()
        Return CInt(Scalar("SELECT SITE_ID FROM RF_SITE_INFO WHERE SITE_NAME = @p0", name))
    End Function

    <Fact>
    Public Sub FieldManagerIsAddedAndUpdated()
        Connect()
        Dim f = Open(New fm장비관리자등록관리)
        ' Two managers, so the grid can be moved between them to reload a record.
        Dim a = "관리자" & Tag(), b = "관리자" & Tag()
        Dim id = NewManager(f, a)
        NewManager(f, b)
        SelectRow(f.fgrid장비관리자등록관리, "장비관리자명", a)
        Assert.Equal(CStr(id), f.lbl장비관리자코드.Text)
        Assert.Equal("1234567", f.txt주민번호2.Text)
        ' Marking the manager as 퇴사 is expected to store EMP_STATUS 2.
        f.txt전화.Text = "010-2222" : f.rb퇴사.Checked = True
        Answer(DialogResult.OK)
        f.btnSave.PerformClick()
        Assert.Equal("010-2222", Scalar("SELECT EMP_TEL FROM RF_EMP_INFO_FIELD WHERE EMP_ID = @p0", id))
        Assert.Equal(2, Scalar("SELECT EMP_STATUS FROM RF_EMP_INFO_FIELD WHERE EMP_ID = @p0", id))
        ' a number saved with its first part only comes back the same when saved again
        SelectRow(f.fgrid장비관리자등록관리, "장비관리자명", a)
        ' The second part is cleared and saved, then another row and back again reloads the
        ' record, which must still show it empty and keep only "800101" once saved again.
        f.txt주민번호2.Text = ""
        Answer(DialogResult.OK)
        f.btnSave.PerformClick()
        SelectRow(f.fgrid장비관리자등록관리, "장비관리자명", b)
        SelectRow(f.fgrid장비관리자등록관리, "장비관리자명", a)
        Assert.Equal("", f.txt주민번호2.Text)
        Answer(DialogResult.OK)
        f.btnSave.PerformClick()
        Assert.Equal("800101", Scalar("SELECT EMP_PERSONAL_NUM FROM RF_EMP_INFO_FIELD WHERE EMP_ID = @p0", id))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SiteIsSavedWithItsManagerAndCancellingTheSearchKeepsIt()
        Connect()
        Dim m = "관리자" & Tag(), s = "현장" & Tag()
        Dim mid As Integer
        Using mf = Open(New fm장비관리자등록관리) : mid = NewManager(mf, m) : End Using
        Dim sid = NewSite(s, m)
        ' A second site for the same manager puts more than one row in the site grid.
        NewSite("현장" & Tag(), m)
        Assert.Equal(mid, Scalar("SELECT EMP_ID FROM RF_SITE_INFO WHERE SITE_ID = @p0", sid))
        Dim f = Open(New fm현장등록관리)
        SelectRow(f.fgrid현장등록관리, "현장코드", sid)
        Assert.Equal(m, f.txt장비관리자명.Text)
        ' Closing the search without a choice must leave the site's manager unchanged.
        OnForm(Of fm장비관리자검색)(Sub(d) d.btnExit.PerformClick())
        UserClick(f.lblFindFieldEmp)
        f.txt현장전화.Text = "02-123"
        Answer(DialogResult.OK)
        f.btnSave.PerformClick()
        Assert.Equal(mid, Scalar("SELECT EMP_ID FROM RF_SITE_INFO WHERE SITE_ID = @p0", sid))
        Assert.Equal("02-123", Scalar("SELECT SITE_TEL FROM RF_SITE_INFO WHERE SITE_ID = @p0", sid))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MachineIsInstalledAtASiteAndWithdrawn()
        Connect()
        Dim m = "관리자" & Tag(), s = "현장" & Tag()
        Using mf = Open(New fm장비관리자등록관리) : NewManager(mf, m) : End Using
        Dim sid = NewSite(s, m)
        Dim serial As Integer
        ' Draws six-digit serials until one is unused in RF_VM_INFO.
        Do : serial = Rnd.Next(100000, 999999) : Loop Until Scalar("SELECT COUNT(*) FROM RF_VM_INFO WHERE VM_SERIAL = @p0", serial) = 0
        Dim f = Open(New fm장비등록관리)
        f.btnNew.PerformClick()
        f.txt장비코드.Text = CStr(serial) : f.rb설치운용.Checked = True : f.txt설치장소.Text = "1층" : f.rb유선.Checked = True
        OnForm(Of fm현장검색)(Sub(d)
                              SelectRow(d.fgrid현장검색, "현장명", s)
                              d.btnSelect.PerformClick()
                          End Sub)
        UserClick(f.lblFind현장)
        f.btnSave.PerformClick()
        ' Installing sets VM_STATUS 1 and stores the site picked in the search.
        Assert.Equal(sid, Scalar("SELECT SITE_ID FROM RF_VM_INFO WHERE VM_SERIAL = @p0 AND VM_STATUS = 1", serial))
        SelectRow(f.fgrid장비등록관리, "장비코드", serial)
        Assert.Equal(s, f.txt현장명.Text)
        ' The label click marks the machine for withdrawal; after the save VM_STATUS is 0 and
        ' SITE_ID is NULL.
        UserClick(f.lbl장비철수)
        Answer(DialogResult.OK)
        f.btnSave.PerformClick()
        Assert.Equal(0, Scalar("SELECT VM_STATUS FROM RF_VM_INFO WHERE VM_SERIAL = @p0", serial))
        Assert.True(IsDBNull(Scalar("SELECT SITE_ID FROM RF_VM_INFO WHERE VM_SERIAL = @p0", serial)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub UserIsAddedWithASiteAndUpdated()
        Connect()
        Dim s = "현장" & Tag(), u = "사용자" & Tag(), s2 = "현장" & Tag()
        Scalar("INSERT INTO RF_SITE_INFO (SITE_NAME) VALUES (@p0), (@p1)", s, s2)
        Dim f = Open(New fm사용자등록및카드할당개별)
        f.btnNew.PerformClick()
        f.txt사용자명.Text = u : f.txt학년.Text = "1" : f.txt반.Text = "2" : f.txt번호.Text = "3" : f.txt전화.Text = "010-3333"
        OnForm(Of fm현장검색)(Sub(d)
                              SelectRow(d.fgrid현장검색, "현장명", s)
                              d.btnSelect.PerformClick()
                          End Sub)
        UserClick(f.lblFind현장)
        ' Two OK replies for the prompts the save raises.
        Answer(DialogResult.OK, DialogResult.OK)
        f.btnSave.PerformClick()
        Dim id = Scalar("SELECT USER_ID FROM RF_USER_INFO U JOIN RF_SITE_INFO S ON U.SITE_ID = S.SITE_ID WHERE USER_NAME = @p0 AND SITE_NAME = @p1 AND USER_SITE_INFO = N'1학년2반3번'", u, s)
        Assert.NotNull(id)
        ' After saving, the form shows the USER_ID the row was given.
        Assert.Equal(CStr(id), f.txt사용자ID.Text)
        f.txt전화.Text = "010-4444"
        ' Only the phone and the site change, and the same USER_ID must carry both.
        OnForm(Of fm현장검색)(Sub(d)
                              SelectRow(d.fgrid현장검색, "현장명", s2)
                              d.btnSelect.PerformClick()
                          End Sub)
        UserClick(f.lblFind현장)
        Answer(DialogResult.OK, DialogResult.OK)
        f.btnSave.PerformClick()
        Assert.Equal("010-4444", Scalar("SELECT USER_TEL FROM RF_USER_INFO WHERE USER_ID = @p0", id))
        Assert.Equal(s2, Scalar("SELECT SITE_NAME FROM RF_USER_INFO U JOIN RF_SITE_INFO S ON U.SITE_ID = S.SITE_ID WHERE USER_ID = @p0", id))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CardIsAssignedAndARecoveredOneIsNotHandedOutAgainWhileACancelledReasonChangesNothing()
        OwnCatalog()
        Dim id = NewUser("현장", "사용자")
        ' Inserted with 10000002 first, yet the assignment is expected to hand out 10000001
        ' (AAAA0001).
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY) VALUES (10000002, N'AAAA0002'), (10000001, N'AAAA0001')")
        Dim f = Open(New fm사용자등록및카드할당개별)
        SelectRow(f.fgrid사용자등록및카드할당개별작업, "사용자ID", id)
        Answer(DialogResult.OK, DialogResult.OK)
        f.ts카드할당.PerformClick()
        Assert.Equal("AAAA0001", Scalar("SELECT RFID_KEY FROM RF_CARD_USER_INFO WHERE USER_ID = @p0", id))
        Assert.Equal("AAAA0001", f.txtRFID_KEY.Text)
        Answer(DialogResult.OK)
        ' Closing the reason dialog without a choice cancels the recovery, so CARD_STATUS stays 0.
        OnForm(Of fm회수처리원인선택)(Sub(d) d.btnExit.PerformClick())
        f.ts카드분실파손처리.PerformClick()
        Assert.Equal("회수처리가 취소 되었습니다.", LastMessage())
        Assert.Equal(0, Scalar("SELECT CARD_STATUS FROM RF_CARD_INFO WHERE PRINTED_NUM = 10000001"))
        Answer(DialogResult.OK)
        ' Choosing 파손 sets CARD_STATUS 2, clears USER_ASSIGNED_CARD and removes the user's card
        ' link.
        OnForm(Of fm회수처리원인선택)(Sub(d)
                                     SelectRow(d.fgrid회수처리원인선택, "회수원인", "파손")
                                     d.btnSelect.PerformClick()
                                 End Sub)
        f.ts카드분실파손처리.PerformClick()
        Assert.Equal(2, Scalar("SELECT CARD_STATUS FROM RF_CARD_INFO WHERE PRINTED_NUM = 10000001"))
        Assert.Equal(0, Scalar("SELECT USER_ASSIGNED_CARD FROM RF_CARD_INFO WHERE PRINTED_NUM = 10000001"))
        Assert.Equal(0, Scalar("SELECT COUNT(*) FROM RF_CARD_USER_INFO WHERE USER_ID = @p0", id))
        ' the recovered card is not handed out again: the next one is
        SelectRow(f.fgrid사용자등록및카드할당개별작업, "사용자ID", id)
        Answer(DialogResult.OK, DialogResult.OK)
        ' The recovered AAAA0001 is passed over and AAAA0002 is given instead.
        f.ts카드할당.PerformClick()
        Assert.Equal("AAAA0002", Scalar("SELECT RFID_KEY FROM RF_CARD_USER_INFO WHERE USER_ID = @p0", id))
        f.Dispose()
        ' Back to the shared catalog.
        Connect()
    End Sub

    <Fact>
    Public Sub CardHoldersEndDateAndMonthlyQuantityAreSet()
        OwnCatalog()
        Dim id = NewUser("현장", "사용자")
        ' The card starts with 2 left for the month, and the program setting holds 7 as the
        ' starting count.
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY, MONTH_REST_CNT) VALUES (10000001, N'BBBB0001', 2)")
        Scalar("INSERT INTO RF_CARD_USER_INFO (RFID_KEY, USER_ID, REG_DATE) VALUES (N'BBBB0001', @p0, GETDATE())", id)
        Scalar("INSERT INTO RF_PROGRAM_INFO (INIT_GDS_CNT) VALUES (7)")
        Dim f = Open(New fm사용자등록및카드할당개별)
        SelectRow(f.fgrid사용자등록및카드할당개별작업, "사용자ID", id)
        ' Next year, so the chosen end month always lies ahead of now.
        Dim y = Now.Year + 1
        Answer(DialogResult.OK, DialogResult.OK)
        OnForm(Of fm년월선택)(Sub(d)
                              d.ym.Year = CStr(y) : d.ym.Month = "2"
                              d.btnAccept.PerformClick()
                          End Sub)
        f.ts사용종료일지정.PerformClick()
        ' Day 0 of March is the last day of February, so the end date is 28 or 29 February of y at
        ' 23:59:59.
        Assert.Equal(DateSerial(y, 3, 0) + New TimeSpan(23, 59, 59), Scalar("SELECT USER_EXPIRE_DATE FROM RF_USER_INFO WHERE USER_ID = @p0", id))
        Assert.True(f.Enabled)
        Answer(DialogResult.OK, DialogResult.OK)
        f.ts수량초기화.PerformClick()
        ' Resetting the quantity copies INIT_GDS_CNT, 7, into MONTH_REST_CNT.
        Assert.Equal(7, Scalar("SELECT MONTH_REST_CNT FROM RF_CARD_INFO WHERE RFID_KEY = N'BBBB0001'"))
        f.Dispose()
        Connect()
    End Sub
    ' Fills the first rows of a downloaded template as a user does in Excel and drops the rows left over.
    Private Shared Sub FillXls(path As String, sheet As String, rows As String()())
        Dim wb As HSSFWorkbook
        ' The workbook is read fully and the stream closed before the file is rewritten below.
        Using fs = File.OpenRead(path) : wb = New HSSFWorkbook(fs) : End Using
        Dim sh = wb.GetSheet(sheet)
        For r = 0 To rows.Length - 1
            ' Row 0 of the template is its header, so data goes from row 1; an existing row is
            ' reused, otherwise one is created.
            Dim xr = If(sh.GetRow(r + 1), sh.CreateRow(r + 1))
            For c = 0 To rows(r).Length - 1
                ' A Nothing entry leaves that template cell as it is.
                If rows(r)(c) IsNot Nothing Then xr.CreateCell(c).SetCellValue(rows(r)(c))
            Next
        Next
        ' Works from the bottom up, removing every row after the filled ones; with 2 filled rows,
        ' rows 1 and 2 are kept and rows 3 onward go.
        For r = sh.LastRowNum To rows.Length + 1 Step -1
            If sh.GetRow(r) IsNot Nothing Then sh.RemoveRow(sh.GetRow(r))
        Next
        Using fs = File.Create(path) : wb.Write(fs) : End Using
    End Sub

    <Fact>
    Public Sub CardsAreRegisteredFromTheDownloadedTemplate()
        Connect()
        Dim f = Open(New fm카드등록관리)
        ' The label holds the last card number registered so far, and the new cards are expected
        ' to continue from it.
        Dim last = CInt(f.lbl최종등록카드번호.Text), path = IO.Path.Combine(IO.Path.GetTempPath(), "카드등록" & Tag() & ".xls")
        AnswerFile(path)
        ' The download raises a prompt afterwards, which Cancel answers.
        Answer(DialogResult.Cancel)
        f.btnSaveXls.PerformClick()
        Assert.Equal("양식파일 내려받기 성공", f.StripStatusLbl.Text)
        Dim keys = {Tag().ToUpper(), Tag().ToUpper()}
        ' Only the fourth column, the RFID key, is filled; the other template columns are left as
        ' downloaded.
        FillXls(path, "카드등록", {New String() {Nothing, Nothing, Nothing, keys(0)}, New String() {Nothing, Nothing, Nothing, keys(1)}})
        AnswerFile(path)
        f.btnLoadXls.PerformClick()
        Assert.Equal("읽기 성공", f.StripStatusLbl.Text)
        f.btn등록시작.PerformClick()
        ' Grid row 2 is the second card read from the file.
        Assert.Equal("저장성공", f.fgrid카드파일(2, "진행상태"))
        Assert.Equal(last + 1, Scalar("SELECT PRINTED_NUM FROM RF_CARD_INFO WHERE RFID_KEY = @p0", keys(0)))
        Assert.Equal(last + 2, Scalar("SELECT PRINTED_NUM FROM RF_CARD_INFO WHERE RFID_KEY = @p0", keys(1)))
        f.Dispose()
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub UsersAreRegisteredFromTheDownloadedTemplate()
        Connect()
        Dim s = "현장" & Tag(), path = IO.Path.Combine(IO.Path.GetTempPath(), "사용자" & Tag() & ".xls")
        Dim sid = Scalar("INSERT INTO RF_SITE_INFO (SITE_NAME) VALUES (@p0); SELECT CAST(SCOPE_IDENTITY() AS INT)", s)
        Dim f = Open(New fm사용자등록관리)
        OnForm(Of fm현장검색)(Sub(d)
                              SelectRow(d.fgrid현장검색, "현장명", s)
                              d.btnSelect.PerformClick()
                          End Sub)
        UserClick(f.lblFind현장)
        AnswerFile(path)
        Answer(DialogResult.Cancel)
        f.btnSaveXls.PerformClick()
        ' For 이두리 the 학년, 반 and 번호 columns are 3, 1 and 8, which the check below expects as
        ' 3학년1반8번.
        FillXls(path, "카드사용자등록", {New String() {"1", "3", "1", "7", "김하나", "010-1"}, New String() {"2", "3", "1", "8", "이두리", "010-2"}})
        AnswerFile(path)
        f.btnLoadXls.PerformClick()
        f.btn등록시작.PerformClick()
        Assert.Equal("사용자등록 DB작업 성공..", f.StripStatusLbl.Text)
        Assert.Equal("3학년1반8번", Scalar("SELECT USER_SITE_INFO FROM RF_USER_INFO WHERE SITE_ID = @p0 AND USER_NAME = N'이두리' AND USER_TEL = N'010-2'", sid))
        ' Both rows must be registered to the site today.
        Assert.Equal(2, Scalar("SELECT COUNT(*) FROM RF_USER_INFO WHERE SITE_ID = @p0 AND CAST(USER_REGISTED_DATE AS DATE) = CAST(GETDATE() AS DATE)", sid))
        f.Dispose()
        File.Delete(path)
    End Sub
    <Fact>
    Public Sub EndDatesAreAppliedCancelledAndSavedForCardHolders()
        OwnCatalog()
        ' Only a gets a card below, which decides which row 적용 acts on.
        Dim a = NewUser("현장", "가"), b = NewUser("현장", "나"), y = Now.Year + 1
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY) VALUES (10000001, N'CCCC0001')")
        Scalar("INSERT INTO RF_CARD_USER_INFO (RFID_KEY, USER_ID, REG_DATE) VALUES (N'CCCC0001', @p0, GETDATE())", a)
        Dim f = Open(New fm사용자지급종료일지정), g = f.fgrid사용자지급종료일지정
        ' Both rows are clicked, so b is the last row selected.
        Dim ra = SelectRow(g, "USER_ID", a), rb = SelectRow(g, "USER_ID", b)
        f.ym최종지급년월.Year = CStr(y) : f.ym최종지급년월.Month = "6"
        ' Only the card holder a is marked 적용완료 with the last day of June; b's status stays empty.
        f.btn적용.PerformClick()
        Assert.Equal("적용완료", g(ra, "처리상태"))
        Assert.Equal(DateSerial(y, 6, 30), CDate(g(ra, "지급종료일")).Date)
        Assert.Equal("", g(rb, "처리상태"))
        ' Cancelling clears the date and marks the row 적용취소.
        f.btn적용취소.PerformClick()
        Assert.Equal("적용취소", g(ra, "처리상태"))
        Assert.True(IsDBNull(g(ra, "지급종료일")))
        f.btn적용.PerformClick()
        Answer(DialogResult.OK)
        f.btn저장.PerformClick()
        Assert.Equal("저장성공", g(ra, "처리상태"))
        ' The saved end date is the last day of June at 23:59:59, and b's stays NULL.
        Assert.Equal(DateSerial(y, 6, 30) + New TimeSpan(23, 59, 59), Scalar("SELECT USER_EXPIRE_DATE FROM RF_USER_INFO WHERE USER_ID = @p0", a))
        Assert.True(IsDBNull(Scalar("SELECT USER_EXPIRE_DATE FROM RF_USER_INFO WHERE USER_ID = @p0", b)))
        f.Dispose()
        Connect()
    End Sub

    <Fact>
    Public Sub CardNumbersAreGeneratedAfterTheLastOneUpToTheLimit()
        OwnCatalog()
        ' With 10000005 as the last number, generation is expected to start at 10000006.
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY) VALUES (10000005, N'DDDD0005')")
        OnForm(Of fm카드번호생성)(Sub(g)
                                  Assert.Equal("10000006", g.lbl신규생성시작번호.Text)
                                  g.btnGenNumber.PerformClick()
                                  Assert.Equal("번호생성 성공", g.lbl처리결과.Text)
                                  ' 1000 numbers from 10000006 end at 10001005, bringing the table
                                  ' to 1001 cards.
                                  Assert.Equal("10001005", g.lbl최종생성번호.Text)
                                  g.btnExit.PerformClick()
                              End Sub)
        ' The menu item on the default fmMain instance opens the generator, and the handler above
        ' answers it.
        Global.vmmanager.My.MyProject.Forms.fmMain.카드번호생성ToolStripMenuItem.PerformClick()
        Assert.Equal(1001, Scalar("SELECT COUNT(*) FROM RF_CARD_INFO"))
        ' Generated numbers have no RFID_KEY yet.
        Assert.Equal(10001005, Scalar("SELECT MAX(PRINTED_NUM) FROM RF_CARD_INFO WHERE RFID_KEY IS NULL"))
        ' A number this high leaves no room for another batch, so generation is expected to fail.
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM) VALUES (99999000)")
        OnForm(Of fm카드번호생성)(Sub(g)
                                  g.btnGenNumber.PerformClick()
                                  Assert.Equal("최종생성번호 초과(생성실패)", g.lbl처리결과.Text)
                                  g.btnExit.PerformClick()
                              End Sub)
        Global.vmmanager.My.MyProject.Forms.fmMain.카드번호생성ToolStripMenuItem.PerformClick()
        ' 1002 is the previous 1001 plus the one inserted row, so the failed run added none.
        Assert.Equal(1002, Scalar("SELECT COUNT(*) FROM RF_CARD_INFO"))
        Connect()
    End Sub
    <Fact>
    Public Sub WithTooFewCardsTheSitesFirstUsersGetDifferentCardsAndTheRestNone()
        OwnCatalog()
        ' Three users on one site; the first comes with the site, and the other two are added to
        ' its SITE_ID.
        Dim ids = {NewUser("현장", "가"), 0, 0}
        Dim sid = Scalar("SELECT SITE_ID FROM RF_USER_INFO WHERE USER_ID = @p0", ids(0))
        For i = 1 To 2
            ids(i) = CInt(Scalar("INSERT INTO RF_USER_INFO (SITE_ID, USER_NAME, USER_TEL) VALUES (@p0, @p1, N'010'); SELECT CAST(SCOPE_IDENTITY() AS INT)", sid, "사용자" & i))
        Next
        Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY) VALUES (10000001, N'EEEE0001'), (10000002, N'EEEE0002')")
        Dim f = Open(New fm사용자카드할당)
        ' The handler accepts the dialog's current row, the only site in this catalog.
        OnForm(Of fm카드미할당사이트선택)(Sub(d) d.btnSelect.PerformClick())
        f.btn미할당사용자불러오기.PerformClick()
        ' A header row plus the three users.
        Assert.Equal(4, f.fgrid사용자카드할당.Rows.Count)
        Answer(DialogResult.OK, DialogResult.OK)
        f.btn카드할당시작.PerformClick()
        Assert.Contains("카드할당이 실패하였습니다.", LastMessage())
        ' Two cards for three users: the first two rows get 10000001 and 10000002, the third gets
        ' nothing, and the run reports failure.
        Assert.Equal({"10000001", "10000002", ""}, Enumerable.Range(1, 3).Select(Function(r) CStr(f.fgrid사용자카드할당(r, "할당카드번호"))))
        Assert.Equal(0, Scalar("SELECT COUNT(*) FROM RF_CARD_USER_INFO WHERE USER_ID = @p0", ids(2)))
        Assert.Equal(2, Scalar("SELECT COUNT(*) FROM RF_CARD_INFO WHERE USER_ASSIGNED_CARD = 1"))
        f.Dispose()
        Connect()
    End Sub
End Class
