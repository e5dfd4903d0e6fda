' Lists every RF_VM_INFO row, joined to its site name, in a C1FlexGrid, shows the selected row in
' edit boxes and radio buttons, and writes the boxes back as an INSERT or UPDATE. Load장비등록관리
' rebuilds the grid from the database. Click, row change, sort and filter all go through
' FillDataBox, which also copies the serial into an original-code box. btnSave validates with
' InputDataOK, then updates when that original-code box has a value and inserts otherwise; Save장비
' runs SQL from MakeSqlNew or MakeSqlUpdate, and the grid is then reloaded and the boxes cleared.
' Status codes 0–4 and 99 and network codes 0–3 must stay in step across the SELECT's CASE,
' FillDataBox and both SQL builders.
Imports C1.Win.C1FlexGrid
Imports vmmanager.modGlobalFunction
Imports vmmanager.modGlobalVal

Public Class fm장비등록관리

    ''' <summary>
    ''' Disposing the form closes it without saving, so anything typed in the boxes is lost.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The grid is filled once when the form opens; after that it is refreshed only by a successful
    ''' save.
    ''' </summary>
    Private Sub fm장비등록관리_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load장비등록관리()
    End Sub

    '#### 영역시작 >>> 프로그램 작업 함수및 서브루틴
    Private Sub Load장비등록관리()
        ' Rebuilds the grid from scratch: InitGrid resets it, a DataTable with the ten query
        ' columns is filled row by row from the reader and bound, the three code columns are
        ' hidden and the cursor is placed on the first data row.
        Dim strVQuery As String
        ' A new DataTable is made on each call, so rebinding replaces the earlier rows rather than
        ' adding to them.
        Dim dt As New DataTable("tbl")

        Call InitGrid장비등록관리()

        '#### 영역시작 >>> 데이타 테이블에 데이타를 넣는다. ######################
        dt.Clear()
        ' These column names must match the aliases in the SELECT below, because reader values are
        ' read by those names; the three integer code columns hold the raw values that FillDataBox
        ' turns into radio choices.
        dt.Columns.Add("장비코드", GetType(Integer))       : dt.Columns("장비코드").Caption = "장비코드"
        dt.Columns.Add("장비상태코드", GetType(Integer))   : dt.Columns("장비상태코드").Caption = "장비상태코드"
        dt.Columns.Add("장비상태", GetType(String))        : dt.Columns("장비상태").Caption = "장비상태"
        dt.Columns.Add("현장코드", GetType(Integer))       : dt.Columns("현장코드").Caption = "현장코드"
        dt.Columns.Add("현장명", GetType(String))          : dt.Columns("현장명").Caption = "현장명"
        dt.Columns.Add("설치장소", GetType(String))        : dt.Columns("설치장소").Caption = "설치장소"
        dt.Columns.Add("통신사", GetType(String))          : dt.Columns("통신사").Caption = "통신사"
        dt.Columns.Add("통신방식코드", GetType(Integer))   : dt.Columns("통신방식코드").Caption = "통신방식코드"
        dt.Columns.Add("통신방식", GetType(String))        : dt.Columns("통신방식").Caption = "통신방식"
        dt.Columns.Add("기타정보", GetType(String))        : dt.Columns("기타정보").Caption = "기타정보"
        strVQuery = ""
        ' Both CASE expressions turn codes into labels on the server. A VM_STATUS outside 0–4 and
        ' 99 has no ELSE and comes back with a NULL label, while any NET_TYPE outside 0–2 reads
        ' '기타'.
        strVQuery &= "SELECT                                                                " & vbCrLf
        strVQuery &= "     VMIF.[VM_SERIAL]                       AS  장비코드              " & vbCrLf
        strVQuery &= "    ,VMIF.[VM_STATUS]                       AS  장비상태코드          " & vbCrLf
        strVQuery &= "    ,CASE VMIF.[VM_STATUS]                                            " & vbCrLf
        strVQuery &= "        WHEN 0  THEN '운용정지'                                       " & vbCrLf
        strVQuery &= "        WHEN 1  THEN '운용중'                                         " & vbCrLf
        strVQuery &= "        WHEN 2  THEN '파손'                                           " & vbCrLf
        strVQuery &= "        WHEN 3  THEN '분실'                                           " & vbCrLf
        strVQuery &= "        WHEN 4  THEN '기타 원인 중지'                                 " & vbCrLf
        strVQuery &= "        WHEN 99 THEN '테스트운용'                                     " & vbCrLf
        strVQuery &= "    END                                     AS  장비상태              " & vbCrLf
        strVQuery &= "    ,STIF.[SITE_ID]                         AS  현장코드              " & vbCrLf
        strVQuery &= "    ,STIF.SITE_NAME                         AS  현장명                " & vbCrLf
        strVQuery &= "    ,VMIF.[VM_INSTALL_PLACE]                AS  설치장소          " & vbCrLf
        strVQuery &= "    ,VMIF.[NET_COMPANY]                     AS  통신사                " & vbCrLf
        strVQuery &= "    ,VMIF.[NET_TYPE]                        AS  통신방식코드          " & vbCrLf
        strVQuery &= "    ,CASE VMIF.[NET_TYPE]                                             " & vbCrLf
        strVQuery &= "        WHEN 0 THEN '지정안됨'                                        " & vbCrLf
        strVQuery &= "        WHEN 1 THEN '유선'                                            " & vbCrLf
        strVQuery &= "        WHEN 2 THEN '무선'                                            " & vbCrLf
        strVQuery &= "        ELSE        '기타'                                            " & vbCrLf
        strVQuery &= "    END                                     AS  통신방식              " & vbCrLf
        strVQuery &= "    ,VMIF.[NET_INFO]                        AS  기타정보          " & vbCrLf
        strVQuery &= "    --,[VM_INDAY]                           AS  입고등록일            " & vbCrLf
        strVQuery &= "    --,[VM_INSTALL_DATE]                    AS  현장설치일            " & vbCrLf
        strVQuery &= "    --,[VM_UNINSTALL_DATE]                  AS  현장철수일            " & vbCrLf
        strVQuery &= "    --,[NET_INSTALL_DATE]                   AS  통신설치일            " & vbCrLf
        strVQuery &= "FROM                                                                  " & vbCrLf
        ' The LEFT JOIN keeps equipment with no site or an unmatched SITE_ID; their 현장코드 and 현장명
        ' arrive as DBNull, which FillDataBox shows as empty boxes.
        strVQuery &= "                [RF_VM_INFO]                AS  VMIF                  " & vbCrLf
        strVQuery &= "    LEFT JOIN   RF_SITE_INFO                AS  STIF                  " & vbCrLf
        strVQuery &= "    ON          VMIF.SITE_ID = STIF.SITE_ID                           " & vbCrLf

        Try
            ' RunQrySelect fills the reader OleRdr and returns a code: 1 when rows came back, 0
            ' for none, and -1 or any other value is reported as a failed search. With 0 no
            ' message appears and the grid keeps InitGrid's header-only layout.
            Select Case modDatabase.RunQrySelect(strVQuery, OleRdr)
                Case 1 '데이타가 있다
                    While OleRdr.Read
                        ' Values are added by position, so this list must follow the order in
                        ' which the columns were added above.
                        dt.Rows.Add(OleRdr("장비코드"), OleRdr("장비상태코드"), OleRdr("장비상태"),
                                    OleRdr("현장코드"), OleRdr("현장명"), OleRdr("설치장소"),
                                    OleRdr("통신사"), OleRdr("통신방식코드"), OleRdr("통신방식"), OleRdr("기타정보"))
                    End While
                    ' After binding, grid columns are looked up by the DataTable's column names,
                    ' which the hiding below and FillDataBox rely on.
                    fgrid장비등록관리.DataSource = dt
                    Call GridNumbering(fgrid장비등록관리)
                    Try
                        ' Hiding the code columns keeps their values available to FillDataBox
                        ' while only the labels show; the empty Catch lets loading go on if a name
                        ' isn't found.
                        fgrid장비등록관리.Cols("장비상태코드").Visible = False
                        fgrid장비등록관리.Cols("현장코드").Visible = False
                        fgrid장비등록관리.Cols("통신방식코드").Visible = False
                    Catch ex As Exception
                    End Try
                    fgrid장비등록관리.AutoSizeCols()
                    '첫번째 줄로 커서 이동
                    fgrid장비등록관리.Row = 1
                Case -1
                    MessageBox.Show("장비등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case 0
                Case Else
                    MessageBox.Show("장비등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            ' Any exception while reading shows the generic failure message first, then the
            ' exception text.
            MessageBox.Show("장비등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            Try
                ' The reader is closed on every path; the inner Try swallows an error from
                ' closing, for example when it was never opened.
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Resets the grid to an unbound, header-only layout of 11 columns, a 순번 column plus the ten
    ''' data fields, all read-only with cell selection. Load calls this before every rebind, so the
    ''' old DataSource is cleared first.
    ''' </summary>
    Private Sub InitGrid장비등록관리()
        Try
            '그리드 클리어
            fgrid장비등록관리.DataSource = Nothing
            ' Keeping a count of one leaves only the header row.
            fgrid장비등록관리.Rows.Count = 1
            fgrid장비등록관리.Cols.Count = 11

            fgrid장비등록관리.Cols(0).Name = "순번"
            fgrid장비등록관리.Cols(1).Name = "장비코드"
            fgrid장비등록관리.Cols(2).Name = "장비상태코드"
            fgrid장비등록관리.Cols(3).Name = "장비상태"
            fgrid장비등록관리.Cols(4).Name = "현장코드"
            fgrid장비등록관리.Cols(5).Name = "현장명"
            fgrid장비등록관리.Cols(6).Name = "설치장소"
            fgrid장비등록관리.Cols(7).Name = "통신방식코드"
            fgrid장비등록관리.Cols(8).Name = "통신방식"
            fgrid장비등록관리.Cols(9).Name = "통신사"
            fgrid장비등록관리.Cols(10).Name = "기타정보"

            fgrid장비등록관리.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(9).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid장비등록관리.Cols(10).TextAlignFixed = TextAlignEnum.CenterCenter

            '수정유무
            fgrid장비등록관리.Cols(0).AllowEditing = False
            fgrid장비등록관리.Cols(1).AllowEditing = False
            fgrid장비등록관리.Cols(2).AllowEditing = False
            fgrid장비등록관리.Cols(3).AllowEditing = False
            fgrid장비등록관리.Cols(4).AllowEditing = False
            fgrid장비등록관리.Cols(5).AllowEditing = False
            fgrid장비등록관리.Cols(6).AllowEditing = False
            fgrid장비등록관리.Cols(7).AllowEditing = False
            fgrid장비등록관리.Cols(8).AllowEditing = False
            fgrid장비등록관리.Cols(9).AllowEditing = False
            fgrid장비등록관리.Cols(10).AllowEditing = False

            '그리드 타이틀 컬럼의 문구
            fgrid장비등록관리.Item(0, "장비코드") = "장비코드"
            fgrid장비등록관리.Item(0, "장비상태코드") = "장비상태코드"
            fgrid장비등록관리.Item(0, "장비상태") = "장비상태"
            fgrid장비등록관리.Item(0, "현장코드") = "현장코드"
            fgrid장비등록관리.Item(0, "현장명") = "현장명"
            fgrid장비등록관리.Item(0, "설치장소") = "설치장소"
            fgrid장비등록관리.Item(0, "통신방식코드") = "통신방식코드"
            fgrid장비등록관리.Item(0, "통신방식") = "통신방식"
            fgrid장비등록관리.Item(0, "통신사") = "통신사"
            fgrid장비등록관리.Item(0, "기타정보") = "기타정보"

            fgrid장비등록관리.SelectionMode = SelectionModeEnum.Cell
            fgrid장비등록관리.AutoSizeCols()
        Catch ex As Exception
            MessageBox.Show("InitGrid장비등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A click refreshes the boxes even when the selection did not change, such as clicking the
    ''' same row again after editing the boxes.
    ''' </summary>
    Private Sub fgrid장비등록관리_Click(sender As Object, e As EventArgs) Handles fgrid장비등록관리.Click
        Call FillDataBox()
    End Sub

    Private Sub fgrid장비등록관리_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgrid장비등록관리.AfterRowColChange
        ' Both ranges must be valid, so moving from or into no selection, as when the grid is
        ' cleared and rebound, does not fill the boxes.
        If e.OldRange.IsValid Then
            If e.NewRange.IsValid Then
                Call FillDataBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filtering can hide the row the boxes were filled from, so the selection is reset and the
    ''' boxes refilled from the new current row.
    ''' </summary>
    Private Sub fgrid장비등록관리_AfterFilter(sender As Object, e As EventArgs) Handles fgrid장비등록관리.AfterFilter
        '현재로우를 첫번째 보이는 로우로 이동시킴
        Call GoFirstRowVisible(fgrid장비등록관리, "")

        '입력상자에 내용을 뿌린다.
        Call FillDataBox()
    End Sub

    ''' <summary>
    ''' A sort reorders the rows, so the selected row may no longer be the one in the boxes; the
    ''' same reset as after filtering is applied.
    ''' </summary>
    Private Sub fgrid장비등록관리_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid장비등록관리.AfterSort
        '현재로우를 첫번째 보이는 로우로 이동시킴
        Call GoFirstRowVisible(fgrid장비등록관리, "")

        '입력상자에 내용을 뿌린다.
        Call FillDataBox()
    End Sub

    ''' <summary>
    ''' Copies the selected row (RowSel) into the edit boxes. DBNull text becomes an empty string
    ''' and a DBNull code becomes 0, so a row with NULL status selects 운용중지 and a NULL network type
    ''' selects 지정안됨.
    ''' </summary>
    Private Sub FillDataBox()
        ' Rows.Count includes the header row, so nothing is copied when no data row is loaded.
        If fgrid장비등록관리.Rows.Count > 1 Then
            Try
                txt장비코드.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비코드")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비코드")))
                ' The serial is copied twice: the visible box may be edited, while the original
                ' box keeps the loaded value so btnSave can tell an update from a new record and
                ' MakeSqlUpdate can find the row.
                txt장비코드원본.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비코드")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비코드")))
                ' A code with no matching Case leaves whichever radio button was already checked.
                Select Case IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비상태코드")), 0, fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "장비상태코드"))
                    Case 0 : rb운용중지.Checked = True
                    Case 1 : rb설치운용.Checked = True
                    Case 2 : rb파손처리.Checked = True
                    Case 3 : rb분실.Checked = True
                    Case 4 : rb기타원인중지.Checked = True
                    Case 99 : rb테스트.Checked = True
                End Select
                txt현장코드.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "현장코드")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "현장코드")))
                txt현장명.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "현장명")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "현장명")))
                txt설치장소.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "설치장소")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "설치장소")))
                ' NET_TYPE 3 selects rb기타; the grid label for any value other than 0–2 also reads
                ' '기타', but only 3 checks this button.
                Select Case IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "통신방식코드")), 0, fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "통신방식코드"))
                    Case 0 : rb지정안됨.Checked = True
                    Case 1 : rb유선.Checked = True
                    Case 2 : rb무선.Checked = True
                    Case 3 : rb기타.Checked = True
                End Select
                txt통신사.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "통신사")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "통신사")))
                txt기타정보.Text = CStr(IIf(IsDBNull(fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "기타정보")), "", fgrid장비등록관리.GetData(fgrid장비등록관리.RowSel, "기타정보")))
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. Whether txt장비코드원본 is emptied depends on ClearAllTextbox;
    ''' when it is empty, the next save inserts instead of updating.
    ''' </summary>
    Private Sub InputDataClear()
        Call modGlobalFunction.ClearAllTextbox(Me)
        ' Both radio groups default to code 0, the same value the SQL builders fall back to when
        ' no button is checked.
        rb운용중지.Checked = True
        rb지정안됨.Checked = True
    End Sub

    Private Function InputDataOK() As Boolean
        ' The checks run in order: empty, digits only, then exactly six characters. Each one stops at
        ' the first failure and puts focus back on the code box.
        If txt장비코드.Text.Trim = "" Then
            MessageBox.Show("장비코드가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt장비코드.Focus()
            Return False
        End If
        ' Like "*[!0-9]*" is true when any character is not a digit: "12a456" stops here, "12345"
        ' passes this check and fails the length check, and "123456" passes both.
        If txt장비코드.Text.Trim Like "*[!0-9]*" Then
            MessageBox.Show("장비코드는 숫자 6자리입니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt장비코드.Focus()
            Return False
        End If
        If Not Len(txt장비코드.Text.Trim) = 6 Then
            MessageBox.Show("장비코드는 숫자 6자리입니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt장비코드.Focus()
            Return False
        End If
        ' Status 운용중 (code 1) requires a site; any other status may be saved without one, and the
        ' empty site code is then written as NULL.
        If rb설치운용.Checked And txt현장코드.Text.Trim = "" Then
            MessageBox.Show("설치운용인데 현장지정이 안되어 있습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Focus goes to the site name box because the site code is filled by the site search
            ' that clicking this box opens.
            txt현장명.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Clears the boxes for a new record and moves focus to the site name box.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Call InputDataClear()
        txt현장명.Focus()
    End Sub

    ''' <summary>
    ''' A non-empty original code means the row already exists and is updated; otherwise a new row
    ''' is inserted. On success the grid is reloaded and the boxes cleared; on failure or cancel the
    ''' boxes keep their contents.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim dr As DialogResult

        ' Moves focus off the input boxes before their text is checked.
        btnSave.Focus()

        '데이타 입력이 되어 있는가
        If InputDataOK() = False Then Exit Sub

        If txt장비코드원본.Text.Trim <> "" Then
            '장비코드를 수정할 경우
            If txt장비코드.Text.Trim = txt장비코드원본.Text.Trim Then
                dr = DialogResult.None
            Else
                ' Example: original 100001 edited to 100002 shows this prompt, and OK leads to an
                ' UPDATE whose WHERE matches 100001 and sets VM_SERIAL to 100002. Cancel (Button2)
                ' is the default.
                dr = MessageBox.Show("" &
                                     "기존 장비코드 : " & txt장비코드원본.Text.Trim & "번 장비가" & vbCrLf &
                                     "변경 장비코드 : " & txt장비코드.Text.Trim & "번 으로 변경됩니다." & vbCrLf &
                                     "기존의 장비코드를 변경하시겠습니까?" & vbCrLf &
                                     "",
                                     "장비코드변경확인",
                                     MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            End If
            ' Save장비 asks its own update confirmation after this one, so a changed code is
            ' confirmed twice.
            If (dr = DialogResult.OK) OrElse (dr = DialogResult.None) Then
                If Save장비(modPublicEnum.EnumSaveType.TypeUpdateSave) Then
                    Call Load장비등록관리()
                    Call InputDataClear()
                    Return
                Else
                    Return
                End If
            Else
                Return
            End If
        Else
            '새로운 장비등록이면
            If Save장비(modPublicEnum.EnumSaveType.TypeNewSave) Then
                Call Load장비등록관리()
                Call InputDataClear()
                Return
            Else
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the SQL first, asks for confirmation only on updates, then runs it. Returns True only
    ''' when the insert or update helper returns 0; a cancelled confirmation, a -1 result, any other
    ''' code or an exception all return False, and the last two show a message first.
    ''' </summary>
    Private Function Save장비(ByVal st As EnumSaveType) As Boolean
        Dim bolTmp As Boolean = False
        Dim strVQuery As String = ""

        Select Case st
            Case EnumSaveType.TypeNewSave
                strVQuery = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                strVQuery = MakeSqlUpdate()
        End Select

        ' Cancel leaves through Exit Function, which returns the default False, so btnSave neither
        ' reloads the grid nor clears the boxes.
        If st = EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("" &
                               "현재 장비정보를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf &
                               "수정사항은 복구되지 않습니다.",
                               "업데이트 확인",
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then Exit Function
        End If

        Select Case st
            Case EnumSaveType.TypeNewSave
                Try
                    Select Case modDatabase.RunQryInsert(strVQuery)
                        ' A -1 result shows no message here and leaves bolTmp False.
                        Case -1
                        Case 0
                            bolTmp = True
                            ' On success, the shared values SendValue1 and SendValue2 are emptied.
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                            Exit Function
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Function
                End Try
            Case EnumSaveType.TypeUpdateSave
                Try
                    Select Case modDatabase.RunQryUpdate(strVQuery)
                        Case -1
                        Case 0
                            bolTmp = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                            Exit Function
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Function
                End Try

        End Select

        Return bolTmp
    End Function

    ''' <summary>
    ''' Produces a T-SQL batch that declares one variable per column, sets each from the boxes, then
    ''' inserts one RF_VM_INFO row from those variables. Returns "" if building the text throws.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim S1 As String = ""
        Dim strVQuery As String = ""

        Try
            S1 &= " -- 변수 선언 시작                        " & vbCrLf
            S1 &= "DECLARE @VM_SERIAL_ORIGINAL INT           " & vbCrLf
            S1 &= "DECLARE @VM_SERIAL          INT           " & vbCrLf
            S1 &= "DECLARE @VM_STATUS          INT           " & vbCrLf
            S1 &= "DECLARE @SITE_ID            INT           " & vbCrLf
            ' The NVARCHAR lengths (50, 50, 100) cap the text values, because T-SQL truncates a
            ' longer string when assigning it to a variable.
            S1 &= "DECLARE @VM_INSTALL_PLACE   NVARCHAR(50)  " & vbCrLf
            S1 &= "DECLARE @NET_TYPE           INT           " & vbCrLf
            S1 &= "DECLARE @NET_COMPANY        NVARCHAR(50)  " & vbCrLf
            S1 &= "DECLARE @NET_INFO           NVARCHAR(100) " & vbCrLf
            ' An empty numeric box is written as the literal NULL; any other text goes into the
            ' SQL unquoted, so these boxes must hold plain numbers for the batch to parse.
            S1 &= "SET @VM_SERIAL_ORIGINAL =   " & IIf(txt장비코드원본.Text.Trim = "", "NULL", txt장비코드원본.Text.Trim) & "    -- 장비코드원본 " & vbCrLf
            S1 &= "SET @VM_SERIAL          =   " & IIf(txt장비코드.Text.Trim = "", "NULL", txt장비코드.Text.Trim) & "    -- 장비코드 " & vbCrLf
            ' The first checked button wins, and with none checked the status falls back to 0.
            ' These codes match the CASE in Load장비등록관리 and the mapping in FillDataBox.
            If rb운용중지.Checked Then
                S1 &= "SET @VM_STATUS          =     0     -- 장비상태 " & vbCrLf
            ElseIf rb설치운용.Checked Then
                S1 &= "SET @VM_STATUS          =     1     -- 장비상태  " & vbCrLf
            ElseIf rb파손처리.Checked Then
                S1 &= "SET @VM_STATUS          =     2     -- 장비상태  " & vbCrLf
            ElseIf rb분실.Checked Then
                S1 &= "SET @VM_STATUS          =     3     -- 장비상태  " & vbCrLf
            ElseIf rb기타원인중지.Checked Then
                S1 &= "SET @VM_STATUS          =     4     -- 장비상태  " & vbCrLf
            ElseIf rb테스트.Checked Then
                S1 &= "SET @VM_STATUS          =     99    -- 장비상태  " & vbCrLf
            Else
                S1 &= "SET @VM_STATUS          =     0     -- 장비상태  " & vbCrLf
            End If
            S1 &= "SET @SITE_ID            =   " & IIf(txt현장코드.Text.Trim = "", "NULL", txt현장코드.Text.Trim) & "    -- 현장코드 " & vbCrLf
            ' Text fields are always quoted and each single quote is doubled, so a place typed as
            ' A'B is sent as 'A''B'. An empty box gives an empty string, not NULL.
            S1 &= "SET @VM_INSTALL_PLACE   =  '" & txt설치장소.Text.Trim.Replace("'", "''") & "'   -- 설치장소 " & vbCrLf
            If rb지정안됨.Checked Then
                S1 &= "SET @NET_TYPE           =     0    -- 통신방식코드  " & vbCrLf
            ElseIf rb유선.Checked Then
                S1 &= "SET @NET_TYPE           =     1    -- 통신방식코드  " & vbCrLf
            ElseIf rb무선.Checked Then
                S1 &= "SET @NET_TYPE           =     2    -- 통신방식코드  " & vbCrLf
            ElseIf rb기타.Checked Then
                S1 &= "SET @NET_TYPE           =     3    -- 통신방식코드  " & vbCrLf
            Else
                S1 &= "SET @NET_TYPE           =     0    -- 통신방식코드  " & vbCrLf
            End If
            S1 &= "SET @NET_COMPANY        =  '" & txt통신사.Text.Trim.Replace("'", "''") & "'   -- 통신사  " & vbCrLf
            S1 &= "SET @NET_INFO           =  '" & txt기타정보.Text.Trim.Replace("'", "''") & "' -- 통신 기타 정보  " & vbCrLf
            S1 &= "-- 변수 선언 끝                                                         " & vbCrLf

            S1 &= "INSERT INTO [RF_VM_INFO]         " & vbCrLf
            S1 &= "(    [VM_SERIAL]                 " & vbCrLf
            S1 &= "    ,[VM_STATUS]                 " & vbCrLf
            S1 &= "    ,[SITE_ID]                   " & vbCrLf
            S1 &= "    ,[VM_INSTALL_PLACE]          " & vbCrLf
            S1 &= "    ,[NET_TYPE]                  " & vbCrLf
            S1 &= "    ,[NET_COMPANY]               " & vbCrLf
            S1 &= "    ,[NET_INFO]     )            " & vbCrLf
            S1 &= "VALUES                           " & vbCrLf
            S1 &= "(    @VM_SERIAL                  " & vbCrLf
            S1 &= "    ,@VM_STATUS                  " & vbCrLf
            S1 &= "    ,@SITE_ID                    " & vbCrLf
            S1 &= "    ,@VM_INSTALL_PLACE           " & vbCrLf
            S1 &= "    ,@NET_TYPE                   " & vbCrLf
            S1 &= "    ,@NET_COMPANY                " & vbCrLf
            S1 &= "    ,@NET_INFO                   " & vbCrLf
            S1 &= ");                               " & vbCrLf
            S1 &= "    /* --================================================ */       " & vbCrLf
            strVQuery = S1
        Catch ex As Exception
            strVQuery = ""
        End Try

        Return strVQuery
    End Function

    Private Function MakeSqlUpdate() As String
        Dim S1 As String = ""
        Dim strVQuery As String = ""

        Try
            S1 &= " -- 변수 선언 시작                        " & vbCrLf
            S1 &= "DECLARE @VM_SERIAL_ORIGINAL INT           " & vbCrLf
            S1 &= "DECLARE @VM_SERIAL          INT           " & vbCrLf
            S1 &= "DECLARE @VM_STATUS          INT           " & vbCrLf
            S1 &= "DECLARE @SITE_ID            INT           " & vbCrLf
            S1 &= "DECLARE @VM_INSTALL_PLACE   NVARCHAR(50)  " & vbCrLf
            S1 &= "DECLARE @NET_TYPE           INT           " & vbCrLf
            S1 &= "DECLARE @NET_COMPANY        NVARCHAR(50)  " & vbCrLf
            S1 &= "DECLARE @NET_INFO           NVARCHAR(100) " & vbCrLf
            S1 &= "SET @VM_SERIAL_ORIGINAL  =   " & IIf(txt장비코드원본.Text.Trim = "", "NULL", txt장비코드원본.Text.Trim) & "    -- 장비코드원본 " & vbCrLf
            S1 &= "SET @VM_SERIAL           =   " & IIf(txt장비코드.Text.Trim = "", "NULL", txt장비코드.Text.Trim) & "    -- 장비코드 " & vbCrLf
            If rb운용중지.Checked Then
                S1 &= "SET @VM_STATUS           =     0     -- 장비상태 " & vbCrLf
            ElseIf rb설치운용.Checked Then
                S1 &= "SET @VM_STATUS           =     1     -- 장비상태  " & vbCrLf
            ElseIf rb파손처리.Checked Then
                S1 &= "SET @VM_STATUS           =     2     -- 장비상태  " & vbCrLf
            ElseIf rb분실.Checked Then
                S1 &= "SET @VM_STATUS           =     3     -- 장비상태  " & vbCrLf
            ElseIf rb기타원인중지.Checked Then
                S1 &= "SET @VM_STATUS           =     4     -- 장비상태  " & vbCrLf
            ElseIf rb테스트.Checked Then
                S1 &= "SET @VM_STATUS           =     99    -- 장비상태  " & vbCrLf
            Else
                S1 &= "SET @VM_STATUS           =     0     -- 장비상태  " & vbCrLf
            End If
            S1 &= "SET @SITE_ID             =   " & IIf(txt현장코드.Text.Trim = "", "NULL", txt현장코드.Text.Trim) & "    -- 현장코드 " & vbCrLf
            S1 &= "SET @VM_INSTALL_PLACE    =  '" & txt설치장소.Text.Trim.Replace("'", "''") & "'   -- 설치장소 " & vbCrLf
            If rb지정안됨.Checked Then
                S1 &= "SET @NET_TYPE            =     0    -- 통신방식코드  " & vbCrLf
            ElseIf rb유선.Checked Then
                S1 &= "SET @NET_TYPE            =     1    -- 통신방식코드  " & vbCrLf
            ElseIf rb무선.Checked Then
                S1 &= "SET @NET_TYPE            =     2    -- 통신방식코드  " & vbCrLf
            ElseIf rb기타.Checked Then
                S1 &= "SET @NET_TYPE            =     3    -- 통신방식코드  " & vbCrLf
            Else
                S1 &= "SET @NET_TYPE            =     0    -- 통신방식코드  " & vbCrLf
            End If
            S1 &= "SET @NET_COMPANY         =  '" & txt통신사.Text.Trim.Replace("'", "''") & "'   -- 통신사  " & vbCrLf
            S1 &= "SET @NET_INFO            =  '" & txt기타정보.Text.Trim.Replace("'", "''") & "' -- 통신 기타 정보  " & vbCrLf
            S1 &= "-- 변수 선언 끝                                                         " & vbCrLf

            S1 &= "UPDATE [RF_VM_INFO]                              " & vbCrLf
            S1 &= "SET                                              " & vbCrLf
            S1 &= "     [VM_SERIAL]        = @VM_SERIAL             " & vbCrLf
            S1 &= "    ,[VM_STATUS]        = @VM_STATUS             " & vbCrLf
            S1 &= "    ,[SITE_ID]          = @SITE_ID               " & vbCrLf
            S1 &= "    ,[VM_INSTALL_PLACE] = @VM_INSTALL_PLACE      " & vbCrLf
            S1 &= "    ,[NET_TYPE]         = @NET_TYPE              " & vbCrLf
            S1 &= "    ,[NET_COMPANY]      = @NET_COMPANY           " & vbCrLf
            S1 &= "    ,[NET_INFO]         = @NET_INFO              " & vbCrLf
            S1 &= "WHERE                                            " & vbCrLf
            ' The WHERE uses the loaded serial, not the edited one, so the row is still found
            ' after its code was changed in the box.
            S1 &= "     [VM_SERIAL]        = @VM_SERIAL_ORIGINAL    " & vbCrLf
            S1 &= "    /* --================================================ */       " & vbCrLf
            strVQuery = S1
        Catch ex As Exception
            strVQuery = ""
        End Try

        Return strVQuery
    End Function
    '#### 영역끝 <<< 프로그램 작업 함수및 서브루틴

    Private Sub lblFind현장_Click(sender As Object, e As EventArgs) Handles lblFind현장.Click, txt현장명.Click
        ' Runs for both the label and the site name box. It clears the shared send and receive
        ' values, opens the site search modally, then takes ReciveValue1 as the site code and
        ' ReciveValue2 as the site name.
        Call InitSendValue()
        Call InitReciveValue()

        My.Forms.fm현장검색.ShowDialog()

        '이전값과 다르면 업데이트
        If txt현장코드.Text.Trim = ReciveValue1 Then Exit Sub
        If ReciveValue1 = "" Then Exit Sub
        txt현장코드.Text = ReciveValue1
        txt현장명.Text = ReciveValue2
    End Sub

    ''' <summary>
    ''' Changes the boxes only: status goes to 운용중지, and the site, place, network type and company
    ''' are cleared, while the equipment code and 기타정보 are kept. Nothing is written until Save is
    ''' pressed.
    ''' </summary>
    Private Sub lbl장비철수_Click(sender As Object, e As EventArgs) Handles lbl장비철수.Click
        rb운용중지.Checked = True
        txt현장명.Clear()
        txt현장코드.Clear()
        txt설치장소.Clear()
        rb지정안됨.Checked = True
        txt통신사.Clear()
    End Sub
End Class
