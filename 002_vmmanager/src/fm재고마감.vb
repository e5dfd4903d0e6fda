''' <summary>
''' Closes a month's stock for each size code by first reporting opening stock, receipts, shipments
''' and card-recorded issues for the month chosen in ym품목재고현황. It then writes the computed closing
''' balances as the next month's opening stock in 품목재고. Loading the form and changing the month both
''' call InitGrid품목재고현황, which empties fgrid재고마감. btnRefresh품목재고현황 runs Load품목재고현황 to query and bind
''' the figures. btn마감시작 sends every grid row through fire재고마감, which runs one MakeQryStr재고마감
''' statement per row, so the grid is the only hand-off between reporting and closing.
''' </summary>
Public Class fm재고마감
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Dispose closes and releases the form; nothing is saved on exit.
        Me.Dispose()
    End Sub

    Private Sub fm재고마감_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form opens with a header-only grid, and figures appear only after a refresh.
        InitGrid품목재고현황()
    End Sub
    ''' <summary>
    ''' Clearing the grid on every month change keeps totals loaded for one month from being closed
    ''' under another month's label, because btn마감시작 refuses to run while the grid holds only its
    ''' header row.
    ''' </summary>
    Private Sub ym품목재고현황_ChangedValue() Handles ym품목재고현황.ChangedValue
        InitGrid품목재고현황()
    End Sub

    ''' <summary>
    ''' Adds Sum total rows for the stock columns of any grid and then renumbers it. TotPosAbove
    ''' decides whether the totals sit above or below the data. Only the grid's properties and rows
    ''' are changed, not the reference.
    ''' </summary>
    Private Sub SubTotalCalc품목재고현황(ByRef grdResult As C1.Win.C1FlexGrid.C1FlexGrid, ByVal TotPosAbove As Boolean)
        If TotPosAbove = True Then         '합계 보여주기 위 위치
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.AboveData
        Else                               '합계 보여주기 아래 위치
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        End If

        '소계 내기
        For Each grdCols As C1.Win.C1FlexGrid.Column In grdResult.Cols
            ' An exception from one column is swallowed so the remaining columns still get their
            ' totals.
            Try
                ' Matching is by substring with case-insensitive text comparison, so any column
                ' whose name contains one of these pieces qualifies; "금월지급" is also contained in
                ' "금월지급_전체", but OrElse stops at the first hit, so each column is summed once.
                ' Text columns such as 작업년월, 규격코드 and 규격 never match.
                If InStr(grdCols.Name, "시작재고_전체", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "금월입고_전체", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "금월지급_전체", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "전체현재고", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "시작재고_사무실", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "금월입고_사무실", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "사무실재고", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "시작재고_직원", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "금월직원출고", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "금월지급", CompareMethod.Text) <> 0 _
                OrElse InStr(grdCols.Name, "직원재고", CompareMethod.Text) <> 0 Then
                    ' Level 0 with groupOn -1 asks for a grand total over all data rows under the
                    ' caption "소계", rather than one subtotal per group.
                    grdResult.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, grdCols.Index, "소계")
                End If

            Catch ex As Exception

            End Try
        Next


        If TotPosAbove = True Then
            ' With the total placed above the data, freezing one row keeps that total row in view
            ' while the data scrolls beneath it.
            grdResult.Rows.Frozen = 1
        Else
            grdResult.Rows.Frozen = 0
        End If

        ' The argument passed to GridNumbering2 follows the position actually set on the grid: 2
        ' when totals sit above the data, 1 otherwise.
        If grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.AboveData Then
            GridNumbering2(grdResult, 2)
        Else
            GridNumbering2(grdResult, 1)
        End If
    End Sub

    Private Sub btnRefresh품목재고현황_Click(sender As Object, e As EventArgs) Handles btnRefresh품목재고현황.Click
        ' Refresh is the only path in this form that fills the grid from the database.
        Load품목재고현황()
    End Sub

    ''' <summary>
    ''' Builds one row per distinct 규격코드 for the selected month, with every figure derived in SQL,
    ''' then binds the rows to fgrid재고마감 and formats the count columns.
    ''' </summary>
    Private Sub Load품목재고현황()
        Dim qry As String
        ' The column order must match the positional values passed to Rows.Add below. The names
        ' must match InitGrid품목재고현황 and the Format lines, since later code finds columns by name.
        Dim mDt이력 As New DataTable("tbl")

        ' Resetting first means an empty or failed query leaves a header-only grid rather than
        ' earlier figures.
        InitGrid품목재고현황()

        mDt이력.Clear()
        mDt이력.Columns.Add("작업년월", GetType(String))
        mDt이력.Columns("작업년월").Caption = "작업년월"
        mDt이력.Columns.Add("규격코드", GetType(String))
        mDt이력.Columns("규격코드").Caption = "규격코드"
        mDt이력.Columns.Add("규격", GetType(String))
        mDt이력.Columns("규격").Caption = "규격"
        ' The stock columns are Int32 so the grid holds numbers that the N0 format can apply to.
        mDt이력.Columns.Add("시작재고_전체", GetType(Int32))
        mDt이력.Columns("시작재고_전체").Caption = "시작재고_전체"
        mDt이력.Columns.Add("금월입고_전체", GetType(Int32))
        mDt이력.Columns("금월입고_전체").Caption = "금월입고_전체"
        mDt이력.Columns.Add("금월지급_전체", GetType(Int32))
        mDt이력.Columns("금월지급_전체").Caption = "금월지급_전체"
        mDt이력.Columns.Add("전체현재고", GetType(Int32))
        mDt이력.Columns("전체현재고").Caption = "전체현재고"
        mDt이력.Columns.Add("시작재고_사무실", GetType(Int32))
        mDt이력.Columns("시작재고_사무실").Caption = "시작재고_사무실"
        mDt이력.Columns.Add("금월입고_사무실", GetType(Int32))
        mDt이력.Columns("금월입고_사무실").Caption = "금월입고_사무실"
        mDt이력.Columns.Add("사무실재고", GetType(Int32))
        mDt이력.Columns("사무실재고").Caption = "사무실재고"
        mDt이력.Columns.Add("시작재고_직원", GetType(Int32))
        mDt이력.Columns("시작재고_직원").Caption = "시작재고_직원"
        mDt이력.Columns.Add("금월직원출고", GetType(Int32))
        mDt이력.Columns("금월직원출고").Caption = "금월직원출고"
        mDt이력.Columns.Add("금월지급", GetType(Int32))
        mDt이력.Columns("금월지급").Caption = "금월지급"
        mDt이력.Columns.Add("직원재고", GetType(Int32))
        mDt이력.Columns("직원재고").Caption = "직원재고"

        qry = ""
        ' @작업년월 holds the year-month text. The two 19-character date-time strings bound the
        ' receipt, shipment and issue subqueries, and both bounds are inclusive.
        qry &= "DECLARE @작업년월     NVARCHAR(7)                                                                                                  " & vbCrLf
        qry &= "DECLARE @작업시작일시 NVARCHAR(19)                                                                                                 " & vbCrLf
        qry &= "DECLARE @작업종료일시 NVARCHAR(19)                                                                                                 " & vbCrLf

        ' Doubling single quotes keeps each value inside its SQL string literal.
        qry &= "SET     @작업년월     = '" & Replace(ym품목재고현황.YearMonth, "'", "''") & "'                                                                         " & vbCrLf
        qry &= "SET     @작업시작일시 = '" & Replace(ym품목재고현황.DateFirst, "'", "''") & "'                                                                         " & vbCrLf
        qry &= "SET     @작업종료일시 = '" & Replace(ym품목재고현황.DateLast, "'", "''") & "'                                                                          " & vbCrLf
        qry &= "SELECT                                                                                                                             " & vbCrLf
        qry &= "     @작업년월                                                                                                                     AS   작업년월           " & vbCrLf
        qry &= "    , 품목.규격코드                                                                                                                                        " & vbCrLf
        ' Codes L, M and S get their own labels; any other code, including NULL, falls to '기타'.
        qry &= "    , CASE 품목.규격코드                                                                                                                                   " & vbCrLf
        qry &= "        WHEN 'L' THEN '대형'                                                                                                                               " & vbCrLf
        qry &= "        WHEN 'M' THEN '중형'                                                                                                                               " & vbCrLf
        qry &= "        WHEN 'S' THEN '소형'                                                                                                                               " & vbCrLf
        qry &= "        ELSE '기타'                                                                                                                                        " & vbCrLf
        qry &= "      END                                                                                                                          AS   규격               " & vbCrLf

        ' Worked example: opening office 10, opening staff 5, receipts 20, shipments 8 and issues
        ' 6 give 시작재고_전체 15, 전체현재고 10+5+20-6 = 29, 사무실재고 10+20-8 = 22 and 직원재고 5+8-6 = 7. Since 22
        ' + 7 = 29, receipts enter at the office, shipments move stock from office to staff, and
        ' issues leave from staff.
        qry &= "    ,ISNULL(재고.시작재고_사무실,0) + ISNULL(재고.시작재고_직원   ,0)                                                              AS   시작재고_전체      " & vbCrLf
        qry &= "    ,ISNULL(입고.입고소계           ,0)                                                                                            AS   금월입고_전체      " & vbCrLf
        qry &= "    ,ISNULL(지급.소계               ,0)                                                                                            AS   금월지급_전체      " & vbCrLf
        ' 전체현재고 leaves out shipments because they move stock between office and staff, so they
        ' cancel out of the total.
        qry &= "    ,(ISNULL(재고.시작재고_사무실,0) + ISNULL(재고.시작재고_직원  ,0) + ISNULL(입고.입고소계 ,0)) - ISNULL(지급.소계 ,0)           AS   전체현재고         " & vbCrLf

        qry &= "    ,ISNULL(재고.시작재고_사무실,0)                                                                                                AS   시작재고_사무실    " & vbCrLf
        qry &= "    ,ISNULL(입고.입고소계           ,0)                                                                                            AS   금월입고_사무실    " & vbCrLf
        ' The shipment total subtracted here is the same figure added to staff stock in 직원재고.
        qry &= "    ,(ISNULL(재고.시작재고_사무실,0) + ISNULL(입고.입고소계  ,0))                                 - ISNULL(출고.출고소계, 0)       AS   사무실재고         " & vbCrLf

        qry &= "    ,ISNULL(재고.시작재고_직원  ,0)                                                                                                AS   시작재고_직원      " & vbCrLf
        qry &= "    ,ISNULL(출고.출고소계           ,0)                                                                                            AS   금월직원출고       " & vbCrLf
        qry &= "    ,ISNULL(지급.소계               ,0)                                                                                            AS   금월지급           " & vbCrLf
        qry &= "    ,(ISNULL(재고.시작재고_직원 ,0) + ISNULL(출고.출고소계   ,0))                                 - ISNULL(지급.소계     ,0)       AS   직원재고           " & vbCrLf
        qry &= "FROM                                                                                                                               " & vbCrLf
        qry &= "(                                                                                                                                  " & vbCrLf
        ' The base set is every distinct code in 품목, so a code with no activity still gets a row
        ' of zeros through the ISNULL defaults. Each LEFT JOIN contributes only when its subquery
        ' has a row for that code.
        qry &= "    Select DISTINCT 규격코드 FROM 품목                                                                                             " & vbCrLf
        qry &= ") As 품목                                                                                                                          " & vbCrLf
        qry &= "LEFT JOIN                                                                                                                          " & vbCrLf
        qry &= "(                                                                                                                                  " & vbCrLf
        qry &= "    Select                                                                                                                         " & vbCrLf
        qry &= "        재고.작업년월 , 재고.규격코드 , 재고.시작재고_사무실 , 재고.시작재고_직원 FROM 품목재고 As 재고                            " & vbCrLf
        qry &= "    WHERE                                                                                                                          " & vbCrLf
        ' Bounding 작업년월 from both sides by the same value selects exactly that month's
        ' opening-stock row. When no such row exists, both opening figures become 0.
        qry &= "        작업년월 >= @작업년월 And 작업년월 <= @작업년월                                                                            " & vbCrLf
        qry &= ") As 재고               On 품목.규격코드 = 재고.규격코드                                                                           " & vbCrLf
        qry &= "LEFT JOIN                                                                                                                          " & vbCrLf
        qry &= "(                                                                                                                                  " & vbCrLf
        qry &= "    Select                                                                                                                         " & vbCrLf
        ' CONVERT style 25 produces text that begins with year and month, so NVARCHAR(7) keeps
        ' only the year-month. Issue counts come from the card usage history, grouped by that text
        ' and by GDS_TYPE, which serves as the size code.
        qry &= "        CONVERT(NVARCHAR(7) , USING_DATETIME , 25) As 작업월 , GDS_TYPE As 규격코드, SUM(ISNULL(USING_CNT,0)) As 소계              " & vbCrLf
        qry &= "    FROM                                                                                                                           " & vbCrLf
        qry &= "        RF_CARD_INFO_USING_HISTORY                                                                                                 " & vbCrLf
        qry &= "    WHERE                                                                                                                          " & vbCrLf
        qry &= "        USING_DATETIME >= @작업시작일시                                                                                            " & vbCrLf
        qry &= "        And                                                                                                                        " & vbCrLf
        qry &= "        USING_DATETIME <= @작업종료일시                                                                                            " & vbCrLf
        qry &= "    GROUP BY                                                                                                                       " & vbCrLf
        qry &= "        CONVERT(NVARCHAR(7) , USING_DATETIME , 25) , GDS_TYPE                                                                      " & vbCrLf
        qry &= ") As 지급               On 품목.규격코드 = 지급.규격코드                                                                           " & vbCrLf
        qry &= "LEFT JOIN                                                                                                                          " & vbCrLf
        qry &= "(                                                                                                                                  " & vbCrLf
        ' Receipt quantities reach a size code through each slip line's 품목코드 looked up in 품목.
        ' Lines whose item is missing from 품목 group under a NULL code, which matches no outer row.
        qry &= "    Select P.규격코드 , SUM(ISNULL(S.입고수량,0)) As 입고소계 FROM 입고전표 M LEFT JOIN 입고전표SUB S On M.전표번호 = S.전표번호   " & vbCrLf
        qry &= "                                                                              LEFT JOIN 품목 P        On S.품목코드 = P.품목코드   " & vbCrLf
        qry &= "    WHERE                                                                                                                          " & vbCrLf
        qry &= "        M.입고일 >=  @작업시작일시                                                                                                 " & vbCrLf
        qry &= "        And                                                                                                                        " & vbCrLf
        qry &= "        M.입고일 <=  @작업종료일시                                                                                                 " & vbCrLf
        qry &= "    GROUP BY P.규격코드                                                                                                            " & vbCrLf
        qry &= ") As 입고               On 품목.규격코드 = 입고.규격코드                                                                           " & vbCrLf
        qry &= "LEFT JOIN                                                                                                                          " & vbCrLf
        qry &= "(                                                                                                                                  " & vbCrLf
        ' Shipments have the same shape as receipts, summing 출고수량 over shipment slips dated within
        ' the period.
        qry &= "    Select P.규격코드 , SUM(ISNULL(S.출고수량,0)) As 출고소계 FROM 출고전표 M LEFT JOIN 출고전표SUB S On M.전표번호 = S.전표번호   " & vbCrLf
        qry &= "                                                                          LEFT JOIN 품목 P        On S.품목코드 = P.품목코드       " & vbCrLf
        qry &= "    WHERE                                                                                                                          " & vbCrLf
        qry &= "        M.출고일 >=  @작업시작일시                                                                                                 " & vbCrLf
        qry &= "        And                                                                                                                        " & vbCrLf
        qry &= "        M.출고일 <=  @작업종료일시                                                                                                 " & vbCrLf
        qry &= "    GROUP BY P.규격코드                                                                                                            " & vbCrLf
        qry &= ") As 출고               On 품목.규격코드 = 출고.규격코드                                                                           " & vbCrLf
        Try
            ' RunQrySelect's return picks the path. A return of 1 reads rows from OleRdr. A return
            ' of 0 leaves the reset grid empty without a message. -1 and any other value show a
            ' failure message.
            Select Case RunQrySelect(qry, OleRdr)
                Case 1
                    Do While OleRdr.Read
                        ' Values are passed by position, so they follow the DataTable's column
                        ' order, not the reader's.
                        mDt이력.Rows.Add(OleRdr("작업년월"), OleRdr("규격코드"), OleRdr("규격"), OleRdr("시작재고_전체"), OleRdr("금월입고_전체"), _
                                         OleRdr("금월지급_전체"), OleRdr("전체현재고"), OleRdr("시작재고_사무실"), OleRdr("금월입고_사무실"), _
                                         OleRdr("사무실재고"), OleRdr("시작재고_직원"), OleRdr("금월직원출고"), OleRdr("금월지급"), _
                                         OleRdr("직원재고"))
                    Loop

                    ' Numbering and column sizing run after binding because binding rebuilds the
                    ' grid's rows from the DataTable.
                    fgrid재고마감.DataSource = mDt이력
                    GridNumbering(fgrid재고마감)
                    fgrid재고마감.AutoSizeCols()

                    ' Row 1 is the first data row, just below the header.
                    fgrid재고마감.Row = 1
                    ' N0 shows whole numbers with group separators and no decimals.
                    fgrid재고마감.Cols("시작재고_전체").Format = "N0"
                    fgrid재고마감.Cols("금월입고_전체").Format = "N0"
                    fgrid재고마감.Cols("금월지급_전체").Format = "N0"
                    fgrid재고마감.Cols("전체현재고").Format = "N0"
                    fgrid재고마감.Cols("시작재고_사무실").Format = "N0"
                    fgrid재고마감.Cols("금월입고_사무실").Format = "N0"
                    fgrid재고마감.Cols("사무실재고").Format = "N0"
                    fgrid재고마감.Cols("시작재고_직원").Format = "N0"
                    fgrid재고마감.Cols("금월직원출고").Format = "N0"
                    fgrid재고마감.Cols("금월지급").Format = "N0"
                    fgrid재고마감.Cols("직원재고").Format = "N0"
                Case -1
                    MessageBox.Show("품목재고현황 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0


                Case Else
                    MessageBox.Show("품목재고현황 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select

        Catch ex As Exception
            ' Two messages appear: a fixed failure notice, then the exception's own text.
            MessageBox.Show("품목재고현황 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            ' Closing the reader is wrapped so an error there cannot replace the outcome already
            ' reported.
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Resets fgrid재고마감 to a header row and fifteen named, read-only columns. It is called on load,
    ''' on every month change and before every refresh.
    ''' </summary>
    Private Sub InitGrid품목재고현황()
        Try

            ' Detaching the data source first lets Rows.Count and Cols.Count be set directly,
            ' since a bound grid takes its shape from its source.
            fgrid재고마감.DataSource = Nothing
            ' Row 0 is the header, so a count of 1 drops every data row.
            fgrid재고마감.Rows.Count = 1
            ' Column 0 is the row number 순번. Columns 1 to 14 follow the same names and order as
            ' the DataTable in Load품목재고현황.
            fgrid재고마감.Cols.Count = 15

            fgrid재고마감.Cols(0).Name = "순번"
            fgrid재고마감.Cols(1).Name = "작업년월"
            fgrid재고마감.Cols(2).Name = "규격코드"
            fgrid재고마감.Cols(3).Name = "규격"
            fgrid재고마감.Cols(4).Name = "시작재고_전체"
            fgrid재고마감.Cols(5).Name = "금월입고_전체"
            fgrid재고마감.Cols(6).Name = "금월지급_전체"
            fgrid재고마감.Cols(7).Name = "전체현재고"
            fgrid재고마감.Cols(8).Name = "시작재고_사무실"
            fgrid재고마감.Cols(9).Name = "금월입고_사무실"
            fgrid재고마감.Cols(10).Name = "사무실재고"
            fgrid재고마감.Cols(11).Name = "시작재고_직원"
            fgrid재고마감.Cols(12).Name = "금월직원출고"
            fgrid재고마감.Cols(13).Name = "금월지급"
            fgrid재고마감.Cols(14).Name = "직원재고"

            ' TextAlignFixed centers only the header cells; data cell alignment is not set here.
            fgrid재고마감.Cols(0).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(2).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(3).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(4).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(5).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(6).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(7).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(8).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(9).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(10).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(11).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(12).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(13).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgrid재고마감.Cols(14).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            ' Every column is read-only, and the closing step writes the displayed 사무실재고 and 직원재고
            ' values straight into the next month's stock.
            fgrid재고마감.Cols(0).AllowEditing = False
            fgrid재고마감.Cols(1).AllowEditing = False
            fgrid재고마감.Cols(2).AllowEditing = False
            fgrid재고마감.Cols(3).AllowEditing = False
            fgrid재고마감.Cols(4).AllowEditing = False
            fgrid재고마감.Cols(5).AllowEditing = False
            fgrid재고마감.Cols(6).AllowEditing = False
            fgrid재고마감.Cols(7).AllowEditing = False
            fgrid재고마감.Cols(8).AllowEditing = False
            fgrid재고마감.Cols(9).AllowEditing = False
            fgrid재고마감.Cols(10).AllowEditing = False
            fgrid재고마감.Cols(11).AllowEditing = False
            fgrid재고마감.Cols(12).AllowEditing = False
            fgrid재고마감.Cols(13).AllowEditing = False
            fgrid재고마감.Cols(14).AllowEditing = False


            ' Captions are written by column name, so they depend on the Name assignments above;
            ' 순번 gets no caption.
            fgrid재고마감(0, "작업년월") = "작업년월"
            fgrid재고마감(0, "규격코드") = "규격코드"
            fgrid재고마감(0, "규격") = "규격"
            fgrid재고마감(0, "시작재고_전체") = "시작재고_전체"
            fgrid재고마감(0, "금월입고_전체") = "금월입고_전체"
            fgrid재고마감(0, "금월지급_전체") = "금월지급_전체"
            fgrid재고마감(0, "전체현재고") = "전체현재고"
            fgrid재고마감(0, "시작재고_사무실") = "시작재고_사무실"
            fgrid재고마감(0, "금월입고_사무실") = "금월입고_사무실"
            fgrid재고마감(0, "사무실재고") = "사무실재고"
            fgrid재고마감(0, "시작재고_직원") = "시작재고_직원"
            fgrid재고마감(0, "금월직원출고") = "금월직원출고"
            fgrid재고마감(0, "금월지급") = "금월지급"
            fgrid재고마감(0, "직원재고") = "직원재고"

            fgrid재고마감.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            fgrid재고마감.AutoSizeCols()
        Catch ex As Exception
            ' A failure is reported, but the grid stays in whatever partial state it had reached.
            MessageBox.Show("InitGrid품목재고현황 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn마감시작_Click(sender As Object, e As EventArgs) Handles btn마감시작.Click
        Dim result As Boolean
        ' A count of 1 means only the header row is present, so nothing has been loaded for the
        ' current month.
        If fgrid재고마감.Rows.Count <= 1 Then
            MessageBox.Show("집계 결과가 없습니다.", "집계 결과가 없음", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Button2 makes Cancel the default, so pressing Enter does not start the closing.
        If MessageBox.Show(ym품목재고현황.YearMonth & "의 재고 마감작업을 하시겠습니까?", "재고 마감 작업 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            result = fire재고마감()
            If result = True Then
                MessageBox.Show("마감 작업 성공", "마감성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("마감 작업 실패" & vbCrLf & "관리자에게 문의하세요.", "마감실패", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one statement per grid row, starting at row 1 because row 0 is the header. For each
    ''' row, RunQryInsert returning 0 sets result to True and moves on, and -1 moves on without
    ''' touching result. Any other value shows a message and returns result as it stands, and an
    ''' exception does the same after showing its message. Rows run one at a time, so a stop part
    ''' way leaves the earlier rows already written.
    ''' </summary>
    Private Function fire재고마감() As Boolean
        Dim qry입고 As String
        Dim result As Boolean = False
        For i As Integer = 1 To fgrid재고마감.Rows.Count - 1
            Try
                Dim recCnt As Integer

                '입고
                qry입고 = MakeQryStr재고마감(i)


                recCnt = RunQryInsert(qry입고)
                If recCnt <> -1 Then
                    If recCnt = 0 Then
                        result = True
                    Else
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Return result
                    End If
                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return result
            End Try
        Next
        ' Completing the loop returns True regardless of the per-row codes seen.
        result = True
        Return result
    End Function

    ''' <summary>
    ''' Builds the statement that replaces one code's opening-stock row for the next month. The grid
    ''' row's 사무실재고 and 직원재고 become that month's 시작재고_사무실 and 시작재고_직원, so with 22 and 7 on the row,
    ''' next month opens with 22 and 7. Returns "" if building the text fails.
    ''' </summary>
    Private Function MakeQryStr재고마감(RowIndex As Integer) As String
        '데이터 INSERT
        Dim qry As String = ""
        Try
            qry &= "-- 변수값 지정 시작                                                                      " & vbCrLf
            qry &= "Declare @익월년월         NVARCHAR(7)                                                    " & vbCrLf
            ' NCHAR(1) holds a single character, so a longer code would be cut to its first
            ' character on assignment.
            qry &= "Declare @규격코드         NCHAR(1)                                                       " & vbCrLf
            qry &= "Declare @시작재고_사무실  INT                                                            " & vbCrLf
            qry &= "Declare @시작재고_직원    INT                                                            " & vbCrLf
            ' The selected year-month goes through YearMonthNextYearMonth, and its quotes are
            ' doubled before quoting.
            qry &= "SET     @익월년월         = '" & Replace(YearMonthNextYearMonth(ym품목재고현황.YearMonth), "'", "''") & "'   " & vbCrLf
            ' Appending "" turns a Nothing cell into an empty string before its quotes are
            ' doubled.
            qry &= "SET     @규격코드         = '" & Replace(fgrid재고마감(RowIndex, "규격코드") & "", "'", "''") & "'                " & vbCrLf
            ' The two stock values are written unquoted as INT literals, taken from the grid
            ' cells' text.
            qry &= "SET     @시작재고_사무실  =  " & fgrid재고마감(RowIndex, "사무실재고") & "               " & vbCrLf
            qry &= "SET     @시작재고_직원    =  " & fgrid재고마감(RowIndex, "직원재고") & "                 " & vbCrLf
            qry &= "-- 변수값 지정 끝                                                                        " & vbCrLf
            qry &= "-- 익월 재고 삭제하기                                                                    " & vbCrLf
            ' Deleting before inserting means that closing the same month again overwrites the
            ' next month's row instead of adding a second row for the same code.
            qry &= "DELETE FROM [품목재고]                                                                   " & vbCrLf
            qry &= "WHERE 작업년월 = @익월년월 AND 규격코드 = @규격코드                                      " & vbCrLf
            qry &= "INSERT INTO [품목재고]                                                                   " & vbCrLf
            qry &= "(                                                                                        " & vbCrLf
            qry &= "      작업년월  ,  규격코드 ,  시작재고_사무실   ,  시작재고_직원                        " & vbCrLf
            qry &= ")                                                                                        " & vbCrLf
            qry &= "VALUES                                                                                   " & vbCrLf
            qry &= "(                                                                                        " & vbCrLf
            qry &= "		@익월년월  , @규격코드 , @시작재고_사무실   , @시작재고_직원                        " & vbCrLf
            qry &= ")                                                                                        " & vbCrLf
            Return qry
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
