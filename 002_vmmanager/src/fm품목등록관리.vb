Imports C1.Win.C1FlexGrid
''' <summary>
''' Form that lists every row of the 품목 table in a grid, copies the selected row into text boxes and
''' radio buttons for editing, and writes those controls back as an INSERT or UPDATE before
''' reloading the grid.
''' </summary>
Public Class fm품목등록관리

    ''' <summary>
    ''' Disposing the form closes it; whatever is still typed in the edit controls is discarded
    ''' without any prompt.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' The grid is built and filled first, and only then is GridColumnStyle called with the name
    ''' ColumnColor1, the same style name that OwnerDrawCell later fetches from the grid's Styles.
    ''' </summary>
    Private Sub fm품목등록관리_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load품목등록관리()
        GridColumnStyle(fgrid품목등록관리, "ColumnColor1", Drawing.Color.Orange, Drawing.Color.Black)
    End Sub

    ''' <summary>
    ''' Row 0 is the header row, so drawing starts at row 1. Only the 생산상태 cell is restyled, and
    ''' only when the row's hidden 생산상태코드 is 2. Any exception while reading the code or the style is
    ''' swallowed, so the cell is drawn with its normal style.
    ''' </summary>
    Private Sub fgrid품목등록관리_OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs) Handles fgrid품목등록관리.OwnerDrawCell
        If e.Row >= 1 Then
            Try
                If fgrid품목등록관리.Cols(e.Col).Name = "생산상태" Then
                    If fgrid품목등록관리(e.Row, "생산상태코드") = 2 Then
                        e.Style = fgrid품목등록관리.Styles("ColumnColor1")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

#Region "품목등록관리 Load"
    ''' <summary>
    ''' Resets the grid, reads every item into a new DataTable, binds it and lays out the columns.
    ''' It runs when the form loads and again after each successful save, so the grid always shows
    ''' the table as it is after the last write.
    ''' </summary>
    Private Sub Load품목등록관리()
        Dim strSql As String

        ' A new table is made on every call, so the Clear below acts on an empty table.
        Dim tbl품목등록관리 = New DataTable("tbl")

        InitGrid품목등록관리()

        tbl품목등록관리.Clear()
        ' The column order here must match the positional values in Rows.Add below. 품목코드 and
        ' 생산상태코드 are Integer so that the comparison with 2 and the Select Case on the state code
        ' work on numbers.
        tbl품목등록관리.Columns.Add("품목코드", GetType(Integer)) : tbl품목등록관리.Columns("품목코드").Caption = "품목코드"
        tbl품목등록관리.Columns.Add("품목명", GetType(String)) : tbl품목등록관리.Columns("품목명").Caption = "품목명"
        tbl품목등록관리.Columns.Add("규격코드", GetType(String)) : tbl품목등록관리.Columns("규격코드").Caption = "규격코드"
        tbl품목등록관리.Columns.Add("규격", GetType(String)) : tbl품목등록관리.Columns("규격").Caption = "규격"
        tbl품목등록관리.Columns.Add("생산상태코드", GetType(Integer)) : tbl품목등록관리.Columns("생산상태코드").Caption = "생산상태코드"
        tbl품목등록관리.Columns.Add("생산상태", GetType(String)) : tbl품목등록관리.Columns("생산상태").Caption = "생산상태"
        tbl품목등록관리.Columns.Add("구분", GetType(String)) : tbl품목등록관리.Columns("구분").Caption = "구분"
        tbl품목등록관리.Columns.Add("메모", GetType(String)) : tbl품목등록관리.Columns("메모").Caption = "메모"

        strSql = ""
        ' The query returns each raw code next to a display label. The codes let FillDataBox pick
        ' the matching radio button, and the labels are what the user sees. For example, 규격코드 'M'
        ' gives '중형', while 'E' or NULL gives '기타'.
        strSql += "SELECT                                              " & vbCrLf
        strSql += "     [품목코드]                  AS [품목코드]      " & vbCrLf
        strSql += "    ,[품목명]                    AS [품목명]        " & vbCrLf
        strSql += "    ,[규격코드]                  AS [규격코드]      " & vbCrLf
        strSql += "    ,CASE [규격코드]                                " & vbCrLf
        strSql += "        WHEN 'L' THEN '대형'                        " & vbCrLf
        strSql += "        WHEN 'M' THEN '중형'                        " & vbCrLf
        strSql += "        WHEN 'S' THEN '소형'                        " & vbCrLf
        strSql += "        ELSE '기타'                                 " & vbCrLf
        strSql += "    END                          AS [규격]          " & vbCrLf
        strSql += "    ,[생산상태코드]              AS [생산상태코드]  " & vbCrLf
        ' A state code of 1 gives '생산중', 2 gives '단종', and 3 or NULL falls to '기타'.
        strSql += "    ,CASE [생산상태코드]                            " & vbCrLf
        strSql += "        WHEN 1 THEN '생산중'                        " & vbCrLf
        strSql += "        WHEN 2 THEN '단종'                          " & vbCrLf
        strSql += "        ELSE '기타'                                 " & vbCrLf
        strSql += "    END                          AS [생산상태]      " & vbCrLf
        strSql += "    ,[구분]                      AS [구분]          " & vbCrLf
        strSql += "    ,[메모]                      AS [메모]          " & vbCrLf
        strSql += "FROM                                                " & vbCrLf
        strSql += "    [품목]                                          " & vbCrLf
        ' Rows are sorted by name, so after a reload row 1 holds the alphabetically first item.
        strSql += "ORDER BY 품목명                                     " & vbCrLf

        Try
            ' A result of 1 means rows are ready in OleRdr. 0 is ignored without a message, which
            ' leaves the header-only grid that InitGrid produced. -1 and any other value are
            ' reported as a failed search.
            Select Case RunQrySelect(strSql, OleRdr)
                Case 1 'Success 
                    Do While OleRdr.Read
                        ' Values are added by position, in the column order of the DataTable.
                        tbl품목등록관리.Rows.Add(
                                                 OleRdr("품목코드") _
                                               , OleRdr("품목명") _
                                               , OleRdr("규격코드") _
                                               , OleRdr("규격") _
                                               , OleRdr("생산상태코드") _
                                               , OleRdr("생산상태") _
                                               , OleRdr("구분") _
                                               , OleRdr("메모") _
                        )
                    Loop

                    ' Binding replaces the columns defined in InitGrid. Column 0 stays the fixed
                    ' row-number column, so the eight data columns sit at indexes 1 to 8.
                    fgrid품목등록관리.DataSource = tbl품목등록관리
                    GridNumbering(fgrid품목등록관리)

                    ' TextAlignFixed centres the header text only. Data cells keep their own
                    ' alignment, apart from the two columns set below.
                    fgrid품목등록관리.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter

                    ' The key and code columns are hidden but still readable by name, which
                    ' FillDataBox and OwnerDrawCell depend on.
                    fgrid품목등록관리.Cols("품목코드").Visible = False
                    fgrid품목등록관리.Cols("규격코드").Visible = False
                    fgrid품목등록관리.Cols("생산상태코드").Visible = False

                    ' AutoSizeCols runs first, and the fixed widths then override it for four
                    ' columns. 메모 keeps its automatic width.
                    fgrid품목등록관리.AutoSizeCols()
                    fgrid품목등록관리.Cols("품목명").Width = 300
                    fgrid품목등록관리.Cols("규격").Width = 80
                    fgrid품목등록관리.Cols("생산상태").Width = 80
                    fgrid품목등록관리.Cols("구분").Width = 200

                    fgrid품목등록관리.Cols("규격").TextAlign = TextAlignEnum.CenterCenter
                    fgrid품목등록관리.Cols("생산상태").TextAlign = TextAlignEnum.CenterCenter


                    ' Moves the cursor to the first data row, below the header row.
                    fgrid품목등록관리.Row = 1
                Case -1 'Failure 
                    MessageBox.Show("품목등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0
                Case Else
                    MessageBox.Show("품목등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            ' Two boxes are shown in turn: a general failure notice, then the exception text.
            MessageBox.Show("품목등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            ' The reader is closed whatever the outcome. The inner Try ignores the error raised
            ' when closing is not possible, such as after a failed query.
            Try
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub
#End Region

#Region "품목등록관리 Grid 초기화"
    ''' <summary>
    ''' Unbinds the grid, leaves only the header row and names the nine columns. The names match the
    ''' DataTable columns and every lookup by name in this form.
    ''' </summary>
    Private Sub InitGrid품목등록관리()
        Try

            fgrid품목등록관리.DataSource = Nothing
            fgrid품목등록관리.Rows.Count = 1
            fgrid품목등록관리.Cols.Count = 9

            fgrid품목등록관리.Cols(0).Name = "순번"
            fgrid품목등록관리.Cols(1).Name = "품목코드"
            fgrid품목등록관리.Cols(2).Name = "품목명"
            fgrid품목등록관리.Cols(3).Name = "규격코드"
            fgrid품목등록관리.Cols(4).Name = "규격"
            fgrid품목등록관리.Cols(5).Name = "생산상태코드"
            fgrid품목등록관리.Cols(6).Name = "생산상태"
            fgrid품목등록관리.Cols(7).Name = "구분"
            fgrid품목등록관리.Cols(8).Name = "메모"


            ' Every column is read-only, so edits happen only through the text boxes and radio
            ' buttons.
            fgrid품목등록관리.Cols(0).AllowEditing = False
            fgrid품목등록관리.Cols(1).AllowEditing = False
            fgrid품목등록관리.Cols(2).AllowEditing = False
            fgrid품목등록관리.Cols(3).AllowEditing = False
            fgrid품목등록관리.Cols(4).AllowEditing = False
            fgrid품목등록관리.Cols(5).AllowEditing = False
            fgrid품목등록관리.Cols(6).AllowEditing = False
            fgrid품목등록관리.Cols(7).AllowEditing = False
            fgrid품목등록관리.Cols(8).AllowEditing = False

            ' Header captions are written into row 0. The 순번 column gets no caption.
            fgrid품목등록관리(0, "품목코드") = "품목코드"
            fgrid품목등록관리(0, "품목명") = "품목명"
            fgrid품목등록관리(0, "규격코드") = "규격코드"
            fgrid품목등록관리(0, "규격") = "규격"
            fgrid품목등록관리(0, "구분") = "구분"
            fgrid품목등록관리(0, "생산상태코드") = "생산상태코드"
            fgrid품목등록관리(0, "생산상태") = "생산상태"
            fgrid품목등록관리(0, "메모") = "메모"

            fgrid품목등록관리.SelectionMode = SelectionModeEnum.Cell
            fgrid품목등록관리.AutoSizeCols()
        Catch ex As Exception
            MessageBox.Show("InitGrid품목등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' After filtering, the selected row may be hidden. GoFirstRowVisible is called with the 품목명
    ''' column, then FillDataBox runs so the edit controls follow the current row.
    ''' </summary>
    Private Sub fgrid품목등록관리_AfterFilter(sender As Object, e As EventArgs) Handles fgrid품목등록관리.AfterFilter
        GoFirstRowVisible(fgrid품목등록관리, "품목명")
        FillDataBox()
    End Sub

    ''' <summary>
    ''' Sorting moves rows under the cursor, so the same repositioning and refill as after a filter
    ''' are done here.
    ''' </summary>
    Private Sub fgrid품목등록관리_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid품목등록관리.AfterSort
        GoFirstRowVisible(fgrid품목등록관리, "품목명")
        FillDataBox()
    End Sub
    ''' <summary>
    ''' The boxes are refilled only when both the old and the new selection are valid. A change into
    ''' or out of no selection leaves them as they are.
    ''' </summary>
    Private Sub fgrid품목등록관리_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgrid품목등록관리.AfterRowColChange
        If e.OldRange.IsValid Then
            If e.NewRange.IsValid Then
                FillDataBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the RowSel row into the edit controls. It exits when only the header row exists.
    ''' DBNull becomes an empty string for text, and for the codes it becomes a value that falls to
    ''' the 기타 radio button.
    ''' </summary>
    Private Sub FillDataBox()
        If fgrid품목등록관리.Rows.Count <= 1 Then Exit Sub

        Try
            ' Whether txt품목코드 is empty or not is what btnSave_Click uses to choose between an
            ' update and an insert.
            txt품목코드.Text = IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "품목코드")) = True, "", fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "품목코드"))
            txt품목명.Text = IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "품목명")) = True, "", fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "품목명"))

            ' A DBNull size code is replaced by "E", which no Case matches. For example, 'S'
            ' checks 소형, while NULL or any unknown code checks 기타.
            Select Case IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "규격코드")) = True, "E", fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "규격코드"))
                Case "L"
                    rb규격_대형.Checked = True
                Case "M"
                    rb규격_중형.Checked = True
                Case "S"
                    rb규격_소형.Checked = True
                Case Else
                    rb규격_기타.Checked = True
            End Select

            txt구분.Text = IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "구분")) = True, "", fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "구분"))

            ' A DBNull state code becomes 3 and falls to Case Else. A code of 1 checks 생산중 and 2
            ' checks 단종.
            Select Case IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "생산상태코드")) = True, 3, fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "생산상태코드"))
                Case 1
                    rb생산상태_생산중.Checked = True
                Case 2
                    rb생산상태_단종.Checked = True
                Case Else
                    rb생산상태_기타.Checked = True
            End Select

            ' Any exception while filling is ignored, so the controls filled before the error keep
            ' their new values.
            txt메모.Text = IIf(IsDBNull(fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "메모")) = True, "", fgrid품목등록관리.GetData(fgrid품목등록관리.RowSel, "메모"))

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Only the name is required, and a name of spaces alone counts as empty. The result stays
    ''' False unless the check passes, and on failure focus goes back to the name box.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        InputDataOK = False

        If txt품목명.Text.Trim = "" Then
            MessageBox.Show("품목명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt품목명.Focus()
            Exit Function
        End If

        InputDataOK = True
    End Function

    ''' <summary>
    ''' Prepares a blank entry with 대형 and 생산중 preselected. Once the 품목코드 text is empty, the save
    ''' takes the insert path.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ClearAllTextbox(Me)
        rb규격_대형.Checked = True
        rb생산상태_생산중.Checked = True
        txt품목명.Focus()
    End Sub
    ''' <summary>
    ''' Focus moves to the Save button first, so the control being edited loses focus before its
    ''' value is read.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Focus()

        If InputDataOK() = False Then Exit Sub

        ' A non-blank key means the entry came from the grid and is updated. A blank key inserts a
        ' new row. Only after a successful save is the grid reloaded and the text boxes cleared.
        If txt품목코드.Text.Trim <> "" Then
            If Save품목(EnumSaveType.TypeUpdateSave) = True Then
                Load품목등록관리()

                ClearAllTextbox(Me)
            End If
        Else
            If Save품목(EnumSaveType.TypeNewSave) = True Then
                Load품목등록관리()

                ClearAllTextbox(Me)
            End If
        End If

    End Sub

#Region "품목 저장"
    ''' <summary>
    ''' Builds the SQL for the chosen save type and asks for confirmation only before an update. It
    ''' then runs the statement and returns True only when the run function returns 0.
    ''' </summary>
    Private Function Save품목(st As EnumSaveType) As Boolean
        Dim strSql As String
        Dim result As Boolean = False
        strSql = ""

        Select Case st
            Case EnumSaveType.TypeNewSave
                strSql = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                strSql = MakeSqlUpdate()
        End Select

        ' The result is set to False before the prompt, so pressing Cancel and leaving through
        ' Exit Function returns False and nothing is written.
        Save품목 = result
        If st = EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("현재 품목정보를 수정 저장하시겠습니까?" + vbCrLf + vbCrLf + "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Function
        End If


        Select Case st
            Case EnumSaveType.TypeNewSave
                Try
                    Select Case RunQryInsert(strSql)
                        Case 0
                            result = True
                            SendValue1 = ""
                            SendValue2 = ""
                        ' A result of -1 is treated as a failure with no message here. Any other
                        ' nonzero result shows a general error.
                        Case -1
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case EnumSaveType.TypeUpdateSave
                Try
                    Select Case RunQryUpdate(strSql)
                        Case 0
                            result = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Case -1
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
        End Select

        Save품목 = result
    End Function

    ''' <summary>
    ''' Builds a single T-SQL batch that declares variables, sets them from the controls and inserts
    ''' one row, with no 품목코드 column listed. Single quotes in text are doubled, so a name typed as
    ''' A'B becomes 'A''B'. On any exception it returns an empty string.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim strSql As String = ""

        MakeSqlNew = ""
        Try
            strSql += "-- 변수 선언 시작                     " + vbCrLf
            strSql += "DECLARE @품목명         NVARCHAR(50)  " + vbCrLf
            strSql += "DECLARE @규격코드       NCHAR(1)      " + vbCrLf
            strSql += "DECLARE @구분           NVARCHAR(50)  " + vbCrLf
            strSql += "DECLARE @생산상태코드   INT           " + vbCrLf
            strSql += "DECLARE @메모           NVARCHAR(100) " + vbCrLf

            strSql += "SET  @품목명       =  '" + txt품목명.Text.Trim.Replace("'", "''") + "'       " + vbCrLf
            ' If no size radio is checked, 'E' is used, the same code as 기타.
            If rb규격_대형.Checked Then
                strSql += "SET  @규격코드     =  'L'       " + vbCrLf
            ElseIf rb규격_중형.Checked Then
                strSql += "SET  @규격코드     =  'M'       " + vbCrLf
            ElseIf rb규격_소형.Checked Then
                strSql += "SET  @규격코드     =  'S'       " + vbCrLf
            ElseIf rb규격_기타.Checked Then
                strSql += "SET  @규격코드     =  'E'       " + vbCrLf
            Else
                strSql += "SET  @규격코드     =  'E'       " + vbCrLf
            End If
            strSql += "SET  @구분         =  '" + txt구분.Text.Trim.Replace("'", "''") + "'       " + vbCrLf
            ' If no state radio is checked, 3 is used, the same code as 기타.
            If rb생산상태_생산중.Checked Then
                strSql += "SET  @생산상태코드 =  1       " + vbCrLf
            ElseIf rb생산상태_단종.Checked Then
                strSql += "SET  @생산상태코드 =  2       " + vbCrLf
            ElseIf rb생산상태_기타.Checked Then
                strSql += "SET  @생산상태코드 =  3       " + vbCrLf
            Else
                strSql += "SET  @생산상태코드 =  3       " + vbCrLf
            End If
            strSql += "SET  @메모         =  '" + txt메모.Text.Trim.Replace("'", "''") + "'           " + vbCrLf
            strSql += "-- 변수 선언 끝             " + vbCrLf

            strSql += "INSERT INTO [품목]          " + vbCrLf
            strSql += "(                           " + vbCrLf
            strSql += "     품목명                 " + vbCrLf
            strSql += "    ,규격코드               " + vbCrLf
            strSql += "    ,구분                   " + vbCrLf
            strSql += "    ,생산상태코드           " + vbCrLf
            strSql += "    ,메모                   " + vbCrLf
            strSql += "    )                       " + vbCrLf
            strSql += "VALUES                      " + vbCrLf
            strSql += "(                           " + vbCrLf
            strSql += "     @품목명                " + vbCrLf
            strSql += "    ,@규격코드              " + vbCrLf
            strSql += "    ,@구분                  " + vbCrLf
            strSql += "    ,@생산상태코드          " + vbCrLf
            strSql += "    ,@메모                  " + vbCrLf
            strSql += ");                          " + vbCrLf
            strSql += "    /* --================================================ */       " + vbCrLf

            MakeSqlNew = strSql
        Catch ex As Exception
            MakeSqlNew = ""
        End Try
    End Function
    Private Function MakeSqlUpdate() As String
        Dim strSql As String = ""

        MakeSqlUpdate = ""

        Try
            strSql += "-- 변수 선언 시작                     " + vbCrLf
            strSql += "DECLARE @품목코드       INT           " + vbCrLf
            strSql += "DECLARE @품목명         NVARCHAR(50)  " + vbCrLf
            strSql += "DECLARE @규격코드       NCHAR(1)      " + vbCrLf
            strSql += "DECLARE @구분           NVARCHAR(50)  " + vbCrLf
            strSql += "DECLARE @생산상태코드   INT           " + vbCrLf
            strSql += "DECLARE @메모           NVARCHAR(100) " + vbCrLf

            ' The key is inserted without quotes because it is an INT. A blank key becomes NULL,
            ' and since NULL compared with = matches nothing, the UPDATE then changes no row.
            strSql = strSql + "SET  @품목코드     =   " & IIf(txt품목코드.Text.Trim = "", "NULL", txt품목코드.Text.Trim) & "    " & vbCrLf
            strSql += "SET  @품목명       =  '" + txt품목명.Text.Trim.Replace("'", "''") + "'       " + vbCrLf
            If rb규격_대형.Checked Then
                strSql += "SET  @규격코드     =  'L'       " + vbCrLf
            ElseIf rb규격_중형.Checked Then
                strSql += "SET  @규격코드     =  'M'       " + vbCrLf
            ElseIf rb규격_소형.Checked Then
                strSql += "SET  @규격코드     =  'S'       " + vbCrLf
            ElseIf rb규격_기타.Checked Then
                strSql += "SET  @규격코드     =  'E'       " + vbCrLf
            Else
                strSql += "SET  @규격코드     =  'E'       " + vbCrLf
            End If
            strSql += "SET  @구분         =  '" + txt구분.Text.Trim.Replace("'", "''") + "'       " + vbCrLf
            If rb생산상태_생산중.Checked Then
                strSql += "SET  @생산상태코드 =  1       " + vbCrLf
            ElseIf rb생산상태_단종.Checked Then
                strSql += "SET  @생산상태코드 =  2       " + vbCrLf
            ElseIf rb생산상태_기타.Checked Then
                strSql += "SET  @생산상태코드 =  3       " + vbCrLf
            Else
                strSql += "SET  @생산상태코드 =  3       " + vbCrLf
            End If
            strSql += "SET  @메모         =  '" + txt메모.Text.Trim.Replace("'", "''") + "'           " + vbCrLf
            strSql += "-- 변수 선언 끝           " + vbCrLf

            strSql += "UPDATE [품목]                          " + vbCrLf
            strSql += "SET                                    " + vbCrLf
            strSql += "     품목명       = @품목명            " + vbCrLf
            strSql += "    ,규격코드     = @규격코드          " + vbCrLf
            strSql += "    ,구분         = @구분              " + vbCrLf
            strSql += "    ,생산상태코드 = @생산상태코드      " + vbCrLf
            strSql += "    ,메모         = @메모              " + vbCrLf
            strSql += "WHERE                                  " + vbCrLf
            ' The WHERE clause limits the update to the single row with the key shown in txt품목코드.
            strSql += "     품목코드     = @품목코드          " + vbCrLf

            strSql += "    /* --================================================ */       " + vbCrLf

            MakeSqlUpdate = strSql
        Catch ex As Exception
            MakeSqlUpdate = ""
        End Try
    End Function
#End Region

End Class
