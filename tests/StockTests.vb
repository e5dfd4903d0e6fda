Imports C1.Win.C1FlexGrid
Imports vmmanager

''' <summary>
''' Each test connects first, then drives one form through its buttons and checks both the grid and
''' the database, so every test depends on the database being reachable.
''' </summary>
Public Class StockTests
    ''' <summary>
    ''' Scans data rows from 1, skipping header row 0, and returns the first whose cell equals
    ''' value; First throws when nothing matches, which fails the test. Object.Equals needs matching
    ''' types, so a String value never matches an Integer cell.
    ''' </summary>
    Private Shared Function RowOf(g As C1FlexGrid, col As String, value As Object) As Integer
        Return Enumerable.Range(1, g.Rows.Count - 1).First(Function(r) Equals(g(r, col), value))
    End Function

    <Fact>
    Public Sub ItemIsSavedListedAndUpdated()
        Connect()
        Dim name = "볼펜" & Tag()
        Using f = Open(New fm품목등록관리)
            Push(f, "btnNew")
            f.txt품목명.Text = name
            f.rb규격_중형.Checked = True
            f.txt구분.Text = "문구"
            f.rb생산상태_단종.Checked = True
            Push(f, "btnSave")
            ' The new item should appear in the grid after the save; RowOf finds it by the unique
            ' tagged name.
            Dim g = f.fgrid품목등록관리, r = RowOf(g, "품목명", name)
            Assert.Equal({"중형", "단종", "문구"}, {g(r, "규격"), g(r, "생산상태"), g(r, "구분")})

            ' Selecting the row loads the record back into the edit boxes, and the following save
            ' then works on that record.
            g.Select(r, g.Cols("품목명").Index)
            Assert.Equal(name, f.txt품목명.Text)
            f.rb규격_기타.Checked = True
            f.txt메모.Text = "수정"
            Push(f, "btnSave")
            ' The query joins the stored codes and memo: 기타 is stored as 'E' and 단종 as 2, giving
            ' "E:2:수정".
            Assert.Equal("E:2:수정", CStr(Scalar("SELECT 규격코드 + ':' + CAST(생산상태코드 AS NVARCHAR(5)) + ':' + 메모 FROM 품목 WHERE 품목명 = @p0", name)))
        End Using
    End Sub

    <Fact>
    Public Sub SupplierIsSavedListedAndUpdated()
        Connect()
        Dim name = "매입처" & Tag()
        Using f = Open(New fm매입처등록관리)
            Push(f, "btnNew")
            f.txt매입처명.Text = name
            f.txt매입처담당자명.Text = "홍길동"
            f.txt일반전화.Text = "02-123-4567"
            Push(f, "btnSave")
            Dim g = f.fgrid매입처등록관리, r = RowOf(g, "매입처명", name)
            Assert.Equal({"홍길동", "02-123-4567"}, {g(r, "매입처담당자명"), g(r, "일반전화")})

            g.Select(r, g.Cols("매입처명").Index)
            f.txt휴대전화.Text = "010-1111-2222"
            Push(f, "btnSave")
            Assert.Equal("010-1111-2222", Scalar("SELECT 휴대전화 FROM 매입처 WHERE 매입처명 = @p0", name))
        End Using
    End Sub

    <Fact>
    Public Sub OpeningStockIsEditedRestoredAndSaved()
        Connect()
        ' Seeds two sizes for 2047-03 with opening stock office/staff of L 3/1 and M 4/2.
        Scalar("INSERT INTO 품목재고 (작업년월, 규격코드, 시작재고_사무실, 시작재고_직원) VALUES ('2047-03', 'L', 3, 1), ('2047-03', 'M', 4, 2)")
        Using f = Open(New fm기초재고등록관리)
            f.ym.Year = "2047" : f.ym.Month = "3"
            Push(f, "btnLoad")
            Dim g = f.fgrid기초재고등록관리
            g.Select(RowOf(g, "규격코드", "L"), g.Cols("수정재고_사무실").Index)
            TypeHere(g, "13")
            g.Select(RowOf(g, "규격코드", "M"), g.Cols("수정재고_직원").Index)
            TypeHere(g, "9")
            Press(g, Keys.Delete)
            Push(f, "btnSave")
            Assert.Equal("기초 품목 재고의 저장이 성공하였습니다.", LastMessage())
        End Using
        ' Runs after the form is closed and expects L at 13/1 and M unchanged, concatenated as
        ' "L13/1M4/2".
        Assert.Equal("L13/1M4/2", CStr(Scalar("SELECT 규격코드 + CAST(시작재고_사무실 AS NVARCHAR(9)) + '/' + CAST(시작재고_직원 AS NVARCHAR(9)) FROM 품목재고 WHERE 작업년월 = '2047-03' AND 규격코드 = 'L'")) &
                                  CStr(Scalar("SELECT 규격코드 + CAST(시작재고_사무실 AS NVARCHAR(9)) + '/' + CAST(시작재고_직원 AS NVARCHAR(9)) FROM 품목재고 WHERE 작업년월 = '2047-03' AND 규격코드 = 'M'")))
    End Sub

    <Fact>
    Public Sub ClosingAMonthCarriesItsStockIntoTheNextMonth()
        Connect()
        Dim item = NewItem("볼펜" & Tag(), "L")
        Scalar("INSERT INTO 품목재고 (작업년월, 규격코드, 시작재고_사무실, 시작재고_직원) VALUES ('2048-05', 'L', 10, 5);
                INSERT INTO 입고전표 (전표번호, 입고일) VALUES ('48050001', '2048-05-01'); INSERT INTO 입고전표SUB (전표번호, 품목코드, 입고수량) VALUES ('48050001', @p0, 20);
                INSERT INTO 출고전표 (전표번호, 출고일) VALUES ('48050001', '2048-05-31'); INSERT INTO 출고전표SUB (전표번호, 품목코드, 출고수량) VALUES ('48050001', @p0, 12);
                INSERT INTO RF_CARD_INFO_USING_HISTORY (USING_DATETIME, GDS_TYPE, USING_CNT) VALUES ('2048-05-15 10:00:00', 'L', 8)", item)
        Using f = Open(New fm재고마감)
            f.ym품목재고현황.Year = "2048" : f.ym품목재고현황.Month = "5"
            Push(f, "btnRefresh품목재고현황")
            Dim g = f.fgrid재고마감, r = RowOf(g, "규격코드", "L")
            ' Office is 10 opening + 20 in − 12 out = 18. Staff is 5 + 12 out − 8 card uses = 9.
            Assert.Equal({18, 9}, {CInt(g(r, "사무실재고")), CInt(g(r, "직원재고"))})
            Push(f, "btn마감시작")
            Assert.Equal("마감 작업 성공", LastMessage())
            ' Closing must write each grid row's closing stock as that size's opening stock for
            ' 2048-06.
            For i = 1 To g.Rows.Count - 1
                Assert.Equal($"{g(i, "사무실재고")}/{g(i, "직원재고")}", CStr(Scalar("SELECT CAST(시작재고_사무실 AS NVARCHAR(9)) + '/' + CAST(시작재고_직원 AS NVARCHAR(9)) FROM 품목재고 WHERE 작업년월 = '2048-06' AND 규격코드 = @p0", g(i, "규격코드"))))
            Next
        End Using
    End Sub
End Class
