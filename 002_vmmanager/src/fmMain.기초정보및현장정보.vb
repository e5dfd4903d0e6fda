' Checks whether the item, base-setting and opening-stock tables hold data, and fills two grids on
' the main form: site information and per-machine daily item issue totals. The load routines each
' reset their grid, build a DataTable with named columns, run a query through the reader held in
' modDatabase.OleRdr, copy each record into the table, bind the table to the grid, then number the
' rows and set number formats. Every query path closes the shared OleRdr in a Finally block so
' that the next query can reuse it. Tab changes and the refresh and result buttons start the loads
' and then run GlobalSubTotalCalc on the filled grid.
Imports C1.Win.C1FlexGrid

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    '\기초정보_Check
    '---------------------------------------------------------------------
    Public Function func_품목_isNull() As Boolean
        ' The result becomes True only when RunQrySelect returns 1 and the count is 0; any other
        ' return value, or an exception (the empty Catch), leaves it False. COUNT(품목코드) skips rows
        ' whose 품목코드 is Null, so a table holding only such rows also gives True.
        Dim ret As Boolean = False
        Dim sql As String = ""
        sql += "Select COUNT(품목코드) As 품목수     " & vbCrLf
        sql += "FROM   품목                          " & vbCrLf


        Try
            If modDatabase.RunQrySelect(sql, modDatabase.OleRdr) = 1 Then
                modDatabase.OleRdr.Read()

                If modDatabase.OleRdr("품목수") = 0 Then
                    ret = True
                Else
                    ret = False
                End If
            End If
        Catch ex As Exception

        Finally
            Try
                ' The reader lives in modDatabase and is shared by every query in this form, so it
                ' is closed here on every path; the inner Try keeps an exception from Close from
                ' leaving the function.
                modDatabase.OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
        Return ret
    End Function
    Public Function func_기초설정_IsNull() As Boolean
        ' Follows the same pattern as func_품목_isNull: the default False is returned when the query
        ' does not return 1 or throws.
        Dim ret As Boolean = False
        Dim sql As String = ""
        ' COUNT(*) counts every row of RF_PROGRAM_INFO, so True means the table is empty.
        sql += "Select COUNT(*) As 기초설정     " & vbCrLf
        sql += "FROM   RF_PROGRAM_INFO          " & vbCrLf


        Try
            If modDatabase.RunQrySelect(sql, modDatabase.OleRdr) = 1 Then
                modDatabase.OleRdr.Read()

                If modDatabase.OleRdr("기초설정") = 0 Then
                    ret = True
                Else
                    ret = False
                End If
            End If
        Catch ex As Exception

        Finally
            Try
                modDatabase.OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
        Return ret
    End Function

    Public Function func_기초재고_IsNull() As Boolean
        ' Follows the same return pattern as the other two checks, with the shared reader closed
        ' in Finally.
        Dim ret As Boolean = False
        Dim sql As String = ""
        ' Counts distinct 작업년월 values rather than rows, so 500 rows spread over 3 months give 3.
        ' The count is 0 only when no row has a non-null 작업년월.
        sql += "Select COUNT(DISTINCT 품목재고.작업년월) As 기초재고    " & vbCrLf
        sql += "FROM   품목재고                                         " & vbCrLf

        Try
            If modDatabase.RunQrySelect(sql, modDatabase.OleRdr) = 1 Then
                modDatabase.OleRdr.Read()

                If modDatabase.OleRdr("기초재고") = 0 Then
                    ret = True
                Else
                    ret = False
                End If
            End If
        Catch ex As Exception

        Finally
            Try
                modDatabase.OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
        Return ret
    End Function

    Private Sub dt종합정보_SelectedTabChanged(sender As Object, e As EventArgs) Handles dt종합정보.SelectedTabChanged



        Try
            ' Tab names carry a "dtp" prefix; removing it turns, for example, "dtp현장정보" into
            ' "현장정보" for the Select Case below. Replace removes every "dtp" in the name, not only
            ' the leading one.
            Dim choice As String = Replace(dt종합정보.SelectedTab.Name, "dtp", "")



            Select Case choice
                ' The site tab reloads its data each time it is selected. The subtotal pass must
                ' follow the load because it works on the rows the load has just bound.
                Case "현장정보"

                    '------------------------------------------------------------------------------------
                    'Data Refresh 
                    '------------------------------------------------------------------------------------
                    Call Load현장정보()


                    '------------------------------------------------------------------------------------
                    'SubTotal Calculation
                    '------------------------------------------------------------------------------------
                    GlobalSubTotalCalc(fgrid현장정보, False)

                ' Cases with an empty body leave their tab's grid unchanged when the tab is
                ' selected. The 장비별품목지급집계 grid is filled only through its result button.
                Case "장비별품목지급집계"
                Case "사용자별품목지급집계"
                Case "사용자별카드발급현황"
                    ' Calls the refresh handler directly and passes on the tab-change sender and
                    ' arguments.
                    Call btnRefresh사용자별카드발급현황_Click(sender, e)
                Case "보유카드발급현황"
                    Call btnRefresh보유카드발급현황_Click(sender, e)
                Case "품목재고현황"
                Case Else

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnRefresh현장정보_Click(sender As Object, e As EventArgs) Handles btnRefresh현장정보.Click
        'Data Refresh 
        Load현장정보()

        ' Runs after Load현장정보 for the same reason as on tab selection: the subtotals are computed
        ' over the freshly bound grid.
        GlobalSubTotalCalc(fgrid현장정보, False)
    End Sub

    Private Sub Load현장정보()

        Dim sql As String = ""

        ' A new table is built on every load, so rows from an earlier load never carry over; the
        ' Clear below acts on an already empty table.
        Dim dt As New DataTable("tbl")

        ' Resets the grid and unbinds its old DataSource before the new table is built, so a
        ' failed or empty query leaves only the header row.
        InitGrid현장정보()

        With dt
            .Clear()


            ' The order of these columns must match the order of values in the Object array passed
            ' to Rows.Add below, because rows are filled by position.
            .Columns.Add("현장코드", GetType(Integer))
            .Columns("현장코드").Caption = "현장코드"

            .Columns.Add("현장명", GetType(String))
            .Columns("현장명").Caption = "현장명"

            .Columns.Add("현장주소", GetType(String))
            .Columns("현장주소").Caption = "현장주소"

            .Columns.Add("현장전화", GetType(String))
            .Columns("현장전화").Caption = "현장전화"

            .Columns.Add("현장담당자명", GetType(String))
            .Columns("현장담당자명").Caption = "현장담당자명"

            .Columns.Add("현장담당자전화", GetType(String))
            .Columns("현장담당자전화").Caption = "현장담당자전화"


            .Columns.Add("장비관리자명", GetType(String))
            .Columns("장비관리자명").Caption = "장비관리자명"

            .Columns.Add("장비관리자전화", GetType(String))
            .Columns("장비관리자전화").Caption = "장비관리자전화"

            .Columns.Add("현장메모", GetType(String))
            .Columns("현장메모").Caption = "현장메모"

            .Columns.Add("설치장비수량", GetType(Integer))
            .Columns("설치장비수량").Caption = "설치장비수량"


            sql = ""
            sql += "Select                                                     " & vbCrLf
            sql += "     S.[SITE_ID]                  As 현장코드              " & vbCrLf
            sql += "    ,S.[SITE_NAME]                As 현장명                " & vbCrLf
            sql += "    ,S.[SITE_ADDRESS]             As 현장주소              " & vbCrLf
            sql += "    ,S.[SITE_TEL]                 As 현장전화              " & vbCrLf
            sql += "    ,S.[SITE_EMP_NAME]            As 현장담당자명          " & vbCrLf
            sql += "    ,S.[SITE_EMP_TEL]             As 현장담당자전화        " & vbCrLf
            sql += "    ,E.EMP_NAME                   As 장비관리자명          " & vbCrLf
            sql += "    ,E.EMP_TEL                    As 장비관리자전화        " & vbCrLf
            sql += "    ,S.[SITE_MEMO]                As 현장메모              " & vbCrLf
            ' RF_VM_INFO is left-joined and COUNT skips Nulls, so a site with no machines still
            ' appears with 0, and a site with three matching VM_SERIAL rows shows 3. The left join
            ' to RF_EMP_INFO_FIELD likewise keeps sites with no manager, whose manager name and
            ' phone come back Null.
            sql += "	   ,COUNT(V.VM_SERIAL)           As 설치장비수량          " & vbCrLf
            sql += "FROM                                                       " & vbCrLf
            sql += "    [RF_SITE_INFO] As S                                    " & vbCrLf
            sql += "    LEFT JOIN                                              " & vbCrLf
            sql += "    RF_EMP_INFO_FIELD   As E                               " & vbCrLf
            sql += "    On                                                     " & vbCrLf
            sql += "    S.EMP_ID = E.EMP_ID                                    " & vbCrLf
            sql += "    LEFT JOIN                                              " & vbCrLf
            sql += "    RF_VM_INFO          As V                               " & vbCrLf
            sql += "    On                                                     " & vbCrLf
            sql += "    S.SITE_ID = V.SITE_ID                                  " & vbCrLf

            ' Every non-aggregated column in the Select list must appear here for the COUNT to
            ' group per site.
            sql += "GROUP BY                                                   " & vbCrLf
            sql += "     S.[SITE_ID]                                           " & vbCrLf
            sql += "    ,S.[SITE_NAME]                                         " & vbCrLf
            sql += "    ,S.[SITE_ADDRESS]                                      " & vbCrLf
            sql += "    ,S.[SITE_TEL]                                          " & vbCrLf
            sql += "    ,S.[SITE_EMP_NAME]                                     " & vbCrLf
            sql += "    ,S.[SITE_EMP_TEL]                                      " & vbCrLf
            sql += "    ,E.EMP_NAME                                            " & vbCrLf
            sql += "    ,E.EMP_TEL                                             " & vbCrLf
            sql += "    ,S.[SITE_MEMO]                                         " & vbCrLf

            Try
                ' A return of 0 does nothing, so the grid keeps only the header row that
                ' InitGrid현장정보 set up. Only 1 leads to reading rows; -1 and any other value show
                ' the failure message.
                Select Case modDatabase.RunQrySelect(sql, modDatabase.OleRdr)
                    Case -1
                        MessageBox.Show("현장정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 0
                    Case 1
                        While modDatabase.OleRdr.Read()

                            ' Values are added positionally in the table's column order; Null
                            ' fields arrive as DBNull and are stored as such.
                            .Rows.Add(New Object() _
                                      {modDatabase.OleRdr("현장코드") _
                             , modDatabase.OleRdr("현장명") _
                             , modDatabase.OleRdr("현장주소") _
                             , modDatabase.OleRdr("현장전화") _
                             , modDatabase.OleRdr("현장담당자명") _
                             , modDatabase.OleRdr("현장담당자전화") _
                             , modDatabase.OleRdr("장비관리자명") _
                             , modDatabase.OleRdr("장비관리자전화") _
                             , modDatabase.OleRdr("현장메모") _
                             , modDatabase.OleRdr("설치장비수량") _
                             })
                        End While

                        ' The table is bound only after every row is added, so the grid shows the
                        ' complete result at once.
                        Me.fgrid현장정보.DataSource = dt

                        Call GridNumbering(Me.fgrid현장정보)


                        Me.fgrid현장정보.AutoSizeCols()

                        ' Row 0 is the fixed header row, so 1 selects the first data row.
                        Me.fgrid현장정보.Row = 1


                        ' N0 shows the machine count with thousand separators and no decimals, for
                        ' example 1234 as "1,234". The column is found by the name it takes from
                        ' the bound DataTable.
                        Me.fgrid현장정보.Cols("설치장비수량").Format = "N0"
                    Case Else
                        MessageBox.Show("현장정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Catch ex As Exception
                ' Any exception while querying or binding shows a generic failure box first and
                ' the exception text second; the reader is still closed in Finally.
                MessageBox.Show("현장정보 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(ex.Message)
            Finally
                Try
                    modDatabase.OleRdr.Close()
                Catch ex As Exception

                End Try
            End Try


        End With

    End Sub

    ''' <summary>
    ''' Prepares the empty site grid: column 0 holds the row number and columns 1 to 10 match the
    ''' ten DataTable columns in the same order.
    ''' </summary>
    Private Sub InitGrid현장정보()
        Try
            With Me.fgrid현장정보

                ' Unbinding first is needed before Rows.Count and Cols.Count can be set directly
                ' on the grid.
                .DataSource = Nothing


                ' One row remains, the fixed header row, so the grid is empty of data until
                ' Load현장정보 binds its table.
                .Rows.Count = 1
                .Cols.Count = 11

                .Cols(0).Name = "순번"

                .Cols(1).Name = "현장코드"
                .Cols(2).Name = "현장명"
                .Cols(3).Name = "현장주소"
                .Cols(4).Name = "현장전화"
                .Cols(5).Name = "현장담당자명"
                .Cols(6).Name = "현장담당자전화"
                .Cols(7).Name = "장비관리자명"
                .Cols(8).Name = "장비관리자전화"
                .Cols(9).Name = "현장메모"
                .Cols(10).Name = "설치장비수량"

                .Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter

                .Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(9).TextAlignFixed = TextAlignEnum.CenterCenter
                .Cols(10).TextAlignFixed = TextAlignEnum.CenterCenter


                .Cols(0).AllowEditing = False

                .Cols(1).AllowEditing = False
                .Cols(2).AllowEditing = False
                .Cols(3).AllowEditing = False
                .Cols(4).AllowEditing = False
                .Cols(5).AllowEditing = False
                .Cols(6).AllowEditing = False
                .Cols(7).AllowEditing = False
                .Cols(8).AllowEditing = False
                .Cols(9).AllowEditing = False
                .Cols(10).AllowEditing = False


                ' Header captions are written into row 0 by column name, which works only because
                ' the names were assigned above.
                .Item(0, "현장코드") = "현장코드"
                .Item(0, "현장명") = "현장명"
                .Item(0, "현장주소") = "현장주소"
                .Item(0, "현장전화") = "현장전화"
                .Item(0, "현장담당자명") = "현장담당자명"
                .Item(0, "현장담당자전화") = "현장담당자전화"
                .Item(0, "장비관리자명") = "장비관리자명"
                .Item(0, "장비관리자전화") = "장비관리자전화"
                .Item(0, "현장메모") = "현장메모"
                .Item(0, "설치장비수량") = "설치장비수량"

                '/ 1. Selection Mode
                .SelectionMode = SelectionModeEnum.Cell

                .AutoSizeCols()
            End With
        Catch ex As Exception
            ' Any failure while building the grid is reported in a message box and the load
            ' continues.
            MessageBox.Show("InitGrid현장정보 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The range control's first and last dates are passed to the query as strings, and the
    ''' subtotal pass runs on the grid the load fills.
    ''' </summary>
    Private Sub btnResult장비별품목지급집계_Click(sender As Object, e As EventArgs) Handles btnResult장비별품목지급집계.Click
        '------------------------------------------------------------------------------------
        'Data Refresh 
        '------------------------------------------------------------------------------------
        Call Load장비별품목지급집계(vdt장비별품목지급집계.DateFirst, vdt장비별품목지급집계.DateLast)

        '------------------------------------------------------------------------------------
        'SubTotal Calculation
        '------------------------------------------------------------------------------------
        GlobalSubTotalCalc(fgrid장비별품목지급집계, False)
    End Sub

    ''' <summary>
    ''' dtFirst and dtLast are placed inside SQL string literals with each single quote doubled, so
    ''' a quote in either value stays inside the literal.
    ''' </summary>
    Private Sub Load장비별품목지급집계(dtFirst As String, dtLast As String)

        Dim sql As String = ""


        Dim dt As New DataTable("tbl")

        ' Resets the 장비별품목지급집계 grid before the new table is built, as Load현장정보 does for its grid.
        InitGrid장비별품목지급집계()

        With dt
            .Clear()

            ' As with the site table, the column order must match the positional values in
            ' Rows.Add.
            .Columns.Add("지급일", GetType(String))
            .Columns("지급일").Caption = "지급일"

            .Columns.Add("장비코드", GetType(String))
            .Columns("장비코드").Caption = "장비코드"

            .Columns.Add("대형", GetType(Integer))
            .Columns("대형").Caption = "대형"

            .Columns.Add("중형", GetType(Integer))
            .Columns("중형").Caption = "중형"

            .Columns.Add("소형", GetType(Integer))
            .Columns("소형").Caption = "소형"

            .Columns.Add("지급소계", GetType(Integer))
            .Columns("지급소계").Caption = "지급소계"


            sql = ""
            sql += "Select                                                                            " & vbCrLf
            sql += "    [지급일]           As   지급일     ,                                          " & vbCrLf
            sql += "    [VM_SERIAL]        As   장비코드   ,                                          " & vbCrLf
            ' ISNULL turns a missing size into 0 before summing, so a machine that issued only
            ' small items on a day still gets 0 in 대형 and 중형.
            sql += "    SUM(ISNULL([L],0)) As   대형       ,                                          " & vbCrLf
            sql += "    SUM(ISNULL([M],0)) As   중형       ,                                          " & vbCrLf
            sql += "    SUM(ISNULL([S],0)) As   소형       ,                                          " & vbCrLf
            ' 지급소계 is the sum of the three size totals. For example, 대형 2, 중형 0 and 소형 1 give 3.
            sql += "	   SUM(ISNULL([L],0)) + SUM(ISNULL([M],0)) + SUM(ISNULL([S],0)) As  지급소계     " & vbCrLf
            sql += "FROM                                                                              " & vbCrLf
            sql += "    (                                                                             " & vbCrLf
            sql += "        Select                                                                    " & vbCrLf
            ' Style 25 formats the timestamp as yyyy-mm-dd hh:mi:ss.mmm; cutting it to
            ' NVARCHAR(10) keeps only the date part, so issues are grouped per calendar day.
            sql += "             CONVERT(NVARCHAR(10), USING_DATETIME ,25) As 지급일                  " & vbCrLf
            sql += "           , VM_SERIAL                                                            " & vbCrLf
            sql += "           , GDS_TYPE                                                             " & vbCrLf
            sql += "           , USING_CNT                                                                                        " & vbCrLf
            sql += "        FROM                                                                      " & vbCrLf
            sql += "            RF_CARD_INFO_USING_HISTORY                                            " & vbCrLf
            sql += "        WHERE                                                                     " & vbCrLf
            ' Both bounds are inclusive and compared against USING_DATETIME as written in the
            ' given strings.
            sql += "            USING_DATETIME >= '" & Replace(dtFirst, "'", "''") & "'                                   " & vbCrLf
            sql += "            And                                                                   " & vbCrLf
            sql += "            USING_DATETIME <= '" & Replace(dtLast, "'", "''") & "'                                    " & vbCrLf
            sql += "    )  AS A                                                                       " & vbCrLf
            sql += "    PIVOT                                                                         " & vbCrLf
            sql += "(                                                                                 " & vbCrLf
            ' PIVOT turns each GDS_TYPE value L, M and S into its own column holding the summed
            ' USING_CNT. Rows with any other GDS_TYPE are dropped, and a size with no rows in a
            ' group yields Null.
            sql += "	    SUM(USING_CNT) FOR GDS_TYPE IN ([L],[M],[S])                                 " & vbCrLf
            sql += "    ) AS PVT                                                                      " & vbCrLf
            ' The pivot already groups by the remaining columns 지급일 and VM_SERIAL; this outer
            ' grouping is what lets the SUM and ISNULL expressions above run per day and machine.
            sql += "GROUP BY                                                                          " & vbCrLf
            sql += "    지급일 , VM_SERIAL                                                            " & vbCrLf
            sql += "ORDER BY                                                                          " & vbCrLf
            ' Sorting by day and then by machine keeps each day's machines together in the grid.
            sql += "    지급일 , VM_SERIAL                                                            " & vbCrLf





            Try
                ' The return codes are handled as in Load현장정보: 0 leaves only the header row, 1
                ' reads the rows, and anything else shows the failure message.
                Select Case modDatabase.RunQrySelect(sql, modDatabase.OleRdr)
                    Case -1
                        MessageBox.Show("장비별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 0
                    Case 1
                        While modDatabase.OleRdr.Read()

                            .Rows.Add(New Object() _
                                      {modDatabase.OleRdr("지급일") _
                             , modDatabase.OleRdr("장비코드") _
                             , modDatabase.OleRdr("대형") _
                             , modDatabase.OleRdr("중형") _
                             , modDatabase.OleRdr("소형") _
                             , modDatabase.OleRdr("지급소계") _
                             })
                        End While

                        Me.fgrid장비별품목지급집계.DataSource = dt

                        Call GridNumbering(Me.fgrid장비별품목지급집계)

                        Me.fgrid장비별품목지급집계.AutoSizeCols()

                        ' Selects the first data row below the fixed header row.
                        Me.fgrid장비별품목지급집계.Row = 1

                        ' The three size columns and the subtotal are shown with thousand
                        ' separators and no decimals.
                        Me.fgrid장비별품목지급집계.Cols("대형").Format = "N0"
                        Me.fgrid장비별품목지급집계.Cols("중형").Format = "N0"
                        Me.fgrid장비별품목지급집계.Cols("소형").Format = "N0"
                        Me.fgrid장비별품목지급집계.Cols("지급소계").Format = "N0"


                    Case Else

                        MessageBox.Show("장비별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Catch ex As Exception
                ' Reports the failure and then the exception text; the Finally still closes the
                ' shared reader.
                MessageBox.Show("장비별품목지급집계가 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(ex.Message)
            Finally
                Try
                    modDatabase.OleRdr.Close()
                Catch ex As Exception

                End Try
            End Try

        End With
    End Sub

End Class
