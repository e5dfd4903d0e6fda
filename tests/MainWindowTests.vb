Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports vmmanager

' The main window's tabs, start-up checks and exports. fmMain's figures cover the whole database and its
' Load prompts depend on what the database lacks, so these tests use catalogs of their own.
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Shared so the MAIN_TABS rows are made only once per run, however many tests call OpenMain.
    ''' </summary>
    Private Shared tabsMade As Boolean

    ''' <summary>
    ''' xUnit makes a new instance for each test and calls Dispose after it, so every test ends back
    ''' on the shared catalog.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Connect()
    End Sub

    Private Shared Sub UseCatalog(name As String)
        ' Reconnecting first means the catalog switch starts from the shared connection;
        ' DbConnectStatus is set as well as asserted.
        Connect()
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", name)
        DbConnectStatus = funcDataBaseConnect()
        Assert.True(DbConnectStatus)
    End Sub

    ' fmMain as modStartup runs it, on a catalog with sites, machines, users, cards and dispenses but no
    ' settings or items: Load's settings prompt and item prompt are both declined, which ends the checks.
    Private Shared Function OpenMain() As fmMain
        UseCatalog("MAIN_TABS")
        ' In a single-line If the colon-joined statements run only when Not tabsMade holds.
        If Not tabsMade Then MakeTabData() : tabsMade = True
        ' Two replies, one for each of the prompts Load raises on this catalog.
        Answer(DialogResult.Cancel, DialogResult.Cancel)
        Dim m = Open(New fmMain)
        ' The item prompt being the last message shows Load got through both checks.
        Assert.Contains("저장된 품목이 없습니다.", LastMessage())
        Return m
    End Function

    Private Shared Sub MakeTabData()
        ' Order matters: the manager must exist before the site that picks it, sites before the
        ' machines and users placed on them, and cards before they are assigned.
        AddFieldManager("김관리")
        AddSite("가람현장", "김관리")
        AddSite("나래현장", Nothing)
        AddMachine("100001", "가람현장")
        AddMachine("100002", "가람현장")
        AddUser("가람현장", "1", "2", "3", "홍길동")
        AddUser("가람현장", "1", "2", "4", "이몽룡")
        AddUser("나래현장", "2", "1", "1", "성춘향")
        AddCards("AAAA0001", "AAAA0002", "AAAA0003")
        AssignCards("가람현장")
        Dim hong = CardKey("홍길동"), lee = CardKey("이몽룡")
        ' Hong is dispensed L twice and M once on 100001, and Lee gets 3 of S on 100002; the tab
        ' tests expect 2 대형, 1 중형 and 0 소형 for 100001, and 3 소형 for 100002.
        For Each x In {(hong, "L"c, "1"), (hong, "L"c, "1"), (hong, "M"c, "1")}
            Assert.True(func_GDS_OUT("100001", x.Item1, x.Item2, x.Item3))
        Next
        Assert.True(func_GDS_OUT("100002", lee, "S"c, "3"))
    End Sub

    ' ---- rows made through the program's own screens ----
    Private Shared Sub AddFieldManager(name As String)
        Using f = Open(New fm장비관리자등록관리)
            f.txt장비관리자명.Text = name : f.txt전화.Text = "010-1111-2222"
            f.btnSave.PerformClick()
        End Using
    End Sub

    Private Shared Sub AddSite(name As String, manager As String)
        Using f = Open(New fm현장등록관리)
            f.txt현장명.Text = name : f.txt현장담당자명.Text = name & "담당"
            If manager IsNot Nothing Then
                ' Registered before the label click that opens the search, so the dialog picks the
                ' manager as soon as it shows.
                OnForm(Of fm장비관리자검색)(Sub(d) Pick(d.fgrid장비관리자검색, "장비관리자명", manager, d.btnSelect))
                ' Label has no PerformClick, so the click is raised through LabelClick.
                LabelClick(f.lblFindFieldEmp)
            End If
            f.btnSave.PerformClick()
        End Using
    End Sub

    Private Shared Sub AddMachine(serial As String, site As String)
        Using f = Open(New fm장비등록관리)
            f.txt장비코드.Text = serial : f.rb설치운용.Checked = True
            OnForm(Of fm현장검색)(Sub(d) Pick(d.fgrid현장검색, "현장명", site, d.btnSelect))
            LabelClick(f.lblFind현장)
            f.btnSave.PerformClick()
        End Using
    End Sub

    Private Shared Sub AddUser(site As String, grade As String, cls As String, no As String, name As String)
        Using f = Open(New fm사용자등록및카드할당개별)
            ' btnNew starts a blank record before the fields are filled.
            f.btnNew.PerformClick()
            f.txt사용자명.Text = name : f.txt학년.Text = grade : f.txt반.Text = cls : f.txt번호.Text = no : f.txt전화.Text = "010-3333-4444"
            OnForm(Of fm현장검색)(Sub(d) Pick(d.fgrid현장검색, "현장명", site, d.btnSelect))
            LabelClick(f.lblFind현장)
            f.btnSave.PerformClick()
        End Using
    End Sub

    ' Cards as fm카드등록관리 registers them from its .xls file (numbers 10000001, 10000002, ...).
    Private Shared Sub AddCards(ParamArray keys() As String)
        Using f = Open(New fm카드등록관리)
            Dim g = f.fgrid카드파일
            ' One extra row for the grid's header row.
            g.Rows.Count = keys.Length + 1
            For i = 1 To keys.Length
                ' Row i gets 순번 10000000 + i and the printed number split into "1000" and i as
                ' four digits; for i = 2 that gives 10000002, "1000" and "0002".
                g(i, "순번") = CStr(10000000 + i) : g(i, "PRINTED_NUM1") = "1000" : g(i, "PRINTED_NUM2") = Format(i, "0000") : g(i, "RFID_KEY") = keys(i - 1)
            Next
            f.btn등록시작.PerformClick()
        End Using
    End Sub

    Private Shared Sub AssignCards(site As String)
        Using f = Open(New fm사용자카드할당)
            OnForm(Of fm카드미할당사이트선택)(Sub(d) Pick(d.fgrid카드미할당사이트선택, "현장명", site, d.btnSelect))
            f.btn미할당사용자불러오기.PerformClick()
            f.btn카드할당시작.PerformClick()
        End Using
    End Sub

    Private Shared Sub AddItem(name As String, size As String)
        Using f = Open(New fm품목등록관리)
            f.txt품목명.Text = name
            ' Any size other than "L" is saved as 중형.
            If size = "L" Then f.rb규격_대형.Checked = True Else f.rb규격_중형.Checked = True
            f.btnSave.PerformClick()
        End Using
    End Sub

    Private Shared Sub AddSupplier(name As String)
        Using f = Open(New fm매입처등록관리)
            f.txt매입처명.Text = name
            f.btnSave.PerformClick()
        End Using
    End Sub

    ' A receipt (fm입고전표, from supplier who) or issue (fm출고전표, to field manager who) slip of one item line; the
    ' name typed in the box is looked up in the search form when the focus leaves it.
    Private Shared Sub AddSlip(f As Form, day As Date, who As String, item As String, qty As Integer)
        ' The Using disposes the form the caller built.
        Using f
            Open(f)
            ' The date is set before btnNew starts the slip.
            CType(f.Controls.Find("dtSlipDate", True)(0), DateTimePicker).Value = day
            Click(f, "btnNew")
            Dim box = f.Controls.Find(If(TypeOf f Is fm입고전표, "txtClientName", "txtEmpName"), True)(0)
            Dim g = CType(f.Controls.Find("fGrid", True)(0), C1FlexGrid)
            ' The search dialog opens when focus leaves the name box, so its handler is registered
            ' first and just accepts the current row.
            If TypeOf f Is fm입고전표 Then OnForm(Of fm매입처검색)(Sub(d) d.btnSelect.PerformClick()) Else OnForm(Of fm장비관리자검색)(Sub(d) d.btnSelect.PerformClick())
            ' Focus goes to the box, the text is typed, and moving focus to the grid is what makes
            ' the box lose focus and start the lookup.
            box.Focus() : box.Text = who
            g.Focus()
            ' The item code is looked up by name in the 품목 table and written into the first line.
            g(1, "품목코드") = Scalar("SELECT 품목코드 FROM 품목 WHERE 품목명 = @p0", item)
            g(1, If(TypeOf f Is fm입고전표, "입고수량", "출고수량")) = qty
            Click(f, "btnSave")
        End Using
    End Sub

    ' fm재고마감 on a month: 집계, then 마감, which writes the next month's opening stock.
    Private Shared Sub CloseMonth(f As fm재고마감, month As Date)
        f.ym품목재고현황.Year = CStr(month.Year) : f.ym품목재고현황.Month = CStr(month.Month)
        f.btnRefresh품목재고현황.PerformClick()
        f.btn마감시작.PerformClick()
    End Sub

    Private Shared Function CardKey(user As String) As String
        Return CStr(Scalar("SELECT C.RFID_KEY FROM RF_CARD_USER_INFO C JOIN RF_USER_INFO U ON U.USER_ID = C.USER_ID WHERE U.USER_NAME = @p0", user))
    End Function

    ''' <summary>
    ''' When several rows match, the last one stays selected; when none match, the current row is
    ''' kept and OK is still clicked.
    ''' </summary>
    Private Shared Sub Pick(g As C1FlexGrid, col As String, value As String, ok As Button)
        For r = 1 To g.Rows.Count - 1
            If CStr(g(r, col)) = value Then g.Row = r
        Next
        ok.PerformClick()
    End Sub

    ' Types text into a grid cell as the keyboard does: a key starts the editor, Enter ends it.
    Private Shared Sub TypeCell(g As C1FlexGrid, r As Integer, col As String, text As String)
        g.Select(r, g.Cols(col).Index)
        ' OnKeyPress is protected, so it is invoked through reflection; the first character is
        ' what starts the cell editor.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyPressEventArgs(text(0))})
        ' The editor then holds the whole text, not just the key that opened it.
        g.Editor.Text = text
        ' Enter on the editor ends the edit and commits the value to the cell.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g.Editor, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Shared Sub LabelClick(l As Label)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
    End Sub

    ' The grid row whose column col reads value (-1 if none).
    Private Shared Function RowOf(g As C1FlexGrid, col As Object, value As String) As Integer
        For r = 1 To g.Rows.Count - 1
            ' Convert.ToString turns an empty cell into "", so it is compared without a null
            ' check.
            If Convert.ToString(g(r, col)) = value Then Return r
        Next
        Return -1
    End Function

    <Fact>
    Public Sub StartupChecksOnAnEmptyDatabaseLeadToSettingsItemsClosingAndOpeningStock()
        ' A catalog with no settings or items, so every Load check fires in turn.
        UseCatalog("MAIN_STARTUP")
        Dim opened As New List(Of String)
        ' Each handler records its form's name, so the asserted order shows the sequence in which
        ' Load opens the forms.
        OnForm(Of fm설정)(Sub(f)
                          opened.Add("설정") : f.btnExit.PerformClick()
                      End Sub)
        OnForm(Of fm품목등록관리)(Sub(f)
                                opened.Add("품목")
                                ' Saving one 장갑 item of size L lets the item check pass.
                                f.txt품목명.Text = "장갑" : f.rb규격_대형.Checked = True
                                f.btnSave.PerformClick() : f.btnExit.PerformClick()
                            End Sub)
        OnForm(Of fm재고마감)(Sub(f)
                              ' Closing last month writes this month's opening stock, which the
                              ' final query counts.
                              opened.Add("마감") : CloseMonth(f, Today.AddMonths(-1)) : f.btnExit.PerformClick()
                          End Sub)
        OnForm(Of fm기초재고등록관리)(Sub(f)
                                  opened.Add("기초재고") : f.btnExit.PerformClick()
                              End Sub)
        ' Messages before Load are skipped, so only this Load's prompts are counted.
        Dim n = Messages.Count
        Open(New fmMain).Dispose()
        Assert.Equal({"설정", "품목", "마감", "기초재고"}, opened)
        Dim prompts = Messages.Skip(n).Where(Function(x) x.Contains("열겠습니까?") OrElse x.Contains("입력하시겠습니까?")).ToList()
        Assert.Equal(4, prompts.Count)
        Assert.Contains("저장된 기초 설정이 없습니다.", prompts(0))
        Assert.Contains("저장된 품목이 없습니다.", prompts(1))
        Assert.Contains("저장된 기초 재고가 없습니다.", prompts(2))
        ' One 품목재고 row for this month with size L, written by last month's close.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM 품목재고 WHERE 작업년월 = @p0 AND 규격코드 = 'L'", Format(Today, "yyyy-MM"))))
    End Sub

    <Fact>
    Public Sub SiteTabShowsManagerAndInstalledMachinesWithATotalRow()
        Using m = OpenMain()
            ' The last grid row is the 소계 total row.
            Dim g = m.fgrid현장정보, r = RowOf(g, "현장명", "가람현장"), last = g.Rows.Count - 1
            Assert.Equal("김관리", g(r, "장비관리자명"))
            Assert.Equal(2, CInt(g(r, "설치장비수량")))
            ' 나래현장 was added without machines.
            Assert.Equal(0, CInt(g(RowOf(g, "현장명", "나래현장"), "설치장비수량")))
            Assert.Equal("소계", g(last, 1))
            Assert.Equal(2, CInt(g(last, "설치장비수량")))
        End Using
    End Sub

    <Fact>
    Public Sub MachineTabSumsEachSizePerDayAndMachineWithATotalRow()
        Using m = OpenMain()
            m.dt종합정보.SelectedTab = m.dtp장비별품목지급집계
            m.btnResult장비별품목지급집계.PerformClick()
            Dim g = m.fgrid장비별품목지급집계, r = RowOf(g, "장비코드", "100001"), last = g.Rows.Count - 1
            ' The dispenses in MakeTabData were made today.
            Assert.Equal(Format(Now, "yyyy-MM-dd"), g(r, "지급일"))
            ' 2 + 1 + 0 = 3 in 지급소계; the totals row adds Lee's 3 소형 to give 2, 1, 3 and 6.
            Assert.Equal({2, 1, 0, 3}, {"대형", "중형", "소형", "지급소계"}.Select(Function(c) CInt(g(r, c))))
            Assert.Equal(3, CInt(g(RowOf(g, "장비코드", "100002"), "소형")))
            Assert.Equal("소계", g(last, 1))
            Assert.Equal({2, 1, 3, 6}, {"대형", "중형", "소형", "지급소계"}.Select(Function(c) CInt(g(last, c))))
        End Using
    End Sub

    <Fact>
    Public Sub UserTabSumsEachSizePerUserAndCardWithATotalRow()
        Using m = OpenMain()
            m.dt종합정보.SelectedTab = m.dtp사용자별품목지급집계
            m.btnResult사용자별품목지급집계.PerformClick()
            Dim g = m.fgrid사용자별품목지급집계, r = RowOf(g, "사용자명", "홍길동"), last = g.Rows.Count - 1
            Assert.Equal("가람현장", g(r, "현장명"))
            ' The card number is compared as text here and as a number in the card tabs.
            Assert.Equal(CStr(Scalar("SELECT PRINTED_NUM FROM RF_CARD_INFO WHERE RFID_KEY = @p0", CardKey("홍길동"))), g(r, "카드번호"))
            Assert.Equal({2, 1, 0, 3}, {"대형", "중형", "소형", "지급소계"}.Select(Function(c) CInt(g(r, c))))
            Assert.Equal({2, 1, 3, 6}, {"대형", "중형", "소형", "지급소계"}.Select(Function(c) CInt(g(last, c))))
        End Using
    End Sub

    <Fact>
    Public Sub UserCardTabListsEachUserWithCardAndIssueState()
        Using m = OpenMain()
            m.dt종합정보.SelectedTab = m.dtp사용자별카드발급현황
            Dim g = m.fgrid사용자별카드발급현황, r = RowOf(g, "사용자명", "홍길동")
            Assert.Equal(CInt(Scalar("SELECT PRINTED_NUM FROM RF_CARD_INFO WHERE RFID_KEY = @p0", CardKey("홍길동"))), CInt(g(r, "카드번호")))
            Assert.Equal({"가람현장", "1", "2", "3", "발급"}, {"현장명", "학년", "반", "번호", "발급상태"}.Select(Function(c) CStr(g(r, c))))
            ' 성춘향's site was not part of AssignCards, so no card was issued to that user.
            Assert.Equal("미발급", g(RowOf(g, "사용자명", "성춘향"), "발급상태"))
            ' USER_ID stays in the grid as a hidden column.
            Assert.False(g.Cols("USER_ID").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CardTabListsEveryCardWithItsHolder()
        Using m = OpenMain()
            m.dt종합정보.SelectedTab = m.dtp보유카드발급현황
            Dim g = m.fgrid보유카드발급현황, r = RowOf(g, "사용자명", "홍길동")
            ' Three cards, not counting the header row.
            Assert.Equal(3, g.Rows.Count - 1)
            Assert.Equal(CInt(Scalar("SELECT PRINTED_NUM FROM RF_CARD_INFO WHERE RFID_KEY = @p0", CardKey("홍길동"))), CInt(g(r, "카드번호")))
            Assert.Equal({"가람현장", "발급", "1학년2반3번"}, {"현장명", "카드상태", "사용자정보"}.Select(Function(c) CStr(g(r, c))))
            ' Only the two 가람현장 users were assigned cards, so 10000003 is expected to stay 미발급.
            Assert.Equal("미발급", g(RowOf(g, "카드번호", "10000003"), "카드상태"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportOfATabWritesItsRowsToAnXlsAndAnEmptyTabIsRefused()
        ' No extension is given, and the export is expected to add ".xls".
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "장비별_" & Guid.NewGuid().ToString("N"))
        Using m = OpenMain()
            m.dt종합정보.SelectedTab = m.dtp장비별품목지급집계
            m.btnExportXls장비별품목지급집계.PerformClick()
            ' Before 조회 the grid has no rows, so the export is refused.
            Assert.StartsWith("내려받을 정보가 없습니다.", LastMessage())
            m.btnResult장비별품목지급집계.PerformClick()
            ' AnswerFile supplies the path for the save dialog the next export opens.
            AnswerFile(path)
            m.btnExportXls장비별품목지급집계.PerformClick()
            path &= ".xls"
            Assert.Equal(path & " 파일 저장성공...", LastMessage())
        End Using
        Using g As New C1FlexGrid
            ' IncludeFixedCells loads the header row too, so row 0 holds the column titles.
            g.LoadExcel(path, g.LoadExcelSheetNames(path)(0), FileFlags.IncludeFixedCells)
            ' Column 2 is 장비코드, since the titles start at column 1 with 지급일.
            Dim r = RowOf(g, 2, "100001")
            Assert.Equal({"지급일", "장비코드", "대형", "중형", "소형", "지급소계"}, Enumerable.Range(1, 6).Select(Function(c) CStr(g(0, c))))
            ' Columns 3 to 6 are 대형, 중형, 소형 and 지급소계.
            Assert.Equal({2, 1, 0, 3}, Enumerable.Range(3, 4).Select(Function(c) CInt(g(r, c))))
            Assert.Equal("소계", g(g.Rows.Count - 1, 1))
        End Using
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub StockTabShowsOpeningStockReceiptsIssuesDispensesAndStockPerSize()
        UseCatalog("MAIN_STOCK")
        AddItem("장갑", "L") : AddItem("마스크", "M")
        AddSupplier("한빛상사") : AddFieldManager("박직원")
        ' Closing last month creates this month's opening rows, which btnLoad then brings into the
        ' grid.
        Using f = Open(New fm재고마감) : CloseMonth(f, Today.AddMonths(-1)) : End Using
        Using f = Open(New fm기초재고등록관리)
            f.btnLoad.PerformClick()
            Dim g = f.fgrid기초재고등록관리, r = RowOf(g, "규격코드", "L")
            ' Typed through the cell editor so the grid's edit handling runs on them.
            TypeCell(g, r, "수정재고_사무실", "10") : TypeCell(g, r, "수정재고_직원", "4")
            f.btnSave.PerformClick()
        End Using
        ' The partial name "한빛" is resolved by the supplier search.
        AddSlip(New fm입고전표, Today, "한빛", "장갑", 5)
        AddSlip(New fm입고전표, Today, "한빛", "마스크", 7)
        AddSlip(New fm출고전표, Today, "박직원", "장갑", 3)
        Assert.True(func_GDS_OUT("100001", "BBBB0001", "L"c, "6"))
        ' Only one reply here, where OpenMain queues two.
        Answer(DialogResult.Cancel)
        Using m = Open(New fmMain)
            m.dt종합정보.SelectedTab = m.dtp품목재고현황
            m.btnRefresh품목재고현황.PerformClick()
            Dim g = m.fgrid품목재고현황, l = RowOf(g, "규격코드", "L"), last = g.Rows.Count - 1
            Dim cols = {"시작재고_전체", "금월입고_전체", "금월지급_전체", "전체현재고", "시작재고_사무실", "금월입고_사무실", "사무실재고", "시작재고_직원", "금월직원출고", "금월지급", "직원재고"}
            Assert.Equal(Format(Today, "yyyy-MM"), g(l, "작업년월"))
            Assert.Equal("대형", g(l, "규격"))
            ' Worked through for L: opening 10 office + 4 staff = 14; office 10 + 5 received − 3
            ' issued to staff = 12; staff 4 + 3 − 6 dispensed = 1; total 14 + 5 − 6 = 13.
            Assert.Equal({14, 5, 6, 13, 10, 5, 12, 4, 3, 6, 1}, cols.Select(Function(c) CInt(g(l, c))))
            Assert.Equal({0, 7, 0, 7, 0, 7, 7, 0, 0, 0, 0}, cols.Select(Function(c) CInt(g(RowOf(g, "규격코드", "M"), c))))
            Assert.Equal("소계", g(last, 1))
            ' The totals row adds M's 7 received to L's figures.
            Assert.Equal({14, 12, 6, 20, 10, 12, 19, 4, 3, 6, 1}, cols.Select(Function(c) CInt(g(last, c))))
        End Using
    End Sub
End Class
