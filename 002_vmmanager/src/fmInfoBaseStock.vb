' Lets the user view and overwrite the opening stock counts, for office and for staff, for each
' size code of the year-month chosen in ym. Loading reads 품목재고 into the form-level DataTable tbl,
' which is bound to the grid. Each row carries a before pair and an editable after pair, and
' editing sets the CHK flag when the two differ. Saving walks the flagged rows, replaces each
' database record by delete-then-insert using the after values, and on success copies after into
' before. tbl's columns must exist before rows are added, and InitGrid must name the grid columns
' before any code reads cells by name.
Imports C1.Win.C1FlexGrid

Public Class fm기초재고등록관리
    ''' <summary>
    ''' Holds the rows shown in the grid. Its columns are added once at form load and only its rows
    ''' are cleared on reload, so the column order must stay CHK, code, size, office before and
    ''' after, then staff before and after, matching the positions InitGrid names.
    ''' </summary>
    Dim tbl As New DataTable("tbl")
    Dim lastfindstring As String = ""
    Dim lastRowPos As Integer = 1

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub fmInfoBaseStock_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()

    End Sub

    Private Sub fmInfoBaseStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call tbl.Clear()
        ' Columns are added only here; the reload paths call tbl.Clear, which removes rows but
        ' keeps these columns.
        Call initDataTable()

    End Sub
    ''' <summary>
    ''' Each stock quantity has a before column holding the loaded value and an after column the
    ''' user edits; the Boolean CHK column marks rows whose pairs differ.
    ''' </summary>
    Private Sub initDataTable()
        tbl.Columns.Add("CHK", GetType(Boolean))
        tbl.Columns("CHK").Caption = "확인"

        tbl.Columns.Add("규격코드", GetType(String))
        tbl.Columns("규격코드").Caption = "규격코드"

        tbl.Columns.Add("규격", GetType(String))
        tbl.Columns("규격").Caption = "규격"

        tbl.Columns.Add("시작재고_사무실", GetType(Integer))
        tbl.Columns("시작재고_사무실").Caption = "시작재고_사무실(변경전)"
        tbl.Columns.Add("수정재고_사무실", GetType(Integer))
        tbl.Columns("수정재고_사무실").Caption = "수정재고_사무실(변경후)"

        tbl.Columns.Add("시작재고_직원", GetType(Integer))
        tbl.Columns("시작재고_직원").Caption = "시작재고_직원(변경전)"
        tbl.Columns.Add("수정재고_직원", GetType(Integer))
        tbl.Columns("수정재고_직원").Caption = "수정재고_직원(변경후)"

    End Sub
    ''' <summary>
    ''' The WHERE filter is taken from ym.YearMonth at run time, not from the argument. Results are
    ''' appended to tbl, so callers clear it first, as btnLoad does.
    ''' </summary>
    Private Sub LoadGdsBaseStockList(ByVal 작업년월 As String)
        Dim sql As String = ""

        sql = sql & "SELECT                                                  " & vbCrLf
        sql = sql & "	  규격코드                    AS 규격코드              " & vbCrLf
        ' Codes L, M and S map to fixed size names, and any other code shows the ELSE label.
        sql = sql & "    , CASE 규격코드                                     " & vbCrLf
        sql = sql & "        WHEN 'L' THEN '대형'                            " & vbCrLf
        sql = sql & "        WHEN 'M' THEN '중형'                            " & vbCrLf
        sql = sql & "        WHEN 'S' THEN '소형'                            " & vbCrLf
        sql = sql & "        ELSE '기타'                                     " & vbCrLf
        sql = sql & "      END                      AS 규격                  " & vbCrLf

        ' Each stock value is selected twice so that before and after start out equal, which keeps
        ' CHK false until an edit; a NULL in the table reads as 0.
        sql = sql & "	, ISNULL(시작재고_사무실,0)   AS 시작재고_사무실       " & vbCrLf
        sql = sql & "	, ISNULL(시작재고_사무실,0)   AS 수정재고_사무실       " & vbCrLf
        sql = sql & "	, ISNULL(시작재고_직원,0)     AS 시작재고_직원         " & vbCrLf
        sql = sql & "	, ISNULL(시작재고_직원,0)     AS 수정재고_직원         " & vbCrLf

        sql = sql & "FROM                                                    " & vbCrLf
        sql = sql & "    품목재고                                            " & vbCrLf

        sql = sql & "WHERE                                                   " & vbCrLf
        ' Single quotes in the year-month are doubled so the value stays inside the SQL string
        ' literal.
        sql = sql & "    작업년월 = '" & Replace(ym.YearMonth, "'", "''") & "'                   " & vbCrLf

        Me.fgrid기초재고등록관리.DataSource = Nothing

        Try

            ' RunQrySelect fills the shared OleRdr reader. Only a result of 1 goes on to read
            ' rows; 0, -1 or any other value closes the reader, reports failure and leaves the
            ' grid unbound.
            Select Case RunQrySelect(sql, OleRdr)
                Case 0
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Case 1
                Case -1
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Case Else
                    OleRdr.Close()
                    MessageBox.Show("품목 정보 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select

            Do While OleRdr.Read
                ' CHK is passed as 0, which the Boolean column stores as False.
                tbl.Rows.Add(0, OleRdr("규격코드"), OleRdr("규격"), OleRdr("시작재고_사무실"), OleRdr("수정재고_사무실"), OleRdr("시작재고_직원"), OleRdr("수정재고_직원"))

            Loop

            OleRdr.Close()

            Me.fgrid기초재고등록관리.DataSource = tbl
            ' InitGrid runs again after binding so the bound columns get the names, captions and
            ' editing rules the rest of the form looks up by name.
            Call InitGrid()
            Me.fgrid기초재고등록관리.AutoSizeCols()

            ' Row 1 is the first data row, since row 0 holds the headers.
            Me.fgrid기초재고등록관리.Row = 1

        Catch ex As Exception
            MessageBox.Show("품목 정보 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' After any cell edit, an emptied after value is set back to 0 and CHK is recomputed from both
    ''' pairs. For example, office 10 before and 12 after sets CHK to 1 (True); editing it back to
    ''' 10 with staff unchanged sets it to 0 again. SaveBaseStock relies on this flag.
    ''' </summary>
    Private Sub fGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrid기초재고등록관리.AfterEdit

        If IsDBNull(Me.fgrid기초재고등록관리(e.Row, "수정재고_사무실")) Then
            Me.fgrid기초재고등록관리(e.Row, "수정재고_사무실") = 0
        End If
        If IsDBNull(Me.fgrid기초재고등록관리(e.Row, "수정재고_직원")) Then
            Me.fgrid기초재고등록관리(e.Row, "수정재고_직원") = 0
        End If

        If Me.fgrid기초재고등록관리(e.Row, "시작재고_사무실") <> Me.fgrid기초재고등록관리(e.Row, "수정재고_사무실") OrElse
                Me.fgrid기초재고등록관리(e.Row, "시작재고_직원") <> Me.fgrid기초재고등록관리(e.Row, "수정재고_직원") Then
            Me.fgrid기초재고등록관리(e.Row, "CHK") = 1
        Else
            Me.fgrid기초재고등록관리(e.Row, "CHK") = 0

        End If

    End Sub

    ''' <summary>
    ''' Names grid columns by position to match tbl's column order. Every cell lookup by name in
    ''' this form depends on this mapping, so a column added to tbl must be added here too. Only the
    ''' two after columns stay editable, and the before columns are greyed.
    ''' </summary>
    Private Sub InitGrid()

        Me.fgrid기초재고등록관리.Cols(0).Name = "CHK"
        Me.fgrid기초재고등록관리.Cols(1).Name = "규격코드"
        Me.fgrid기초재고등록관리.Cols(2).Name = "규격"
        Me.fgrid기초재고등록관리.Cols(3).Name = "시작재고_사무실"
        Me.fgrid기초재고등록관리.Cols(4).Name = "수정재고_사무실"
        Me.fgrid기초재고등록관리.Cols(5).Name = "시작재고_직원"
        Me.fgrid기초재고등록관리.Cols(6).Name = "수정재고_직원"

        Me.fgrid기초재고등록관리(0, "CHK") = "CHK"
        Me.fgrid기초재고등록관리(0, "규격코드") = "규격코드"
        Me.fgrid기초재고등록관리(0, "규격") = "규격"
        Me.fgrid기초재고등록관리(0, "시작재고_사무실") = "시작재고_사무실(변경전)"
        Me.fgrid기초재고등록관리(0, "수정재고_사무실") = "수정재고_사무실(변경후)"
        Me.fgrid기초재고등록관리(0, "시작재고_직원") = "시작재고_직원(변경전)"
        Me.fgrid기초재고등록관리(0, "수정재고_직원") = "수정재고_직원(변경후)"

        Me.fgrid기초재고등록관리.Cols("CHK").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fgrid기초재고등록관리.Cols("규격코드").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fgrid기초재고등록관리.Cols("규격").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Me.fgrid기초재고등록관리.Cols("시작재고_사무실").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fgrid기초재고등록관리.Cols("수정재고_사무실").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fgrid기초재고등록관리.Cols("시작재고_직원").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fgrid기초재고등록관리.Cols("수정재고_직원").TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Me.fgrid기초재고등록관리.Cols("시작재고_사무실").Format = "N0"
        Me.fgrid기초재고등록관리.Cols("수정재고_사무실").Format = "N0"
        Me.fgrid기초재고등록관리.Cols("시작재고_직원").Format = "N0"
        Me.fgrid기초재고등록관리.Cols("수정재고_직원").Format = "N0"

        Me.fgrid기초재고등록관리.Cols("CHK").AllowEditing = False
        Me.fgrid기초재고등록관리.Cols("규격코드").AllowEditing = False
        Me.fgrid기초재고등록관리.Cols("규격").AllowEditing = False

        Me.fgrid기초재고등록관리.Cols("시작재고_사무실").AllowEditing = False
        Me.fgrid기초재고등록관리.Cols("수정재고_사무실").AllowEditing = True
        Me.fgrid기초재고등록관리.Cols("시작재고_직원").AllowEditing = False
        Me.fgrid기초재고등록관리.Cols("수정재고_직원").AllowEditing = True

        Me.fgrid기초재고등록관리.Cols("시작재고_사무실").Style.BackColor = Color.LightGray
        Me.fgrid기초재고등록관리.Cols("시작재고_직원").Style.BackColor = Color.LightGray


        ' Clicking selects a whole row, so Row is the row the Delete key restores.
        Me.fgrid기초재고등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' Button2 (Cancel) is the default, so pressing Enter does not save; any result other than
        ' Cancel goes ahead.
        If MessageBox.Show("기초 재고를 변경하면 현재 재고수량이 변경됩니다." & vbCrLf & vbCrLf _
                               & "가능하면 프로그램 설치 후 최초에 한번만 입력하기를 권장합니다." & vbCrLf & vbCrLf _
                               & "변경한 재고수량을 저장하시겠습니까?", "저장 확인",
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Cancel Then
            Call SaveBaseStock()
            Me.fgrid기초재고등록관리.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Each changed row is sent as its own batch, so rows saved before a failure stay saved while
    ''' the loop stops at the failing row. bResult becomes True once any row succeeds, so a later
    ''' failure still ends with the success message; when no row was changed, the failure message is
    ''' shown.
    ''' </summary>
    Private Sub SaveBaseStock()

        Dim bResult As Boolean = False


        ' Row 0 is the header, so data rows run from 1.
        For i As Integer = 1 To Me.fgrid기초재고등록관리.Rows.Count - 1

            ' Column 0 is CHK, and an unflagged row compares equal to 0 and is skipped.
            If Me.fgrid기초재고등록관리(i, 0) = 0 Then Continue For
            ' A row that is flagged but whose pairs are equal again is also skipped.
            If Me.fgrid기초재고등록관리(i, "시작재고_사무실") = Me.fgrid기초재고등록관리(i, "수정재고_사무실") And
                    Me.fgrid기초재고등록관리(i, "시작재고_직원") = Me.fgrid기초재고등록관리(i, "수정재고_직원") Then Continue For

            Dim sql As String = ""

            sql = ""
            sql = sql & "-- 변수 선언 시작                     " & vbCrLf
            sql = sql & "DECLARE @작업년월         NVARCHAR(7) " & vbCrLf
            sql = sql & "DECLARE @규격코드         NCHAR(1)    " & vbCrLf
            sql = sql & "DECLARE @시작재고_사무실  INT         " & vbCrLf
            sql = sql & "DECLARE @수정재고_사무실  INT         " & vbCrLf
            sql = sql & "DECLARE @시작재고_직원    INT         " & vbCrLf
            sql = sql & "DECLARE @수정재고_직원    INT         " & vbCrLf
            sql = sql & "-- 변수 지정                          " & vbCrLf
            sql = sql & "SET     @작업년월        =  '" & Replace(ym.YearMonth, "'", "''") & "'                                    " & vbCrLf
            sql = sql & "SET     @규격코드        =  '" & Replace(Convert.ToString(Me.fgrid기초재고등록관리(i, "규격코드")), "'", "''") & "'        " & vbCrLf
            ' The before values are declared and set, but the statements below write only the
            ' after values.
            sql = sql & "SET     @시작재고_사무실 =   " & Me.fgrid기초재고등록관리(i, "시작재고_사무실") & "  " & vbCrLf

            sql = sql & "SET     @수정재고_사무실 =   " & Me.fgrid기초재고등록관리(i, "수정재고_사무실") & "  " & vbCrLf

            sql = sql & "SET     @시작재고_직원   =   " & Me.fgrid기초재고등록관리(i, "시작재고_직원") & "    " & vbCrLf
            sql = sql & "SET     @수정재고_직원   =   " & Me.fgrid기초재고등록관리(i, "수정재고_직원") & "    " & vbCrLf


            sql = sql & "-- 변수 선언 끝                     " & vbCrLf
            sql = sql & "/* 해당 품목 삭제 시작   */         " & vbCrLf
            ' Deleting and then inserting replaces this month's record for the code, or creates it
            ' when none existed, so the after values become the stored start stock.
            sql = sql & "DELETE                              " & vbCrLf
            sql = sql & "    FROM    [품목재고]              " & vbCrLf
            sql = sql & "    WHERE                           " & vbCrLf
            sql = sql & "            [작업년월] = @작업년월  " & vbCrLf
            sql = sql & "        AND [규격코드] = @규격코드  " & vbCrLf
            sql = sql & "/* 해당 품목 삭제끝   */            " & vbCrLf
            sql = sql & "/* 해당 품목 추가 시작  */          " & vbCrLf
            sql = sql & "INSERT INTO [품목재고]              " & vbCrLf
            sql = sql & "           (                        " & vbCrLf
            sql = sql & "            [작업년월]              " & vbCrLf
            sql = sql & "           ,[규격코드]              " & vbCrLf
            sql = sql & "           ,[시작재고_사무실]       " & vbCrLf
            sql = sql & "           ,[시작재고_직원]         " & vbCrLf
            sql = sql & "           )                        " & vbCrLf
            sql = sql & "     VALUES                         " & vbCrLf
            sql = sql & "           (                        " & vbCrLf
            sql = sql & "             @작업년월              " & vbCrLf
            sql = sql & "           , @규격코드              " & vbCrLf
            sql = sql & "           , @수정재고_사무실       " & vbCrLf
            sql = sql & "           , @수정재고_직원         " & vbCrLf
            sql = sql & "           )                        " & vbCrLf
            sql = sql & "/* 해당 품목 추가 끝  */            " & vbCrLf

            sql = sql & "    /* --================================================ */       " & vbCrLf

            Try
                ' A RunQryUpdate result of 0 means success; 3 is reported as input too long for
                ' its column; any other value or an exception stops the loop.
                Select Case RunQryUpdate(sql)
                    Case 0
                        ' The grid baseline is updated only after the database write succeeded.
                        Call ApplyRow(i)
                        bResult = True
                    Case 3
                        MessageBox.Show("입력한 자료의 길이가 지정된 자리수를 초과합니다." & vbCrLf & "오류에 의해 처리가 중지되었습니다.")
                        Exit For
                    Case Else
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        Exit For
                End Select
            Catch ex As Exception
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit For
            End Try

        Next

        If bResult = True Then
            MessageBox.Show("기초 품목 재고의 저장이 성공하였습니다.", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("기초 품목 재고의 저장이 실패하였습니다.", "실패성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgrid기초재고등록관리.KeyDown

        Select Case e.KeyCode
            Case Keys.Delete
                ' Delete asks first, with Cancel as the default, then reverts only the current
                ' row; nothing is sent to the database.
                If MessageBox.Show("현재 줄을 변경전 값으로 초기하 하시겠습니까?", "현재줄 초기화", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    Call RestoreRow(Me.fgrid기초재고등록관리.Row)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Puts the loaded values back into the after columns and clears the change flag for the row at rowIndex.
    ''' </summary>
    Private Sub RestoreRow(rowIndex As Integer)
        Me.fgrid기초재고등록관리(rowIndex, "수정재고_사무실") = Me.fgrid기초재고등록관리(rowIndex, "시작재고_사무실")
        Me.fgrid기초재고등록관리(rowIndex, "수정재고_직원") = Me.fgrid기초재고등록관리(rowIndex, "시작재고_직원")
        Me.fgrid기초재고등록관리(rowIndex, "CHK") = False
    End Sub
    ''' <summary>
    ''' Called only after a row's save succeeds. The saved after values become the new before values
    ''' and CHK is cleared, so a second save skips the row until it is edited again.
    ''' </summary>
    Private Sub ApplyRow(rowIndex As Integer)
        Me.fgrid기초재고등록관리(rowIndex, "시작재고_사무실") = Me.fgrid기초재고등록관리(rowIndex, "수정재고_사무실")
        Me.fgrid기초재고등록관리(rowIndex, "시작재고_직원") = Me.fgrid기초재고등록관리(rowIndex, "수정재고_직원")
        Me.fgrid기초재고등록관리(rowIndex, "CHK") = False
    End Sub

    ''' <summary>
    ''' For data cells only, a negative value in a column named 현재고 or 수정재고 is drawn with the grid's
    ''' CRITICAL style. A missing style or an unreadable value is ignored so painting carries on.
    ''' </summary>
    Private Sub fGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgrid기초재고등록관리.OwnerDrawCell

        If Not (e.Row < Me.fgrid기초재고등록관리.Rows.Fixed) Then

            If e.Col >= Me.fgrid기초재고등록관리.Cols.Fixed Then

                Try

                    If Me.fgrid기초재고등록관리.Cols(e.Col).Name = "현재고" Then

                        If Me.fgrid기초재고등록관리(e.Row, "현재고") < 0 Then
                            Try
                                e.Style = Me.fgrid기초재고등록관리.Styles("CRITICAL")
                            Catch exErr As Exception
                            End Try

                        End If
                    End If

                    If Me.fgrid기초재고등록관리.Cols(e.Col).Name = "수정재고" Then

                        If Me.fgrid기초재고등록관리(e.Row, "수정재고") < 0 Then
                            Try
                                e.Style = Me.fgrid기초재고등록관리.Styles("CRITICAL")
                            Catch exErr As Exception
                            End Try
                        End If
                    End If
                Catch ex0 As Exception
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets the grid to just the header row and seven columns and empties tbl before naming the
    ''' columns and reloading, so rows from an earlier load are not appended twice.
    ''' </summary>
    Private Sub btn불러오기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        Me.fgrid기초재고등록관리.DataSource = Nothing

        Me.fgrid기초재고등록관리.Rows.Count = 1

        Me.fgrid기초재고등록관리.Cols.Count = 7

        Call tbl.Clear()

        Call InitGrid()
        Call LoadGdsBaseStockList(GetYearMonth())

    End Sub

    Public Function GetYearMonth() As String

        Return ym.YearMonth

    End Function

    ''' <summary>
    ''' Changing the month clears the grid without querying, so rows of the previous month cannot be
    ''' edited and saved under the new one; the user must load again.
    ''' </summary>
    Private Sub ym_ChangedValue() Handles ym.ChangedValue

        Me.fgrid기초재고등록관리.DataSource = Nothing

        Me.fgrid기초재고등록관리.Rows.Count = 1

        Me.fgrid기초재고등록관리.Cols.Count = 7


        Call tbl.Clear()
        Call InitGrid()

    End Sub

End Class
