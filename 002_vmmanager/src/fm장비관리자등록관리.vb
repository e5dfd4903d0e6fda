' Manages the 장비관리자 records in the RF_EMP_INFO_FIELD table. On load it reads all rows into a
' DataTable and binds it to a C1FlexGrid, and moving the selection or sorting copies the selected
' row into the edit boxes. Save checks the name, then inserts a new row when lbl장비관리자코드 is empty
' or updates the row with that code otherwise. Each step builds SQL text by concatenation and runs
' it through RunQrySelect, RunQryInsert or RunQryUpdate, whose integer result decides what happens
' next. A successful save reloads the grid and clears the boxes, and exiting hands the last saved
' name to ReciveValue2.
Imports C1.Win.C1FlexGrid

Public Class fm장비관리자등록관리

    ''' <summary>
    ''' Trimmed name from the last successful save; it stays "" until a save succeeds, and
    ''' btnExit_Click passes it to ReciveValue2.
    ''' </summary>
    Dim LastSaveName As String = ""

#Region " Form Load "
    Private Sub fm장비관리자등록관리_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid is empty until this load finishes, so selecting, filling and saving all depend
        ' on it.
        Load장비관리자등록관리()
    End Sub
#End Region

#Region " - Function "
    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. It is used at form load and again after every
    ''' successful save, so edits made elsewhere also show up after a save.
    ''' </summary>
    Private Sub Load장비관리자등록관리()

        Dim sSql As String
        Dim tbl As New DataTable("tbl")

        InitGrid장비관리자등록관리()

        ' The DataTable columns carry the same names as the SELECT aliases, because the loop below
        ' reads the reader by alias and the grid later finds columns by these names.
        tbl.Clear()
        tbl.Columns.Add("장비관리자코드", GetType(Integer))
        tbl.Columns("장비관리자코드").Caption = "장비관리자코드"
        tbl.Columns.Add("장비관리자명", GetType(String))
        tbl.Columns("장비관리자명").Caption = "장비관리자명"
        tbl.Columns.Add("주민번호", GetType(String))
        tbl.Columns("주민번호").Caption = "주민번호"
        tbl.Columns.Add("주소", GetType(String))
        tbl.Columns("주소").Caption = "주소"
        tbl.Columns.Add("전화", GetType(String))
        tbl.Columns("전화").Caption = "전화"
        tbl.Columns.Add("이메일", GetType(String))
        tbl.Columns("이메일").Caption = "이메일"
        tbl.Columns.Add("메모", GetType(String))
        tbl.Columns("메모").Caption = "메모"
        tbl.Columns.Add("근무상태", GetType(String))
        tbl.Columns("근무상태").Caption = "근무상태"
        tbl.Columns.Add("등록일", GetType(String))
        tbl.Columns("등록일").Caption = "등록일"

        sSql = ""
        ' The query has no WHERE, so every row is returned. The CASE has no ELSE, so an EMP_STATUS
        ' other than 1 or 2 comes back as NULL; the status 3 written by the save SQL is one such
        ' value.
        sSql += "SELECT                                               " & vbCrLf
        sSql += "      [EMP_ID]               AS  장비관리자코드      " & vbCrLf
        sSql += "     ,[EMP_NAME]             AS  장비관리자명        " & vbCrLf
        sSql += "     ,[EMP_PERSONAL_NUM]     AS  주민번호            " & vbCrLf
        sSql += "     ,[EMP_ADDRESS]          AS  주소                " & vbCrLf
        sSql += "     ,[EMP_TEL]              AS  전화                " & vbCrLf
        sSql += "     ,[EMP_MAIL]             AS  이메일              " & vbCrLf
        sSql += "     ,[EMP_MEMO]             AS  메모                " & vbCrLf
        sSql += "     ,CASE  [EMP_STATUS]                             " & vbCrLf
        sSql += "         WHEN   1  THEN '근무중'                     " & vbCrLf
        sSql += "         WHEN   2  THEN '퇴사'                                      " & vbCrLf
        sSql += "      END                                    AS 근무상태            " & vbCrLf
        ' CONVERT style 25 gives a date-time text, and NVARCHAR(10) keeps only its first ten
        ' characters, the yyyy-mm-dd date part.
        sSql += "     ,CONVERT(NVARCHAR(10), [REG_DATE] ,25)  AS 등록일              " & vbCrLf
        sSql += "FROM                                                                " & vbCrLf
        sSql += "    [RF_EMP_INFO_FIELD]                                             " & vbCrLf

        Try
            ' Result -1 or any value outside 0 and 1 shows the failure message. Result 0 binds
            ' nothing, so the grid keeps the header-only layout from InitGrid. Only result 1 reads
            ' and binds rows.
            Select Case RunQrySelect(sSql, OleRdr)
                Case -1
                    MessageBox.Show("장비관리자등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0
                Case 1
                    ' Values are added in DataTable column order, so this array must follow the
                    ' order of the Columns.Add calls above.
                    Do While OleRdr.Read()
                        tbl.Rows.Add(New Object() {OleRdr("장비관리자코드") _
                                , OleRdr("장비관리자명") _
                                , OleRdr("주민번호") _
                                , OleRdr("주소") _
                                , OleRdr("전화") _
                                , OleRdr("이메일") _
                                , OleRdr("메모") _
                                , OleRdr("근무상태") _
                                , OleRdr("등록일")})
                    Loop

                    ' From here the grid columns come from tbl, so FillDataBox finds cells by
                    ' these DataTable column names.
                    fgrid장비관리자등록관리.DataSource = tbl

                    'Normal Numbering 사용 Start
                    GridNumbering(fgrid장비관리자등록관리)
                    'Normal Numbering 사용 End

                    fgrid장비관리자등록관리.Cols("장비관리자코드").Visible = False
                    ' The code column is hidden but still bound, so FillDataBox can still read it
                    ' into lbl장비관리자코드 and the save can choose UPDATE.
                    fgrid장비관리자등록관리.AutoSizeCols()

                    ' Row 0 is the header, so row 1 is the first data row.
                    fgrid장비관리자등록관리.Row = 1

                Case Else
                    MessageBox.Show("장비관리자등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            ' Any exception during the read or the binding shows a generic message and then the
            ' exception text.
            MessageBox.Show("장비관리자등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            Try
                ' The shared OleRdr is closed on every path, including after result -1 or 0. An
                ' error while closing is ignored so that it does not replace the message already
                ' shown.
                OleRdr.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Resets the grid before each load: it unbinds the old data, drops all data rows and sets up
    ''' an unbound read-only layout with ten columns and header captions.
    ''' </summary>
    Private Sub InitGrid장비관리자등록관리()
        Try

            With Me.fgrid장비관리자등록관리
                .DataSource = Nothing
                ' A single row leaves only the fixed header row, which FillDataBox's Rows.Count >
                ' 1 check treats as "no data".
                .Rows.Count = 1

                ' Column 0 is the numbering column, so the data columns start at index 1.
                .Cols.Count = 10                                        'Cols 개수
                .Cols(0).Name = "순번"                                  'Field 명
                .Cols(1).Name = "장비관리자코드"                        'Field 명
                .Cols(2).Name = "장비관리자명"                          'Field 명
                .Cols(3).Name = "주민번호"                              'Field 명
                .Cols(4).Name = "주소"                                  'Field 명
                .Cols(5).Name = "전화"                                  'Field 명
                .Cols(6).Name = "이메일"                                'Field 명
                .Cols(7).Name = "메모"                                  'Field 명
                .Cols(8).Name = "근무상태"                              'Field 명
                .Cols(9).Name = "등록일"                                'Field 명

                .Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment
                .Cols(9).TextAlignFixed = TextAlignEnum.CenterCenter    'Cols Text Alignment

                ' Every column is read-only, so records are changed only through the edit boxes
                ' and btnSave.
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

                'Grid Caption Set Start
                .Item(0, "장비관리자코드") = "장비관리자코드"
                .Item(0, "장비관리자명") = "장비관리자명"
                .Item(0, "주민번호") = "주민번호"
                .Item(0, "주소") = "주소"
                .Item(0, "전화") = "전화"
                .Item(0, "이메일") = "이메일"
                .Item(0, "메모") = "메모"
                .Item(0, "근무상태") = "근무상태"
                .Item(0, "등록일") = "등록일"
                'Grid Caption Set End

                .SelectionMode = SelectionModeEnum.Cell
                .AutoSizeCols()
            End With

        Catch ex As Exception
            MessageBox.Show("InitGrid장비관리자등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After a sort the selected row index can point at a different record, so the boxes are
    ''' refilled from whatever row is now selected.
    ''' </summary>
    Private Sub fgrid장비관리자등록관리_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgrid장비관리자등록관리.AfterSort
        FillDataBox()
    End Sub

    Private Sub fgrid장비관리자등록관리_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid장비관리자등록관리.AfterRowColChange
        ' Both ranges must be valid, so changes made while the grid is being cleared or first
        ' filled do not call FillDataBox.
        If (e.OldRange.IsValid) Then
            If (e.NewRange.IsValid) Then
                FillDataBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected grid row (RowSel) into the edit controls. A DBNull cell becomes "", so
    ''' every box is overwritten even when the record has no value.
    ''' </summary>
    Private Sub FillDataBox()

        ' With only the header row there is nothing to copy, and the boxes keep their current
        ' contents.
        If Me.fgrid장비관리자등록관리.Rows.Count > 1 Then

            Try

                ' Filling the code label here is what later makes btnSave_Click choose UPDATE for
                ' this record.
                lbl장비관리자코드.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "장비관리자코드")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "장비관리자코드"))
                txt장비관리자명.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "장비관리자명")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "장비관리자명"))
                ' The stored number is split back into the two boxes: the first six characters and the
                ' rest. For example, "1234561234567" becomes "123456" and "1234567", and "123456"
                ' becomes "123456" and "".
                txt주민번호1.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주민번호")), "", Microsoft.VisualBasic.Left(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주민번호"), 6))
                txt주민번호2.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주민번호")), "", Mid(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주민번호"), 7))
                txt주소.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주소")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "주소"))
                txt전화.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "전화")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "전화"))
                txt이메일.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "이메일")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "이메일"))
                txt메모.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "메모")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "메모"))

                ' A NULL status, which includes any value the SELECT's CASE does not map, becomes
                ' "미지정" here.
                Dim 근무상태 = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "근무상태")), "미지정", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "근무상태"))

                ' Worked example: saving with rb미지정 checked writes EMP_STATUS 3. The SELECT
                ' returns NULL for it, which maps to "미지정" and checks rb미지정 again, so the choice
                ' survives a save and reload.
                If 근무상태 = "근무중" Then
                    rb근무중.Checked = True
                ElseIf 근무상태 = "퇴사" Then
                    rb퇴사.Checked = True
                Else
                    rb미지정.Checked = True
                End If

                lbl등록일.Text = IIf(IsDBNull(Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "등록일")), "", Me.fgrid장비관리자등록관리.GetData(Me.fgrid장비관리자등록관리.RowSel(), "등록일"))

            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Puts the form into new-entry state. The empty code label is what makes the next save an
    ''' INSERT.
    ''' </summary>
    Private Sub InputDataClear()

        lbl장비관리자코드.Text = ""
        txt장비관리자명.Clear()
        txt주민번호1.Clear()
        txt주민번호2.Clear()
        txt주소.Clear()
        txt전화.Clear()
        txt이메일.Clear()
        txt메모.Clear()
        ' A new record defaults to status 1 (근무중) unless another button is chosen.
        rb근무중.Checked = True
        lbl등록일.Text = ""

    End Sub

    ''' <summary>
    ''' Only the name is required. A name made only of spaces counts as empty, and focus moves to
    ''' the name box so the user can correct it.
    ''' </summary>
    Private Function InputDataOK() As Boolean

        InputDataOK = False

        If txt장비관리자명.Text.Trim = "" Then
            MessageBox.Show("장비관리자명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt장비관리자명.Focus()
        Else
            InputDataOK = True
        End If

    End Function

    ''' <summary>
    ''' Clearing the code label detaches the boxes from the selected grid row, so the next save
    ''' inserts instead of updating.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click

        InputDataClear()
        txt장비관리자명.Focus()

    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        btnSave.Focus()

        ' Nothing is saved and no SQL is built when the name check fails.
        If InputDataOK() = False Then Exit Sub

        '전체적으로 INSERT / UPDATE를 공통 체크하여 처리
        If lbl장비관리자코드.Text.Trim <> "" Then
            ' A non-empty code label means the boxes were filled from an existing grid row, so
            ' that row is updated by its EMP_ID.
            If Save장비관리자(EnumSaveType.TypeUpdateSave) Then
                ' Only saved when the save reports success, so a cancelled or failed save leaves
                ' the earlier name.
                LastSaveName = txt장비관리자명.Text.Trim
                Load장비관리자등록관리()
                ' Clearing comes after the reload, so the form ends empty even if reselecting a
                ' grid row during the reload fills the boxes.
                InputDataClear()
            End If
        Else
            If Save장비관리자(EnumSaveType.TypeNewSave) Then
                LastSaveName = txt장비관리자명.Text.Trim
                Load장비관리자등록관리()
                InputDataClear()
            End If
        End If


    End Sub
#End Region

#Region " - MakeSql "
    ''' <summary>
    ''' Builds the SQL for the requested mode, asks for confirmation on updates, runs it, and
    ''' returns True only when the query helper returns 0.
    ''' </summary>
    Private Function Save장비관리자(st As EnumSaveType) As Boolean

        Dim strSql As String = ""
        Dim SaveOK As Boolean = False

        Select Case st
            Case EnumSaveType.TypeNewSave
                'Insert 처리
                strSql = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                'Update 처리
                strSql = MakeSqlUpdate()
            Case Else

        End Select

        If st = EnumSaveType.TypeUpdateSave Then
            ' The default button is Button2 (Cancel), so pressing Enter does not overwrite the
            ' record.
            If MessageBox.Show("현재 현장정보를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf &
                                   "수정사항은 복구되지 않습니다.",
                                       "업데이트 확인",
                                       MessageBoxButtons.OKCancel,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                ' Leaving here returns the function's default value, False, so the caller neither
                ' reloads nor clears.
                Exit Function
            End If
        End If

        Select Case st
            Case EnumSaveType.TypeNewSave           '신규 저장 프로세스
                Try
                    ' Result 0 means success. Result -1 returns False with no message from this
                    ' method, and any other result shows a generic stop message.
                    Select Case RunQryInsert(strSql)
                        Case -1
                        Case 0
                            SaveOK = True
                            ' SendValue1 and SendValue2 are reset only after a successful save.
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Case EnumSaveType.TypeUpdateSave           '수정 저장 프로세스
                Try
                    Select Case RunQryUpdate(strSql)
                        Case -1
                        Case 0
                            SaveOK = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Case Else

        End Select

        Return SaveOK

    End Function

    ''' <summary>
    ''' Returns a T-SQL batch that declares variables, fills them from the controls and inserts one
    ''' row. If building the text throws, it returns "".
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim sSql As String = ""

        MakeSqlNew = ""
        Try

            sSql += " -- 변수 선언 시작                        " & vbCrLf
            sSql += "DECLARE @EMP_NAME           NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_PERSONAL_NUM   NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_ADDRESS        NVARCHAR(100) " & vbCrLf
            sSql += "DECLARE @EMP_TEL            NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_MAIL           NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_MEMO           NVARCHAR(100) " & vbCrLf
            sSql += "DECLARE @EMP_STATUS         INT           " & vbCrLf
            sSql += "DECLARE @REG_DATE           DATE          " & vbCrLf

            ' Single quotes are doubled so that a value stays inside its literal; for example
            ' O'Neil is written as 'O''Neil'.
            sSql += "SET @EMP_NAME           =    '" & txt장비관리자명.Text.Trim.Replace("'", "''") & "'             " & vbCrLf
            ' The two 주민번호 parts are joined without trimming, so "123456" and "1234567" are stored
            ' as "1234567654321"-length text of 13 characters, and any spaces typed in the boxes
            ' are kept.
            sSql += "SET @EMP_PERSONAL_NUM   =    '" & txt주민번호1.Text.Replace("'", "''") & txt주민번호2.Text.Replace("'", "''") & "' " & vbCrLf
            sSql += "SET @EMP_ADDRESS        =    '" & txt주소.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf
            sSql += "SET @EMP_TEL            =    '" & txt전화.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf
            sSql += "SET @EMP_MAIL           =    '" & txt이메일.Text.Trim.Replace("'", "''") & "'                   " & vbCrLf
            sSql += "SET @EMP_MEMO           =    '" & txt메모.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf

            ' rb근무중 writes 1 and rb퇴사 writes 2; anything else, which is rb미지정 in the boxes shown,
            ' writes 3.
            If rb근무중.Checked Then
                sSql += "SET @EMP_STATUS     =     1      " & vbCrLf
            ElseIf rb퇴사.Checked Then
                sSql += "SET @EMP_STATUS     =     2      " & vbCrLf
            Else
                sSql += "SET @EMP_STATUS     =     3      " & vbCrLf
            End If
            ' GETDATE() is assigned to a DATE variable, so only the day is stored and the time is
            ' dropped.
            sSql += "SET @REG_DATE           =  GETDATE() " & vbCrLf

            sSql += "-- 변수 선언 끝                          " & vbCrLf

            ' No EMP_ID value is supplied, so the new row's code comes from the table itself and
            ' is visible only after the grid is reloaded.
            sSql += "INSERT INTO [RF_EMP_INFO_FIELD]          " & vbCrLf
            sSql += "(                                        " & vbCrLf
            sSql += "     [EMP_NAME]                          " & vbCrLf
            sSql += "    ,[EMP_PERSONAL_NUM]                  " & vbCrLf
            sSql += "    ,[EMP_ADDRESS]                       " & vbCrLf
            sSql += "    ,[EMP_TEL]                           " & vbCrLf
            sSql += "    ,[EMP_MAIL]                          " & vbCrLf
            sSql += "    ,[EMP_MEMO]                          " & vbCrLf
            sSql += "    ,[EMP_STATUS]                        " & vbCrLf
            sSql += "    ,[REG_DATE]                          " & vbCrLf
            sSql += "    )                                    " & vbCrLf
            sSql += "     VALUES                              " & vbCrLf
            sSql += "    (                                    " & vbCrLf
            sSql += "     @EMP_NAME                           " & vbCrLf
            sSql += "    ,@EMP_PERSONAL_NUM                   " & vbCrLf
            sSql += "    ,@EMP_ADDRESS                        " & vbCrLf
            sSql += "    ,@EMP_TEL                            " & vbCrLf
            sSql += "    ,@EMP_MAIL                           " & vbCrLf
            sSql += "    ,@EMP_MEMO                           " & vbCrLf
            sSql += "    ,@EMP_STATUS                         " & vbCrLf
            sSql += "    ,@REG_DATE                           " & vbCrLf
            sSql += ");                                       " & vbCrLf

            MakeSqlNew = sSql

        Catch ex As Exception
            MakeSqlNew = ""
        End Try
    End Function

    ''' <summary>
    ''' Same variable layout as MakeSqlNew, but it updates the row whose EMP_ID equals the code
    ''' label. REG_DATE is not touched, so the original registration date is kept.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim sSql As String = ""

        MakeSqlUpdate = ""
        Try

            sSql += " -- 변수 선언 시작                        " & vbCrLf
            sSql += "DECLARE @EMP_ID             INT           " & vbCrLf
            sSql += "DECLARE @EMP_NAME           NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_PERSONAL_NUM   NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_ADDRESS        NVARCHAR(100) " & vbCrLf
            sSql += "DECLARE @EMP_TEL            NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_MAIL           NVARCHAR(50)  " & vbCrLf
            sSql += "DECLARE @EMP_MEMO           NVARCHAR(100) " & vbCrLf
            sSql += "DECLARE @EMP_STATUS         INT           " & vbCrLf

            ' The code is placed into the SQL unquoted as a number. It is expected to be the
            ' integer that FillDataBox copied from the grid.
            sSql += "SET @EMP_ID             =     " & lbl장비관리자코드.Text.Trim & "            " & vbCrLf
            sSql += "SET @EMP_NAME           =    '" & txt장비관리자명.Text.Trim.Replace("'", "''") & "'             " & vbCrLf
            sSql += "SET @EMP_PERSONAL_NUM   =    '" & txt주민번호1.Text.Replace("'", "''") & txt주민번호2.Text.Replace("'", "''") & "' " & vbCrLf
            sSql += "SET @EMP_ADDRESS        =    '" & txt주소.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf
            sSql += "SET @EMP_TEL            =    '" & txt전화.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf
            sSql += "SET @EMP_MAIL           =    '" & txt이메일.Text.Trim.Replace("'", "''") & "'                   " & vbCrLf
            sSql += "SET @EMP_MEMO           =    '" & txt메모.Text.Trim.Replace("'", "''") & "'                     " & vbCrLf

            If rb근무중.Checked Then
                sSql += "SET @EMP_STATUS         =     1      " & vbCrLf
            ElseIf rb퇴사.Checked Then
                sSql += "SET @EMP_STATUS         =     2      " & vbCrLf
            Else
                sSql += "SET @EMP_STATUS         =     3      " & vbCrLf
            End If

            sSql += "-- 변수 선언 끝                               " & vbCrLf

            ' The WHERE on EMP_ID limits the update to the one selected record.
            sSql += "UPDATE [RF_EMP_INFO_FIELD]                    " & vbCrLf
            sSql += "SET                                           " & vbCrLf
            sSql += "     [EMP_NAME]         = @EMP_NAME           " & vbCrLf
            sSql += "    ,[EMP_PERSONAL_NUM] = @EMP_PERSONAL_NUM   " & vbCrLf
            sSql += "    ,[EMP_ADDRESS]      = @EMP_ADDRESS        " & vbCrLf
            sSql += "    ,[EMP_TEL]          = @EMP_TEL            " & vbCrLf
            sSql += "    ,[EMP_MAIL]         = @EMP_MAIL           " & vbCrLf
            sSql += "    ,[EMP_MEMO]         = @EMP_MEMO           " & vbCrLf
            sSql += "    ,[EMP_STATUS]       = @EMP_STATUS         " & vbCrLf
            sSql += "WHERE                                         " & vbCrLf
            sSql += "     EMP_ID             = @EMP_ID             " & vbCrLf
            sSql += "    /* --================================================ */       " & vbCrLf

            MakeSqlUpdate = sSql

        Catch ex As Exception
            MakeSqlUpdate = ""
        End Try
    End Function
#End Region

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Only publishes the last saved name to ReciveValue2; it is "" when nothing was saved
        ' while the form was open.
        ReciveValue2 = LastSaveName
    End Sub

End Class
