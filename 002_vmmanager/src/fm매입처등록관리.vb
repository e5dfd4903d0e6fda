Option Explicit On
Imports C1.Win.C1FlexGrid
''' <summary>
''' Form that lists every row of [매입처] in a read-only grid and copies the selected row into text
''' boxes. It writes the boxes back as an INSERT when txt매입처코드 is blank, or as an UPDATE keyed by
''' 매입처코드 when it is not. After each successful save it reloads the grid and clears the boxes.
''' </summary>
Public Class fm매입처등록관리


    ''' <summary>
    ''' Closes the screen by disposing the form, which also disposes its controls.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
        Exit Sub
    End Sub


    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub fm매입처등록관리_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled once when the form opens; after that it is reloaded only by a
        ' successful save in btnSave_Click.
        Call Load매입처등록관리()
    End Sub

    ''' <summary>
    ''' 매입처등록관리 로드
    ''' </summary>
    Private Sub Load매입처등록관리()
        Dim strSelect As String
        Dim dt매입처등록관리 As New DataTable("tbl")

        ' Resets the grid to a titled, header-only layout first, so a query that returns 0 or
        ' fails leaves an empty grid rather than the previous rows.
        Call InitGrid매입처등록관리()

        dt매입처등록관리.Clear()
        ' 매입처코드, 매입처명, 매입처담당자명, 일반전화, 휴대전화
        dt매입처등록관리.Columns.Add("매입처코드", GetType(Integer))
        dt매입처등록관리.Columns("매입처코드").Caption = "매입처코드"
        dt매입처등록관리.Columns.Add("매입처명", GetType(String))
        dt매입처등록관리.Columns("매입처명").Caption = "매입처명"
        dt매입처등록관리.Columns.Add("매입처담당자명", GetType(String))
        dt매입처등록관리.Columns("매입처담당자명").Caption = "매입처담당자명"
        dt매입처등록관리.Columns.Add("일반전화", GetType(String))
        dt매입처등록관리.Columns("일반전화").Caption = "일반전화"
        dt매입처등록관리.Columns.Add("휴대전화", GetType(String))
        dt매입처등록관리.Columns("휴대전화").Caption = "휴대전화"
        dt매입처등록관리.Columns.Add("메모", GetType(String))
        dt매입처등록관리.Columns("메모").Caption = "메모"

        strSelect = ""
        ' There is no WHERE or ORDER BY, so all rows of [매입처] are loaded in the order the database
        ' returns them. Each alias equals a DataTable column name and is read back from OleRdr by
        ' that name.
        strSelect += "SELECT                                           " & vbCrLf
        strSelect += "     매입.[매입처코드]      AS 매입처코드        " & vbCrLf
        strSelect += "    ,매입.[매입처명]        AS 매입처명          " & vbCrLf
        strSelect += "    ,매입.[매입처담당자명]  AS 매입처담당자명    " & vbCrLf
        strSelect += "    ,매입.[일반전화]        AS 일반전화          " & vbCrLf
        strSelect += "    ,매입.[휴대전화]        AS 휴대전화          " & vbCrLf
        strSelect += "    ,매입.[메모]            AS 메모              " & vbCrLf
        strSelect += "FROM                                             " & vbCrLf
        strSelect += "    [매입처] AS 매입                             " & vbCrLf

        Try
            ' The return code of RunQrySelect picks the branch. 1 means OleRdr has rows to read.
            ' -1 and any unlisted value show a failure message. 0 returns silently and leaves the
            ' header-only grid from InitGrid.
            Select Case RunQrySelect(strSelect, OleRdr)
                Case 1
                    ' Reads until Read returns False, so each record becomes one DataTable row.
                    Do Until OleRdr.Read = False
                        dt매입처등록관리.Rows.Add(New Object() {OleRdr("매입처코드"), _
                                                  OleRdr("매입처명"), OleRdr("매입처담당자명"), OleRdr("일반전화"), OleRdr("휴대전화"), OleRdr("메모")})
                    Loop

                    ' The grid is bound only after the loop, so it sees the whole table. 매입처코드 is
                    ' then hidden, but it stays in the row data, where FillDataBox reads it into
                    ' txt매입처코드.
                    fgrid매입처등록관리.DataSource = dt매입처등록관리
                    GridNumbering(fgrid매입처등록관리)
                    fgrid매입처등록관리.Cols("매입처코드").Visible = False
                    fgrid매입처등록관리.AutoSizeCols()
                    ' Row 0 holds the headers, so 1 selects the first data row.
                    fgrid매입처등록관리.Row = 1

                Case -1
                    MessageBox.Show("매입처등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                Case 0
                    Exit Sub

                Case Else
                    MessageBox.Show("매입처등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

            End Select

        Catch ex As Exception
            ' Any exception from the query or from Rows.Add ends up here. It shows a fixed message
            ' and then the exception text.
            MessageBox.Show("매입처등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            ' Finally closes OleRdr on every path, including the 0 and -1 exits. The inner Try
            ' swallows errors from Close, so a failure while closing cannot replace the outcome
            ' above.
            Try
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Init Grid
    ''' </summary>
    Private Sub InitGrid매입처등록관리()

        ' Column 0 is the 순번 column and columns 1 to 6 match the query columns by name. Every
        ' column is made non-editable, so changes go only through the text boxes and btnSave.
        Try
            fgrid매입처등록관리.DataSource = Nothing

            ' Rows.Count = 1 keeps only the header row, which discards earlier data. Cols.Count =
            ' 7 gives the 순번 column plus six data columns.
            fgrid매입처등록관리.Rows.Count = 1
            fgrid매입처등록관리.Cols.Count = 7

            fgrid매입처등록관리.Cols(0).Name = "순번"
            fgrid매입처등록관리.Cols(1).Name = "매입처코드"
            fgrid매입처등록관리.Cols(2).Name = "매입처명"
            fgrid매입처등록관리.Cols(3).Name = "매입처담당자명"
            fgrid매입처등록관리.Cols(4).Name = "일반전화"
            fgrid매입처등록관리.Cols(5).Name = "휴대전화"
            fgrid매입처등록관리.Cols(6).Name = "메모"

            fgrid매입처등록관리.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid매입처등록관리.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter

            fgrid매입처등록관리.Cols(0).AllowEditing = False
            fgrid매입처등록관리.Cols(1).AllowEditing = False
            fgrid매입처등록관리.Cols(2).AllowEditing = False
            fgrid매입처등록관리.Cols(3).AllowEditing = False
            fgrid매입처등록관리.Cols(4).AllowEditing = False
            fgrid매입처등록관리.Cols(5).AllowEditing = False
            fgrid매입처등록관리.Cols(6).AllowEditing = False

            ' Captions are written into row 0 by column name, which works only because the Name
            ' assignments above run first.
            fgrid매입처등록관리(0, "매입처코드") = "매입처코드"
            fgrid매입처등록관리(0, "매입처명") = "매입처명"
            fgrid매입처등록관리(0, "매입처담당자명") = "매입처담당자명"
            fgrid매입처등록관리(0, "일반전화") = "일반전화"
            fgrid매입처등록관리(0, "휴대전화") = "휴대전화"
            fgrid매입처등록관리(0, "메모") = "메모"

            ' Cell selection mode; FillDataBox reads RowSel, which is the row of the current
            ' selection.
            fgrid매입처등록관리.SelectionMode = SelectionModeEnum.Cell
            fgrid매입처등록관리.AutoSizeCols()

        Catch ex As Exception
            ' Only a fixed message is shown; the exception text is not displayed.
            MessageBox.Show("InitGrid매입처등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub fgrid매입처등록관리_AfterFilter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgrid매입처등록관리.AfterFilter
        ' Filtering or sorting changes which rows are visible. GoFirstRowVisible runs before
        ' FillDataBox, so the boxes are filled from whatever row that call leaves selected.
        Call GoFirstRowVisible(fgrid매입처등록관리, "")
        Call FillDataBox()
    End Sub

    Private Sub fgrid매입처등록관리_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgrid매입처등록관리.AfterSort
        Call GoFirstRowVisible(fgrid매입처등록관리, "")
        Call FillDataBox()
    End Sub

    Private Sub fgrid매입처등록관리_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid매입처등록관리.AfterRowColChange
        ' If either the old or the new range is invalid, the event is ignored. The boxes change
        ' only on a move between two valid cells.
        If Not e.OldRange.IsValid Then Exit Sub
        If Not e.NewRange.IsValid Then Exit Sub

        Call FillDataBox()
    End Sub

    Private Sub FillDataBox()
        ' With only the header row there is nothing to show, so the boxes keep their current text.
        If Not fgrid매입처등록관리.Rows.Count > 1 Then
            Exit Sub
        End If

        Try
            ' Each box gets "" when the cell holds DBNull and the cell value otherwise. IIf
            ' evaluates both arguments, so GetData runs twice per box. If any read throws, the
            ' boxes not yet reached keep their old text.
            txt매입처코드.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처코드")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처코드"))
            txt매입처명.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처명")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처명"))
            txt매입처담당자명.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처담당자명")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "매입처담당자명"))
            txt일반전화.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "일반전화")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "일반전화"))
            txt휴대전화.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "휴대전화")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "휴대전화"))
            txt메모.Text = IIf(IsDBNull(fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "메모")), "", fgrid매입처등록관리.GetData(fgrid매입처등록관리.RowSel, "메모"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 입력값 체크
    ''' </summary>
    Private Function InputDataOK() As Boolean
        ' Only 매입처명 is required. A blank or whitespace-only name shows a message, focuses that box
        ' and returns the initial False.
        Dim bolRtn As Boolean = False

        If txt매입처명.Text.Trim() = "" Then
            MessageBox.Show("매입처명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt매입처명.Focus()
            Exit Function
        End If

        bolRtn = True
        Return bolRtn
    End Function
    ''' <summary>
    ''' 신규작성
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' A new entry depends on ClearAllTextbox(Me) blanking txt매입처코드 as well, because a
        ' non-blank code sends the next save down the UPDATE path.
        Call ClearAllTextbox(Me)
        txt매입처명.Focus()
    End Sub

    ''' <summary>
    ''' 매입처 정보 저장
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Focusing the button first moves focus out of the text box being edited before its value
        ' is read.
        btnSave.Focus()

        If InputDataOK() = False Then Exit Sub

        ' A non-blank code, filled from a selected grid row by FillDataBox, means update; a blank
        ' code means insert. Reload and clear happen only when Save매입처 returns True, so a failed
        ' or cancelled save keeps the user's input.
        If Not txt매입처코드.Text.Trim() = "" Then
            ' 업데이트 인 경우
            If Save매입처(EnumSaveType.TypeUpdateSave) = True Then
                Call Load매입처등록관리()
                Call ClearAllTextbox(Me)
            End If
        Else
            ' 신규저장 경우
            If Save매입처(EnumSaveType.TypeNewSave) = True Then
                Call Load매입처등록관리()
                Call ClearAllTextbox(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the SQL for the mode and asks for confirmation only on update, then runs it. It
    ''' returns True only when the runner returns 0. On -1 it returns False with no message here;
    ''' any other value shows a message; an exception shows its text. On success SendValue1 and
    ''' SendValue2 are reset to "".
    ''' </summary>
    Private Function Save매입처(ByVal st As EnumSaveType) As Boolean
        Dim RetValue As Boolean = False
        Dim strQuery As String = ""

        Select Case st
            Case EnumSaveType.TypeNewSave           ' 신규
                strQuery = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave        ' 업데이트
                strQuery = MakeSqlUpdate()
        End Select

        If st = EnumSaveType.TypeUpdateSave Then
            ' The default button is Button2 (Cancel), so pressing Enter does not confirm
            ' overwriting the row. Cancelling returns False before any query runs.
            If MessageBox.Show("현재 매입처정보를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf & "수정사항은 복구되지 않습니다.", _
                               "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                Return False
            End If
        End If

        Select Case st
            Case EnumSaveType.TypeNewSave           ' 신규

                Try
                    Dim intRet As Integer = RunQryInsert(strQuery)
                    ' The result code is read as follows: -1 skips both branches, 0 is success,
                    ' and any other value is reported as stopped by an error.
                    If Not intRet = -1 Then
                        If intRet = 0 Then
                            RetValue = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Case EnumSaveType.TypeUpdateSave        ' 업데이트

                Try
                    Dim intRet As Integer = RunQryUpdate(strQuery)
                    If Not intRet = -1 Then
                        If intRet = 0 Then
                            RetValue = True
                            SendValue1 = ""
                            SendValue2 = ""

                        Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

        End Select

        Return RetValue
    End Function

    ''' <summary>
    ''' SQL 문 생성
    ''' </summary>
    Private Function MakeSqlNew() As String
        ' Builds one T-SQL batch that DECLAREs variables, SETs them from the trimmed boxes and
        ' INSERTs from those variables. 매입처코드 is not in the column list, so the database supplies
        ' its value.
        Dim RetValue As String = ""
        Dim sbQuery As String = ""

        RetValue = ""

        Try
            sbQuery += " -- 변수 선언 시작                        " & vbCrLf

            sbQuery += "DECLARE @매입처명         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @매입처담당자명   NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @일반전화         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @휴대전화         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @메모             NVARCHAR(100) " & vbCrLf

            ' Each value is trimmed and every single quote is doubled before it is placed inside
            ' quotes; for example the text " a'b " becomes 'a''b'. An empty box stores an empty
            ' string, not NULL.
            sbQuery += "SET  @매입처명       =   '" & (txt매입처명.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @매입처담당자명 =   '" & (txt매입처담당자명.Text.Trim().Replace("'", "''")) & "' " & vbCrLf
            sbQuery += "SET  @일반전화       =   '" & (txt일반전화.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @휴대전화       =   '" & (txt휴대전화.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @메모           =   '" & (txt메모.Text.Trim().Replace("'", "''")) & "'           " & vbCrLf

            sbQuery += "-- 변수 선언 끝            " & vbCrLf

            sbQuery += "INSERT INTO [매입처]       " & vbCrLf
            sbQuery += "(                          " & vbCrLf
            sbQuery += "      매입처명             " & vbCrLf
            sbQuery += "    , 매입처담당자명       " & vbCrLf
            sbQuery += "    , 일반전화             " & vbCrLf
            sbQuery += "    , 휴대전화             " & vbCrLf
            sbQuery += "    , 메모                 " & vbCrLf
            sbQuery += ")                          " & vbCrLf
            sbQuery += "    Values                 " & vbCrLf
            sbQuery += "(                          " & vbCrLf
            sbQuery += "      @매입처명            " & vbCrLf
            sbQuery += "    , @매입처담당자명      " & vbCrLf
            sbQuery += "    , @일반전화            " & vbCrLf
            sbQuery += "    , @휴대전화            " & vbCrLf
            sbQuery += "    , @메모                " & vbCrLf
            sbQuery += ");                         " & vbCrLf

            sbQuery += "    /* --================================================ */       " & vbCrLf

            RetValue = sbQuery
        Catch ex As Exception
            RetValue = ""
        End Try

        Return RetValue
    End Function

    ''' <summary>
    ''' Update SQL문 생성
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim RetValue As String = ""
        Dim sbQuery As String = ""

        RetValue = ""

        Try

            sbQuery += "DECLARE @매입처코드       INT           " & vbCrLf
            sbQuery += "DECLARE @매입처명         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @매입처담당자명   NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @일반전화         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @휴대전화         NVARCHAR(50)  " & vbCrLf
            sbQuery += "DECLARE @메모             NVARCHAR(100) " & vbCrLf

            ' The code goes in unquoted as a numeric literal and becomes NULL when blank.
            ' btnSave_Click calls the update only with a non-blank code, so from that path it is
            ' the integer loaded from the grid.
            sbQuery += "SET  @매입처코드     =    " & IIf(txt매입처코드.Text.Trim() = "", "NULL", txt매입처코드.Text.Trim) & "    " & vbCrLf
            sbQuery += "SET  @매입처명       =   '" & (txt매입처명.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @매입처담당자명 =   '" & (txt매입처담당자명.Text.Trim().Replace("'", "''")) & "' " & vbCrLf
            sbQuery += "SET  @일반전화       =   '" & (txt일반전화.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @휴대전화       =   '" & (txt휴대전화.Text.Trim().Replace("'", "''")) & "'       " & vbCrLf
            sbQuery += "SET  @메모           =   '" & (txt메모.Text.Trim().Replace("'", "''")) & "'           " & vbCrLf

            sbQuery += "-- 변수 선언 끝           " & vbCrLf

            ' All five editable columns are overwritten, even with empty strings. Only the row
            ' whose 매입처코드 equals @매입처코드 is changed.
            sbQuery += "UPDATE [매입처]                          " & vbCrLf
            sbQuery += "SET                                      " & vbCrLf
            sbQuery += "      매입처명       =  @매입처명        " & vbCrLf
            sbQuery += "    , 매입처담당자명 =  @매입처담당자명  " & vbCrLf
            sbQuery += "    , 일반전화       =  @일반전화        " & vbCrLf
            sbQuery += "    , 휴대전화       =  @휴대전화        " & vbCrLf
            sbQuery += "    , 메모           =  @메모            " & vbCrLf
            sbQuery += "WHERE                                    " & vbCrLf
            sbQuery += "      매입처코드     =  @매입처코드      " & vbCrLf

            sbQuery += "    /* --================================================ */       " & vbCrLf

            RetValue = sbQuery
        Catch ex As Exception
            RetValue = ""
        End Try

        Return RetValue
    End Function
End Class
