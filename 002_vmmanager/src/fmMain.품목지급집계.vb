' Builds read-only summary grids for item dispensing on the operations tab, and refreshes two
' other status grids there. For the per-user summary, the click handler passes the date picker's
' first and last values to the loader. The loader resets the grid, runs a pivot query over card
' usage history, copies the rows into a DataTable and binds it to the grid. The handler then
' computes subtotals over the bound rows. The loader reads the shared reader OleRdr after
' RunQrySelect runs the query, and closes it in its Finally block.
Option Strict Off
Option Explicit On

Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form


    '--------------------------------------------------------------------------------------------------------
    '탭 3. 운영
    '--------------------------------------------------------------------------------------------------------

#Region "장비별품목지급집계"
    ''' <summary>
    ''' Resets the per-equipment grid to a header row with seven named columns. Header text is
    ''' written by column name, so the names set first must match. Column 0 (순번) gets no header text
    ''' here. Any error is reported in a fixed message box and swallowed.
    ''' </summary>
    Private Sub InitGrid장비별품목지급집계()
        Try
            With fgrid장비별품목지급집계
                .DataSource = Nothing

                ' Setting the count to 1 keeps only the header row and drops any earlier data
                ' rows.
                .Rows.Count = 1
                .Cols.Count = 7

                .Cols(0).Name = "순번"
                .Cols(1).Name = "지급일"
                .Cols(2).Name = "장비코드"
                .Cols(3).Name = "대형"
                .Cols(4).Name = "중형"
                .Cols(5).Name = "소형"
                .Cols(6).Name = "지급소계"

                .Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter

                .Cols(0).AllowEditing = False
                .Cols(1).AllowEditing = False
                .Cols(2).AllowEditing = False
                .Cols(3).AllowEditing = False
                .Cols(4).AllowEditing = False
                .Cols(5).AllowEditing = False
                .Cols(6).AllowEditing = False

                .Item(0, "지급일") = "지급일"
                .Item(0, "장비코드") = "장비코드"
                .Item(0, "대형") = "대형"
                .Item(0, "중형") = "중형"
                .Item(0, "소형") = "소형"
                .Item(0, "지급소계") = "지급소계"

                .SelectionMode = SelectionModeEnum.Cell

                .AutoSizeCols()
            End With
        Catch ex As Exception
            MessageBox.Show("InitGrid장비별품목지급집계 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Order matters: subtotals are computed over the rows that Load사용자별품목지급집계 has just bound.
    ''' Running GlobalSubTotalCalc first would work on stale or empty rows.
    ''' </summary>
    Private Sub btnResult사용자별품목지급집계_Click(sender As Object, e As EventArgs) Handles btnResult사용자별품목지급집계.Click
        Load사용자별품목지급집계( _
                                    vdt사용자별품목지급집계.DateFirst, _
                                    vdt사용자별품목지급집계.DateLast _
                                )

        GlobalSubTotalCalc(fgrid사용자별품목지급집계, False)

    End Sub

    ''' <summary>
    ''' The date bounds arrive as strings and are embedded as SQL literals, and both ends of the
    ''' range are inclusive. The DataTable's seven columns, in order, match the query's output
    ''' aliases and the positional Rows.Add below. It has no 순번 column.
    ''' </summary>
    Private Sub Load사용자별품목지급집계(ByVal dtFirst As String, ByVal dtLast As String)
        Dim strQry As String
        Dim dTbl As New DataTable("tbl")
        ' Clearing the grid first means that a failed search, or one that returns 0, leaves a
        ' header-only grid rather than the previous result.
        InitGrid사용자별품목지급집계()
        dTbl.Clear()
        dTbl.Columns.Add("현장명", GetType(String)) : dTbl.Columns("현장명").Caption = "현장명"
        dTbl.Columns.Add("사용자명", GetType(String)) : dTbl.Columns("사용자명").Caption = "사용자명"
        dTbl.Columns.Add("카드번호", GetType(String)) : dTbl.Columns("카드번호").Caption = "카드번호"
        ' Typing the counts as Integer lets the N0 formats set after binding apply to them as
        ' numbers.
        dTbl.Columns.Add("대형", GetType(Integer)) : dTbl.Columns("대형").Caption = "대형"
        dTbl.Columns.Add("중형", GetType(Integer)) : dTbl.Columns("중형").Caption = "중형"
        dTbl.Columns.Add("소형", GetType(Integer)) : dTbl.Columns("소형").Caption = "소형"
        dTbl.Columns.Add("지급소계", GetType(Integer)) : dTbl.Columns("지급소계").Caption = "지급소계"

        strQry = ""
        ' The inner query returns one row per usage record, with its site, user name, printed card
        ' number, item type and count. The outer query pivots L, M and S into 대형, 중형 and 소형, adds
        ' them into 지급소계 and groups per site, user and card. For example, records L×3 and S×2 for
        ' one card give 3, 0, 2 and subtotal 5.
        strQry += "SELECT                                                                              " & vbNewLine
        strQry += "    [현장명]           AS   현장명     ,                                            " & vbNewLine
        strQry += "    [사용자명]         AS   사용자명   ,                                            " & vbNewLine
        strQry += "    [카드번호]         AS   카드번호   ,                                            " & vbNewLine
        strQry += "    SUM(ISNULL([L],0)) AS   대형       ,                                            " & vbNewLine
        strQry += "    SUM(ISNULL([M],0)) AS   중형       ,                                            " & vbNewLine
        strQry += "    SUM(ISNULL([S],0)) AS   소형       ,                                            " & vbNewLine
        strQry += "    SUM(ISNULL([L],0)) + SUM(ISNULL([M],0)) + SUM(ISNULL([S],0)) AS  지급소계       " & vbNewLine
        strQry += "FROM                                                                                " & vbNewLine
        strQry += "    (                                                                               " & vbNewLine
        strQry += "    SELECT                                                                          " & vbNewLine
        strQry += "          STIF.SITE_NAME   AS 현장명                                                " & vbNewLine
        strQry += "        , USIF.USER_NAME   AS 사용자명                                              " & vbNewLine
        strQry += "        , CAIF.PRINTED_NUM AS 카드번호                                              " & vbNewLine
        strQry += "        , CAHS.GDS_TYPE                                                             " & vbNewLine
        strQry += "        , CAHS.USING_CNT                                                            " & vbNewLine
        strQry += "    FROM                                                                            " & vbNewLine
        ' LEFT JOINs keep history rows that have no matching card user, user, site or card. Such
        ' rows appear with NULL names or card number and are grouped together.
        strQry += "                  RF_CARD_INFO_USING_HISTORY  CAHS                                  " & vbNewLine
        strQry += "        LEFT JOIN RF_CARD_USER_INFO           CAUS ON CAHS.RFID_KEY = CAUS.RFID_KEY " & vbNewLine
        strQry += "        LEFT JOIN RF_USER_INFO                USIF ON CAUS.USER_ID  = USIF.USER_ID  " & vbNewLine
        strQry += "        LEFT JOIN RF_SITE_INFO                STIF ON USIF.SITE_ID  = STIF.SITE_ID  " & vbNewLine
        strQry += "        LEFT JOIN RF_CARD_INFO                CAIF ON CAUS.RFID_KEY = CAIF.RFID_KEY " & vbNewLine
        strQry += "    WHERE                                                                           " & vbNewLine
        ' Doubling single quotes keeps each date text inside its SQL literal. The column is
        ' compared against that text, so its format must be one the database accepts.
        strQry += "        CAHS.USING_DATETIME >= '" & Replace(dtFirst, "'", "''") & "'                                    " & vbNewLine
        strQry += "        And                                                                         " & vbNewLine
        strQry += "        CAHS.USING_DATETIME <= '" & Replace(dtLast, "'", "''") & "'                                     " & vbNewLine
        strQry += "    ) AS A                                                                          " & vbNewLine
        strQry += "    PIVOT                                                                           " & vbNewLine
        strQry += "    (                                                                               " & vbNewLine
        ' PIVOT groups implicitly by the remaining columns of A (현장명, 사용자명, 카드번호). GDS_TYPE values
        ' other than L, M and S are dropped from the result. A type with no records yields NULL,
        ' which the outer ISNULL turns into 0.
        strQry += "	        SUM(USING_CNT) FOR GDS_TYPE IN ([L],[M],[S])                               " & vbNewLine
        strQry += "    ) AS PVT                                                                        " & vbNewLine
        ' Grouping uses the Korean aliases defined in the derived table, so renaming them there
        ' requires the same change here and in the SELECT list.
        strQry += "GROUP BY                                                                            " & vbNewLine
        strQry += "    현장명, 사용자명, 카드번호                                                      " & vbNewLine

        Try
            ' The return code decides the outcome: 1 reads rows and binds them, and 0 shows
            ' nothing and leaves the header-only grid. -1 and any other value show the same
            ' failure message.
            Select Case RunQrySelect(strQry, OleRdr)
                Case 1
                    While OleRdr.Read
                        ' Values are added by position, so their order must follow the column
                        ' order declared on the DataTable above.
                        dTbl.Rows.Add( _
                                        OleRdr("현장명"), _
                                        OleRdr("사용자명"), _
                                        OleRdr("카드번호"), _
                                        OleRdr("대형"), _
                                        OleRdr("중형"), _
                                        OleRdr("소형"), _
                                        OleRdr("지급소계") _
                                    )
                    End While

                    With fgrid사용자별품목지급집계
                        ' Binding replaces the grid's columns with the table's columns. For this
                        ' reason the number formats are applied afterwards, by column name, rather
                        ' than in InitGrid사용자별품목지급집계.
                        .DataSource = dTbl
                        GridNumbering(fgrid사용자별품목지급집계)
                        .AutoSizeCols()
                        .Row = 1

                        ' N0 shows counts with thousands separators and no decimals, for example
                        ' 12345 as 12,345.
                        .Cols("대형").Format = "N0"
                        .Cols("중형").Format = "N0"
                        .Cols("소형").Format = "N0"
                        .Cols("지급소계").Format = "N0"
                    End With

                Case -1
                    MessageBox.Show("사용자별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0
                Case Else
                    MessageBox.Show("사용자별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            MessageBox.Show("사용자별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A second box shows the raw exception text after the generic failure message.
            MessageBox.Show(ex.Message)
        Finally
            ' The close is wrapped in its own Try so that an error while closing the reader does
            ' not escape from Finally and replace the original outcome.
            Try
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try

    End Sub


    ''' <summary>
    ''' Sets the same header-only layout as the per-equipment grid, with eight columns. This layout
    ''' is what appears until a search binds data, and it is what remains when a search returns no
    ''' rows.
    ''' </summary>
    Private Sub InitGrid사용자별품목지급집계()
        Try
            With fgrid사용자별품목지급집계
                .DataSource = Nothing

                .Rows.Count = 1
                .Cols.Count = 8

                .Cols(0).Name = "순번"
                .Cols(1).Name = "현장명"
                .Cols(2).Name = "사용자명"
                .Cols(3).Name = "카드번호"
                .Cols(4).Name = "대형"
                .Cols(5).Name = "중형"
                .Cols(6).Name = "소형"
                .Cols(7).Name = "지급소계"

                .Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter

                .Cols(0).AllowEditing = False
                .Cols(1).AllowEditing = False
                .Cols(2).AllowEditing = False
                .Cols(3).AllowEditing = False
                .Cols(4).AllowEditing = False
                .Cols(5).AllowEditing = False
                .Cols(6).AllowEditing = False
                .Cols(7).AllowEditing = False

                .Item(0, "현장명") = "현장명"
                .Item(0, "사용자명") = "사용자명"
                .Item(0, "카드번호") = "카드번호"
                .Item(0, "대형") = "대형"
                .Item(0, "중형") = "중형"
                .Item(0, "소형") = "소형"
                .Item(0, "지급소계") = "지급소계"

                .SelectionMode = SelectionModeEnum.Cell

                .AutoSizeCols()
            End With
        Catch ex As Exception
            MessageBox.Show("InitGrid사용자별품목지급집계 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "보유카드발급현황"
    Private Sub btnRefresh보유카드발급현황_Click(sender As Object, e As EventArgs) Handles btnRefresh보유카드발급현황.Click
        ' Fill repopulates the typed dataset table through its table adapter. Row numbering runs
        ' after the refill so that it reflects the refreshed rows.
        Me.보유카드발급현황리스트TableAdapter.Fill(Me.CARDDB_999DataSet.보유카드발급현황리스트)
        vmmanager.GridNumbering(fgrid보유카드발급현황)
    End Sub

#End Region

#Region "품목재고현황"
    Private Sub btnRefresh품목재고현황_Click(sender As Object, e As EventArgs) Handles btnRefresh품목재고현황.Click
        ' The list must be loaded before SubTotalCalc품목재고현황 runs, because the subtotals are
        ' computed over the grid's current rows.
        Load품목재고현황()
        SubTotalCalc품목재고현황(fgrid품목재고현황, False)
    End Sub

#End Region

End Class
