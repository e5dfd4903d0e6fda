Imports C1.C1Excel
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid for the month chosen in ym품목재고현황: resets the grid, builds a 14-column
    ''' table, runs one query and binds the result. Errors are shown in message boxes and never
    ''' rethrown.
    ''' </summary>
    Private Sub Load품목재고현황()
        Dim dtb품목재고현황 As New DataTable("tbl")       '리턴될 결과값을 담을 데이터테이블 선언 및 생성
        Dim i As Integer                          '반복문에 사용될 인덱스 변수
        Dim strQuery As String                              '쿼리문으로 사용될 문자열 변수 선언
        InitGrid품목재고현황()
        dtb품목재고현황.Clear()                             '결과값을 담을 데이터테이블 클리어
        dtb품목재고현황.Columns.Add("작업년월", GetType(String))         '작업년월을 담을 컬럼 추가
        dtb품목재고현황.Columns("작업년월").Caption = "작업년월"               '작업년월 캡션 작성
        dtb품목재고현황.Columns.Add("규격코드", GetType(String))         '규격코드를 담을 컬럼 추가
        dtb품목재고현황.Columns("규격코드").Caption = "규격코드"               '규격코드 캡션 작성
        dtb품목재고현황.Columns.Add("규격", GetType(String))         '규격을 담을 컬럼 추가
        dtb품목재고현황.Columns("규격").Caption = "규격"                   '규격 캡션 작성
        dtb품목재고현황.Columns.Add("시작재고_전체", GetType(Integer))         '시작재고 전체 담을 컬럼 추가
        dtb품목재고현황.Columns("시작재고_전체").Caption = "시작재고_전체"           '시작재고_전체 캡션 작성
        dtb품목재고현황.Columns.Add("금월입고_전체", GetType(Integer))        '금월입고_전체 담을 컬럼 추가
        dtb품목재고현황.Columns("금월입고_전체").Caption = "금월입고_전체"           '금월입고 전체 캡션 작성
        dtb품목재고현황.Columns.Add("금월지급_전체", GetType(Integer))        '금월지급_전체 담을 컬럼 추가
        dtb품목재고현황.Columns("금월지급_전체").Caption = "금월지급_전체"           '금월지급_전체 캡션 작성
        dtb품목재고현황.Columns.Add("전체현재고", GetType(Integer))        '전체현재고 담을 컬럼 추가
        dtb품목재고현황.Columns("전체현재고").Caption = "전체현재고"           '전체현재고 캡션 작성
        dtb품목재고현황.Columns.Add("시작재고_사무실", GetType(Integer))        '시작재고_사무실 담을 컬럼 추가
        dtb품목재고현황.Columns("시작재고_사무실").Caption = "시작재고_사무실"           '시작재고_사무실 캡션 작성
        dtb품목재고현황.Columns.Add("금월입고_사무실", GetType(Integer))        '금월입고_사무실 담을 컬럼 추가
        dtb품목재고현황.Columns("금월입고_사무실").Caption = "금월입고_사무실"           '금월입고_사무실 캡션 작성
        dtb품목재고현황.Columns.Add("사무실재고", GetType(Integer))        '사무실재고 담을 컬럼 추가
        dtb품목재고현황.Columns("사무실재고").Caption = "사무실재고"           '사무실재고 캡션 작성
        dtb품목재고현황.Columns.Add("시작재고_직원", GetType(Integer))        '시작재고_직원 담을 컬럼 추가
        dtb품목재고현황.Columns("시작재고_직원").Caption = "시작재고_직원"           '시작재고_직원 캡션 작성
        dtb품목재고현황.Columns.Add("금월직원출고", GetType(Integer))        '금월직원출고 담을 컬럼 추가
        dtb품목재고현황.Columns("금월직원출고").Caption = "금월직원출고"           '금월직원출고 캡션 작성
        dtb품목재고현황.Columns.Add("금월지급", GetType(Integer))        '금월지급 담을 컬럼 추가
        dtb품목재고현황.Columns("금월지급").Caption = "금월지급"           '금월지급 캡션 작성
        dtb품목재고현황.Columns.Add("직원재고", GetType(Integer))        '직원재고 담을 컬럼 추가
        dtb품목재고현황.Columns("직원재고").Caption = "직원재고"           '직원재고 캡션 작성
        strQuery = ""                                      '쿼리문 구성선언
        ' The date variables hold 19 characters, enough for a date with seconds. A longer value is
        ' cut to 19 characters when it is assigned.
        strQuery = strQuery & "DECLARE @작업년월     NVARCHAR(7)                                       " & vbCrLf
        strQuery = strQuery & "DECLARE @작업시작일시 NVARCHAR(19)                                       " & vbCrLf
        strQuery = strQuery & "DECLARE @작업종료일시 NVARCHAR(19)                                       " & vbCrLf
        ' Each single quote is doubled so the value stays inside its T-SQL string literal.
        strQuery = strQuery & "SET     @작업년월     = '" & Replace(ym품목재고현황.YearMonth, "'", "''") & "'                        " & vbCrLf
        strQuery = strQuery & "SET     @작업시작일시 = '" & Replace(ym품목재고현황.DateFirst, "'", "''") & "'                        " & vbCrLf
        strQuery = strQuery & "SET     @작업종료일시 = '" & Replace(ym품목재고현황.DateLast, "'", "''") & "'                        " & vbCrLf
        strQuery = strQuery & "SELECT                                                                   " & vbCrLf
        strQuery = strQuery & "     @작업년월                            AS 작업년월                    " & vbCrLf
        strQuery = strQuery & "    , 품목.규격코드                                                      " & vbCrLf
        strQuery = strQuery & "    , CASE 품목.규격코드                                                 " & vbCrLf
        strQuery = strQuery & "        WHEN 'L' THEN '대형'                                              " & vbCrLf
        strQuery = strQuery & "        WHEN 'M' THEN '중형'                                              " & vbCrLf
        strQuery = strQuery & "        WHEN 'S' THEN '소형'                                              " & vbCrLf
        ' A NULL code also falls through to ELSE, because a simple CASE never matches NULL.
        strQuery = strQuery & "        ELSE '기타'                                                       " & vbCrLf
        strQuery = strQuery & "      END                                 AS    규격                       " & vbCrLf
        ' The alias without AS is still valid T-SQL and names the column 시작재고_전체.
        strQuery = strQuery & "    ,ISNULL(재고.시작재고_사무실,0) + ISNULL(재고.시작재고_직원   ,0)    시작재고_전체    " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(입고.입고소계           ,0)  AS    금월입고_전체             " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(지급.소계               ,0)  AS    금월지급_전체             " & vbCrLf
        ' Total current stock is office start plus staff start plus received, minus dispensed.
        ' Staff issues only move stock from office to staff, so they cancel out. With office 10,
        ' staff 4, received 5 and dispensed 6, this gives 13, the sum of the office and staff
        ' figures below.
        strQuery = strQuery & "    ,(ISNULL(재고.시작재고_사무실,0) + ISNULL(재고.시작재고_직원  ,0) + ISNULL(입고.입고소계 ,0) ) " & vbCrLf
        strQuery = strQuery & "    - ISNULL(지급.소계 ,0)              AS    전체현재고           " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(재고.시작재고_사무실,0)  AS    시작재고_사무실          " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(입고.입고소계           ,0)  AS    금월입고_사무실           " & vbCrLf
        ' Office stock is office start plus received, minus issued to staff. With 10 + 5 - 3 this
        ' gives 12.
        strQuery = strQuery & "    ,(ISNULL(재고.시작재고_사무실,0) + ISNULL(입고.입고소계  ,0)) - ISNULL(출고.출고소계 ,0) AS 사무실재고 " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(재고.시작재고_직원  ,0)  AS    시작재고_직원            " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(출고.출고소계           ,0)  AS    금월직원출고           " & vbCrLf
        strQuery = strQuery & "    ,ISNULL(지급.소계               ,0)  AS    금월지급             " & vbCrLf
        ' Staff stock is staff start plus issued to staff, minus dispensed by card. With 4 + 3 - 6
        ' this gives 1.
        strQuery = strQuery & "    ,(ISNULL(재고.시작재고_직원 ,0) + ISNULL(출고.출고소계   ,0)) - ISNULL(지급.소계     ,0) AS 직원재고 " & vbCrLf
        strQuery = strQuery & "FROM                                                                     " & vbCrLf
        strQuery = strQuery & "(                                                                        " & vbCrLf
        ' Every distinct size code in 품목 yields one row, so codes with no movement still show with
        ' zeros from the ISNULL defaults.
        strQuery = strQuery & "    SELECT DISTINCT 규격코드 FROM 품목                                            " & vbCrLf
        strQuery = strQuery & ") AS 품목                                                                        " & vbCrLf
        strQuery = strQuery & "LEFT JOIN                                                                " & vbCrLf
        strQuery = strQuery & "(                                                                        " & vbCrLf
        strQuery = strQuery & "    SELECT                                                          " & vbCrLf
        strQuery = strQuery & "        재고.작업년월 , 재고.규격코드 , 재고.시작재고_사무실 , 재고.시작재고_직원 FROM 품목재고 AS 재고              " & vbCrLf
        strQuery = strQuery & "    WHERE   " & vbCrLf
        ' Both bounds are the same value, so only stock rows for exactly the chosen month match.
        strQuery = strQuery & "        작업년월 >= @작업년월 AND 작업년월 <= @작업년월             " & vbCrLf
        strQuery = strQuery & ") AS 재고               ON 품목.규격코드 = 재고.규격코드        " & vbCrLf
        strQuery = strQuery & "LEFT JOIN                                                                " & vbCrLf
        strQuery = strQuery & "(                                                                        " & vbCrLf
        strQuery = strQuery & "    SELECT                                                                        " & vbCrLf
        ' Style 25 renders the time as year-month-day then time, and NVARCHAR(7) keeps only the
        ' first seven characters, the year and month. The query window covers one month, so this
        ' yields one row per GDS_TYPE.
        strQuery = strQuery & "         CONVERT(NVARCHAR(7) , USING_DATETIME , 25) AS 작업월" & "," & "GDS_TYPE AS 규격코드" & "," & " " & "SUM(ISNULL(USING_CNT,0)) AS 소계   " & vbCrLf
        strQuery = strQuery & "    FROM                                                          " & vbCrLf
        strQuery = strQuery & "        RF_CARD_INFO_USING_HISTORY                                " & vbCrLf
        strQuery = strQuery & "    WHERE                    " & vbCrLf
        strQuery = strQuery & "        USING_DATETIME >= @작업시작일시           " & vbCrLf
        strQuery = strQuery & "        AND  " & vbCrLf
        ' The end bound is inclusive, so a use stamped exactly at @작업종료일시 is counted.
        strQuery = strQuery & "        USING_DATETIME <= @작업종료일시        " & vbCrLf
        strQuery = strQuery & "    GROUP BY      " & vbCrLf
        strQuery = strQuery & "        CONVERT(NVARCHAR(7) , USING_DATETIME , 25) , GDS_TYPE    " & vbCrLf
        strQuery = strQuery & ") AS 지급               ON 품목.규격코드 = 지급.규격코드 " & vbCrLf
        strQuery = strQuery & "LEFT JOIN  " & vbCrLf
        strQuery = strQuery & "(                                                                        " & vbCrLf
        strQuery = strQuery & "    SELECT P.규격코드 , SUM(ISNULL(S.입고수량,0)) AS 입고소계 FROM 입고전표 M LEFT JOIN 입고전표SUB S ON M.전표번호 = S.전표번호 " & vbCrLf
        strQuery = strQuery & "                                                                              LEFT JOIN 품목 P        ON S.품목코드 = P.품목코드 " & vbCrLf
        strQuery = strQuery & "    WHERE " & vbCrLf
        strQuery = strQuery & "        M.입고일 >=  @작업시작일시           " & vbCrLf
        strQuery = strQuery & "        AND  " & vbCrLf
        strQuery = strQuery & "        M.입고일 <=  @작업종료일시        " & vbCrLf
        ' Lines whose 품목코드 has no match in 품목 are grouped under a NULL code, and a NULL code never
        ' satisfies an equality join.
        strQuery = strQuery & "    GROUP BY P.규격코드 " & vbCrLf
        strQuery = strQuery & ") AS 입고               ON 품목.규격코드 = 입고.규격코드      " & vbCrLf
        strQuery = strQuery & "LEFT JOIN  " & vbCrLf
        strQuery = strQuery & "(                                                                        " & vbCrLf
        strQuery = strQuery & "    SELECT P.규격코드 , SUM(ISNULL(S.출고수량,0)) AS 출고소계 FROM 출고전표 M LEFT JOIN 출고전표SUB S ON M.전표번호 = S.전표번호 " & vbCrLf
        strQuery = strQuery & "                                                                          LEFT JOIN 품목 P        ON S.품목코드 = P.품목코드  " & vbCrLf
        strQuery = strQuery & "    WHERE " & vbCrLf
        strQuery = strQuery & "        M.출고일 >=  @작업시작일시           " & vbCrLf
        strQuery = strQuery & "        AND  " & vbCrLf
        strQuery = strQuery & "        M.출고일 <=  @작업종료일시        " & vbCrLf
        strQuery = strQuery & "    GROUP BY P.규격코드 " & vbCrLf
        strQuery = strQuery & ") AS 출고               ON 품목.규격코드 = 출고.규격코드      " & vbCrLf

        Try                                                 '예외처리 시작
            ' Only a return of 1 loads data. A return of 0 leaves the empty grid from InitGrid,
            ' and -1 or any other value shows a failure message.
            Dim intRowAffected As Integer = RunQrySelect(strQuery, OleRdr) '쿼리문을 execute시키고 리턴되는 값을 intRowAffected에 대입

            Select Case intRowAffected                      '리턴값에 따라 분기처리
                Case 1                                      '1이면 데이터리더로부터 읽어온값으로 데이터 로우 추가
                    While OleRdr.Read
                        ' Rows.Add is positional, so the reader fields must be listed in the same
                        ' order as the columns added above. A new column must be added in the same
                        ' place in both lists.
                        dtb품목재고현황.Rows.Add(OleRdr("작업년월"), OleRdr("규격코드"), OleRdr("규격"), OleRdr("시작재고_전체"), OleRdr("금월입고_전체"), OleRdr("금월지급_전체"), OleRdr("전체현재고"), OleRdr("시작재고_사무실"), OleRdr("금월입고_사무실"), OleRdr("사무실재고"), OleRdr("시작재고_직원"), OleRdr("금월직원출고"), OleRdr("금월지급"), OleRdr("직원재고"))
                    End While
                    ' Formats below are applied after binding and looked up by column name, so
                    ' those names must match the DataTable column names.
                    fgrid품목재고현황.DataSource = dtb품목재고현황 '그리드 소스로 데이터테이블 연결

                    GridNumbering(fgrid품목재고현황)             '그리드 넘버링 함수 실행

                    fgrid품목재고현황.AutoSizeCols()             '컬럼 길이 자동조정
                    ' Row 0 is the header, so row 1 is the first data row.
                    fgrid품목재고현황.Row = 1                    '첫번째 로우를 선택
                    ' N0 shows whole numbers with group separators and no decimals, for example
                    ' 1234 as 1,234 under a comma-grouping culture.
                    fgrid품목재고현황.Cols("시작재고_전체").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("금월입고_전체").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("금월지급_전체").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("전체현재고").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("시작재고_사무실").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("금월입고_사무실").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("사무실재고").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("시작재고_직원").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("금월직원출고").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("금월지급").Format = "N0"         '포멧설정
                    fgrid품목재고현황.Cols("직원재고").Format = "N0"         '포멧설정
                Case -1                                             '-1일 경우 데이터베이스 연결 실패 메세지박스 출력
                    MessageBox.Show("품목재고현황 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0                                              '0, 즉 execute한 쿼리문에서 영향받은 행수가 0일 경우 아무것도 하지않는다.
                    '아무작업도 하지않음
                Case Else                       '예상치못한 값이 리턴되었을 경우 실패메세지 출력
                    MessageBox.Show("품목재고현황 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception               '예외처리 
            ' The generic message is shown first, then the exception text in a second box.
            MessageBox.Show("품목재고현황 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error) '실패 메세지 출력
            MessageBox.Show(ex.Message)                   '에러메세지 출력
        Finally                                             '마지막으로 실행할 절
            ' An error from closing the reader is swallowed so it cannot replace the outcome
            ' handled above.
            Try
                OleRdr.Close()                              '데이터리더 클로즈
            Catch ex As Exception                           '예외처리
                '아무 작업도 하지않는다
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Clears any binding and rebuilds the grid as one header row with 15 named, read-only columns.
    ''' Column 0 is 순번, followed by the 14 data columns in table order.
    ''' </summary>
    Private Sub InitGrid품목재고현황()

        Try
            fgrid품목재고현황.DataSource = Nothing                     '그리드 소스 연결 해제
            ' One row leaves only the header row, so old data rows are removed.
            fgrid품목재고현황.Rows.Count = 1                           '그리드 행수 1로 설정
            ' 15 columns are column 0 for 순번 plus the 14 columns of the result table.
            fgrid품목재고현황.Cols.Count = 15                          '그리드 열수는 15로 설정

            fgrid품목재고현황.Cols(0).Name = "순번"               '0번 열은 번호
            fgrid품목재고현황.Cols(1).Name = "작업년월"               '1번 열은 작업년월
            fgrid품목재고현황.Cols(2).Name = "규격코드"               '2번 열은 규격코드
            fgrid품목재고현황.Cols(3).Name = "규격"               '3번 열은 규격
            fgrid품목재고현황.Cols(4).Name = "시작재고_전체"               '4번 열은 시작재고_전체
            fgrid품목재고현황.Cols(5).Name = "금월입고_전체"               '5번 열은 금월입고_전체
            fgrid품목재고현황.Cols(6).Name = "금월지급_전체"               '6번 열은 금월지급_전체
            fgrid품목재고현황.Cols(7).Name = "전체현재고"               '7번 열은 전체현재고
            fgrid품목재고현황.Cols(8).Name = "시작재고_사무실"               '8번 열은 시작재고_사무실
            fgrid품목재고현황.Cols(9).Name = "금월입고_사무실"               '9번 열은 금월입고_사무실
            fgrid품목재고현황.Cols(10).Name = "사무실재고"               '10번 열은 사무실재고
            fgrid품목재고현황.Cols(11).Name = "시작재고_직원"               '11번 열은 시작재고_직원
            fgrid품목재고현황.Cols(12).Name = "금월직원출고"               '12번 열은 금월직원출고
            fgrid품목재고현황.Cols(13).Name = "금월지급"               '13번 열은금월지급
            fgrid품목재고현황.Cols(14).Name = "직원재고"               '14번 열은직원재고

            fgrid품목재고현황.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter '순번열 정렬
            fgrid품목재고현황.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter '작업년월열 정렬
            fgrid품목재고현황.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter '규격코드열 정렬
            fgrid품목재고현황.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter '규격열 정렬
            fgrid품목재고현황.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter '시작재고_전체열 정렬
            fgrid품목재고현황.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter '금월입고_전체열 정렬
            fgrid품목재고현황.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter '금월지급_전체열 정렬
            fgrid품목재고현황.Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter '전체현재고열 정렬
            fgrid품목재고현황.Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter '시작재고_사무실열 정렬
            fgrid품목재고현황.Cols(9).TextAlignFixed = TextAlignEnum.CenterCenter '금월입고_사무실열 정렬
            fgrid품목재고현황.Cols(10).TextAlignFixed = TextAlignEnum.CenterCenter '사무실재고열 정렬
            fgrid품목재고현황.Cols(11).TextAlignFixed = TextAlignEnum.CenterCenter '시작재고_직원열 정렬
            fgrid품목재고현황.Cols(12).TextAlignFixed = TextAlignEnum.CenterCenter '금월직원출고열 정렬
            fgrid품목재고현황.Cols(13).TextAlignFixed = TextAlignEnum.CenterCenter '금월지급열 정렬
            fgrid품목재고현황.Cols(14).TextAlignFixed = TextAlignEnum.CenterCenter '직원재고열 정렬

            fgrid품목재고현황.Cols(0).AllowEditing = False              '0열 수정불가
            fgrid품목재고현황.Cols(1).AllowEditing = False              '1열 수정불가
            fgrid품목재고현황.Cols(2).AllowEditing = False              '2열 수정불가
            fgrid품목재고현황.Cols(3).AllowEditing = False              '3열 수정불가
            fgrid품목재고현황.Cols(4).AllowEditing = False              '4열 수정불가
            fgrid품목재고현황.Cols(5).AllowEditing = False              '5열 수정불가
            fgrid품목재고현황.Cols(6).AllowEditing = False              '6열 수정불가
            fgrid품목재고현황.Cols(7).AllowEditing = False              '7열 수정불가
            fgrid품목재고현황.Cols(8).AllowEditing = False              '8열 수정불가
            fgrid품목재고현황.Cols(9).AllowEditing = False              '9열 수정불가
            fgrid품목재고현황.Cols(10).AllowEditing = False              '10열 수정불가
            fgrid품목재고현황.Cols(11).AllowEditing = False              '11열 수정불가
            fgrid품목재고현황.Cols(12).AllowEditing = False              '12열 수정불가
            fgrid품목재고현황.Cols(13).AllowEditing = False              '13열 수정불가
            fgrid품목재고현황.Cols(14).AllowEditing = False              '14열 수정불가

            ' Column 0 gets no header text here.
            fgrid품목재고현황(0, "작업년월") = "작업년월"               '작업년월 헤더 작성
            fgrid품목재고현황(0, "규격코드") = "규격코드"               '규격코드 헤더 작성
            fgrid품목재고현황(0, "규격") = "규격"               '규격 헤더 작성
            fgrid품목재고현황(0, "시작재고_전체") = "시작재고_전체"               '시작재고_전체 헤더 작성
            fgrid품목재고현황(0, "금월입고_전체") = "금월입고_전체"               '금월입고_전체 헤더 작성
            fgrid품목재고현황(0, "금월지급_전체") = "금월지급_전체"               '금월지급_전체 헤더 작성
            fgrid품목재고현황(0, "전체현재고") = "전체현재고"               '전체현재고 헤더 작성
            fgrid품목재고현황(0, "시작재고_사무실") = "시작재고_사무실"               '시작재고_사무실 헤더 작성
            fgrid품목재고현황(0, "금월입고_사무실") = "금월입고_사무실"               '금월입고_사무실 헤더 작성
            fgrid품목재고현황(0, "사무실재고") = "사무실재고"               '사무실재고 헤더 작성
            fgrid품목재고현황(0, "시작재고_직원") = "시작재고_직원"               '시작재고_직원 헤더 작성
            fgrid품목재고현황(0, "금월직원출고") = "금월직원출고"               '금월직원출고 헤더 작성
            fgrid품목재고현황(0, "금월지급") = "금월지급"               '금월지급 헤더 작성
            fgrid품목재고현황(0, "직원재고") = "직원재고"               '직원재고 헤더 작성


            fgrid품목재고현황.SelectionMode = SelectionModeEnum.Cell '셀 선택 모드로 설정
            fgrid품목재고현황.AutoResize = True                        '화면에 맞게 자동으로 리사이즈
            fgrid품목재고현황.AutoSizeCols()                           '열 사이즈 자동 조정

        Catch ex As Exception   '예외처리
            MessageBox.Show("InitGrid품목재고현황 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the three office columns the named style ColumnColor1. The header row also holds text
    ''' in 작업년월, so it passes the check below and its office header cells are styled too.
    ''' </summary>
    Private Sub fgrid품목재고현황_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgrid품목재고현황.OwnerDrawCell
        '품목재고현황 그리드 동적 색상변환 함수
        Try
            ' Rows with nothing in 작업년월 keep their default style. An error during this lookup is
            ' ignored and the column check below still runs.
            If IsNothing(fgrid품목재고현황(e.Row, "작업년월")) Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            If fgrid품목재고현황.Cols(e.Col).Name = "시작재고_사무실" Then

                Try   '해당열의 스타일을 가져와 적용
                    ' An error when fetching or applying the style is ignored, and the cell is
                    ' drawn without ColumnColor1.
                    e.Style = fgrid품목재고현황.Styles("ColumnColor1")
                Catch ex As Exception
                End Try
            End If
            If fgrid품목재고현황.Cols(e.Col).Name = "금월입고_사무실" Then

                Try   '해당열의 스타일을 가져와 적용
                    e.Style = fgrid품목재고현황.Styles("ColumnColor1")
                Catch ex As Exception
                End Try
            End If
            If fgrid품목재고현황.Cols(e.Col).Name = "사무실재고" Then

                Try   '해당열의 스타일을 가져와 적용
                    e.Style = fgrid품목재고현황.Styles("ColumnColor1")
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            '아무작업도 하지않음
        End Try
    End Sub

End Class
