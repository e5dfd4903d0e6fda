' Manages users and their RF card links from one grid. The grid lists users with their card state
' and lets the user edit or add user records. A right-click menu assigns a free card, sets a usage
' end date, resets the monthly remaining count, or withdraws a card as lost or damaged. Every grid
' move, click, sort or filter copies the selected row into text boxes through FillDataBox, and the
' menu handlers and Save read their inputs only from those boxes, so the boxes must match the row
' before an action runs. Each action builds a T-SQL batch as a string, runs it through
' modDatabase.RunQryInsert or RunQryUpdate, treats a return of 0 as success, then refills the grid
' and returns the cursor to the same row index, while dialog choices come back through the shared
' ReciveValue1 and ReciveValue2 values.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid


''' <summary>
''' The form's working state is the set of text boxes filled from the current grid row, including
''' four hidden ones. txt사용자ID decides insert versus update on Save. txtRFID_KEY decides whether a
''' card is already linked.
''' </summary>
Public Class fm사용자등록및카드할당개별

    ''' <summary>
    ''' Sets the adapter's connection string before the first Fill. With ClearBeforeFill on, each
    ''' later Fill replaces the table's rows instead of adding to them.
    ''' </summary>
    Private Sub fm사용자등록및카드할당개별_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These four boxes are hidden but still filled by FillDataBox. The handlers read the
        ' selected row's ID, status code, card key and site code from them.
        txt사용자ID.Visible = False
        txt발급상태코드.Visible = False
        txtRFID_KEY.Visible = False
        txt현장코드.Visible = False
        사용자등록및카드할당개별리스트TableAdapter.Connection.ConnectionString = modDatabase.SqlConnectString.ConnectionString
        사용자등록및카드할당개별리스트TableAdapter.ClearBeforeFill = True
        '그리드 채우고
        FillGrid()
    End Sub

    ''' <summary>
    ''' Reloads the list from the database and is called after every successful change. Any
    ''' exception only sets the status label, so the grid keeps whatever it showed before.
    ''' </summary>
    Private Sub FillGrid()
        Try
            ' The filter is cleared first, so a refreshed grid shows every row and the row index
            ' restored by the callers refers to the unfiltered list.
            fgrid사용자등록및카드할당개별작업.ClearFilter()
            Me.사용자등록및카드할당개별리스트TableAdapter.Fill(Me.CARDDB_999DataSet.사용자등록및카드할당개별리스트)
            ' Numbering and column sizing run after the Fill, because the new rows must exist
            ' before they can be numbered or measured.
            GridNumbering(fgrid사용자등록및카드할당개별작업)
            fgrid사용자등록및카드할당개별작업.AutoResize = True
            fgrid사용자등록및카드할당개별작업.AutoSizeCols()
            df.dLabel_text(lblStatus, "새로고침 성공.")
        Catch ex As Exception
            ' The cause is dropped; only the status label reports the failure.
            df.dLabel_text(lblStatus, "새로고침 오류.")
        End Try
    End Sub

#Region " Exit "

    ''' <summary>
    ''' Disposing the form closes it.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        MyBase.Dispose()
    End Sub

#End Region


    ''' <summary>
    ''' Runs before the context menu appears. It cancels the menu when the mouse is not over a data
    ''' cell, and otherwise builds the menu's title from the row under the mouse.
    ''' </summary>
    Private Sub ctmFunction_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctmFunction.Opening

        ' Column 0 and row 0 are the fixed header areas, and positions outside the cells also give
        ' values below 1. A right-click there cancels the menu, so no action can start without a
        ' data row.
        If fgrid사용자등록및카드할당개별작업.MouseCol < 1 Then
            e.Cancel = True
            Exit Sub
        End If
        If fgrid사용자등록및카드할당개별작업.MouseRow < 1 Then
            e.Cancel = True
            Exit Sub
        End If

        ' Moving Col and Row to the clicked cell raises AfterRowColChange, which refreshes the
        ' detail boxes through FillDataBox. That way the menu item works on the row that was
        ' right-clicked rather than on an earlier selection.
        Dim tmp As String = ""
        '마우스가 닿은 지점으로 col, row 를 이동시킨다.
        fgrid사용자등록및카드할당개별작업.Col = fgrid사용자등록및카드할당개별작업.MouseCol
        fgrid사용자등록및카드할당개별작업.Row = fgrid사용자등록및카드할당개별작업.MouseRow

        '(추가기능)  리스트에서 마우스 오른쪽 버튼 클릭(카드할당,종료일지정,초기화...)

        ' RF카드 할당 [ [USER_SITE_INFO] : [학년]학년[반]반 [번호]번 [사용자명] ]
        ' RF카드 사용종료일 지정  [ [USER_SITE_INFO] : [학년]학년[반]반 [번호]번 [사용자명] ]
        'RF카드 월지급수량 초기화  [ [USER_SITE_INFO] : [학년]학년[반]반 [번호]번 [사용자명] ]

        tmp = tmp + fgrid사용자등록및카드할당개별작업.Item(fgrid사용자등록및카드할당개별작업.Row, "현장명")
        ' The title is built from five cells of the current row. For 현장명 "A", 학년 1, 반 2, 번호 3 and
        ' 사용자명 "B" it reads "A: 1학년 2반 3번 [ B ] 사용자 에게...".
        tmp = tmp + ": "
        tmp = tmp + fgrid사용자등록및카드할당개별작업.Item(fgrid사용자등록및카드할당개별작업.Row, "학년")
        tmp = tmp + "학년 "
        tmp = tmp + fgrid사용자등록및카드할당개별작업.Item(fgrid사용자등록및카드할당개별작업.Row, "반")
        tmp = tmp + "반 "
        tmp = tmp + fgrid사용자등록및카드할당개별작업.Item(fgrid사용자등록및카드할당개별작업.Row, "번호")
        tmp = tmp + "번 [ "
        tmp = tmp + fgrid사용자등록및카드할당개별작업.Item(fgrid사용자등록및카드할당개별작업.Row, "사용자명")
        tmp = tmp + " ] 사용자 에게..."

        ' ts제목 is the menu's header item, so the user sees which user the chosen action will
        ' affect.
        ts제목.Text = tmp
    End Sub

    ''' <summary>
    ''' Assigns the free card with the smallest printed number to the selected user. The steps are:
    ''' refuse if the user already has a key, check the free-card count, confirm, run the batch,
    ''' then refill the grid and restore the row.
    ''' </summary>
    Private Sub ts카드할당_Click(sender As Object, e As EventArgs) Handles ts카드할당.Click
        '사용자 에게 카드를 할당하는 로직

        ' 사용자 클릭 후 카드할당 버튼 클릭
        ' RF카드 할당 [ [USER_SITE_INFO] : [학년]학년[반]반 [번호]번 [사용자명] ] 사용자 에게...
        ' 지급중인 카드가 있다면 에러 메세지
        '할당 가능한 사용가능 보유카드출력후 확인 취소 다이어로그 열기

        If (Me.txtRFID_KEY.Text.Trim <> "") Then
            ' txtRFID_KEY is filled from the selected row's RFID_KEY cell, so any text in it means
            ' the user already has a linked card and a second link is refused.
            MessageBox.Show("현재 선택된 사용자는 이미 카드가 할당되어 있습니다.", "카드 중복할당 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The count comes from dbFunc_할당가능한미사용카드총수량. Only its comparison with 1 matters here. A
        ' count of 0 stops the assignment before any SQL runs, because the assignment batch needs
        ' at least one free card to pick from.
        Dim totCardCount As Integer = 0
        totCardCount = dbFunc_할당가능한미사용카드총수량()

        If (totCardCount < 1) Then
            MessageBox.Show("현재 할당가능한 카드수량을 보유하고 있지 않습니다." _
                            + vbCrLf + vbCrLf + "현재 사용가능한 카드 보유 수량은 " + CStr(totCardCount) + " 개 입니다." _
                            + vbCrLf + vbCrLf + "등록되지 않은 카드가 있다면 RF카드 등록 작업을 먼저하세요.", _
                            "카드 할당 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Uses the same condition as the check above, so it is reached only when that check did
        ' not exit.
        If (totCardCount < 1) Then ' 0 또는 아주작다면 
            MessageBox.Show("지급 가능한 보유 카드의 수량이 없습니다.", _
                            "보유 카드 수량 부족", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' CurrentRow keeps the grid index so the cursor can go back to the same position after
        ' FillGrid reloads the rows.
        Dim answer As DialogResult
        Dim tmp As String = ""
        Dim Assigned As Boolean = False
        Dim CurrentRow As Integer = 0

        tmp = tmp + ""
        ' The message states the rule the SQL batch follows: the free card with the lowest
        ' PRINTED_NUM is taken.
        tmp = tmp + "보유카드중 가장 작은 숫자부터 할당됩니다." + vbCrLf
        tmp = tmp + "사용자 : " + txt사용자명.Text.Trim + " 에게 카드 할당을" + vbCrLf
        tmp = tmp + "하시겠습니까?" + vbCrLf

        answer = MessageBox.Show(tmp, "카드 할당 시작 확인", _
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' Button2 (Cancel) is the default button, so pressing Enter on the dialog does not start
        ' the assignment.
        If answer = DialogResult.OK Then
            ' The index is saved before FillGrid. It points back to the same user only while the
            ' reloaded rows keep their order.
            CurrentRow = Me.fgrid사용자등록및카드할당개별작업.Row
            Try
                ' The user ID comes from the hidden box filled by FillDataBox, which is why the
                ' menu's Opening handler moves the cursor to the clicked row first.
                Assigned = AssignCardUser(Me.txt사용자ID.Text.Trim)
                If Assigned Then
                    FillGrid()
                    ' An index below 1 is the header row or no row, so the cursor is left where
                    ' FillGrid put it and the success message is skipped.
                    If CurrentRow < 1 Then Exit Sub
                    Me.fgrid사용자등록및카드할당개별작업.Row = CurrentRow
                    Me.fgrid사용자등록및카드할당개별작업.Col = Me.fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index
                    MessageBox.Show("사용자 : " + txt사용자명.Text.Trim + " 의 카드 할당이 성공하였습니다." + vbCrLf, "카드 할당 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    df.dLabel_text(lblStatus, "카드 할당 성공")
                Else
                    MessageBox.Show("카드할당이 실패하였습니다.", "카드 할당 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    df.dLabel_text(lblStatus, "카드 할당 실패")
                End If
            Catch ex As Exception
                df.dLabel_text(lblStatus, "카드 할당 실패")
            End Try
        End If ' 메세지 박스 OK 닫는 부분

    End Sub  ' 사용자에게 카드 할당 하는 로직 끝

    ''' <summary>
    ''' Runs the assignment batch and returns True only when RunQryInsert returns 0. A return of -1
    ''' leaves False without a message, any other value shows a generic stop message, and an
    ''' exception shows its text; all three return False.
    ''' </summary>
    Private Function AssignCardUser(USER_ID As String) As Boolean
        '사용자 에게 카드를 할당 하는 작업
        AssignCardUser = False

        Dim strSql As String = ""
        ' The batch is built first and then handed unchanged to RunQryInsert.
        strSql = MakeSqlAssignCardUser(USER_ID)

        Try
            ' The return codes are interpreted here: 0 counts as success, -1 is silent, and the
            ' rest are treated as errors.
            Dim nRtn As Integer = modDatabase.RunQryInsert(strSql)
            If nRtn = -1 Then
            ElseIf nRtn = 0 Then

                AssignCardUser = True

            Else
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds one batch that picks the unassigned, usable card (USER_ASSIGNED_CARD = 0, CARD_STATUS = 0) with the smallest
    ''' PRINTED_NUM and links it to the user. Both SET statements use the same MIN subquery, so
    ''' RFID_KEY and PRINTED_NUM come from the same card row. If no card is free, both variables
    ''' stay NULL, so the caller checks the free-card count before running this. The final SELECT
    ''' returns the printed number to the caller.
    ''' </summary>
    Private Function MakeSqlAssignCardUser(USER_ID As String) As String

        '사용자에게 카드할당 시키고 카드할당 성공 시 , 카드시리얼번호를 출력해야 하므로  , SELECT[VM_Assigned_Card_Out] 
        '카드할당 sql 먼저처리하구

        Dim strSql As String = ""

        ' The result defaults to an empty string, which is returned if building the text throws.
        MakeSqlAssignCardUser = ""
        Try
            strSql = strSql + "DECLARE @USER_ID       INT             " + vbCrLf
            strSql = strSql + "DECLARE @RFID_KEY      NVARCHAR(8)     " + vbCrLf
            strSql = strSql + "DECLARE @PRINTED_NUM   NVARCHAR(8)     " + vbCrLf
            strSql = strSql + "DECLARE @REG_DATE      DATE            " + vbCrLf
            ' The scalar subquery in each SET must return at most one row. If two free cards
            ' shared the smallest PRINTED_NUM, the SET would fail and the batch would stop.
            strSql = strSql + "SET @RFID_KEY    = ( SELECT CAIF.RFID_KEY    FROM RF_CARD_INFO CAIF WHERE CAIF.PRINTED_NUM = (SELECT MIN(PRINTED_NUM) AS MINNUM FROM RF_CARD_INFO WHERE USER_ASSIGNED_CARD = 0 AND CARD_STATUS = 0) )           " + vbCrLf
            strSql = strSql + "SET @PRINTED_NUM = ( SELECT CAIF.PRINTED_NUM FROM RF_CARD_INFO CAIF WHERE CAIF.PRINTED_NUM = (SELECT MIN(PRINTED_NUM) AS MINNUM FROM RF_CARD_INFO WHERE USER_ASSIGNED_CARD = 0 AND CARD_STATUS = 0) )           " + vbCrLf
            ' USER_ID arrives as text and is quoted by SqlLiteral. SQL Server converts the literal
            ' to INT when assigning @USER_ID, so text that is not a number makes the batch fail.
            strSql = strSql + "SET @USER_ID     = " + SqlLiteral(USER_ID) + "     " + vbCrLf
            ' @REG_DATE is declared DATE, so the time part of GETDATE() is dropped.
            strSql = strSql + "SET @REG_DATE    = GETDATE()           " + vbCrLf
            ' Only a row in RF_CARD_USER_INFO is written here. The batch itself does not change
            ' USER_ASSIGNED_CARD or CARD_STATUS on the card row.
            strSql = strSql + "INSERT INTO [RF_CARD_USER_INFO]        " + vbCrLf
            strSql = strSql + "          (                            " + vbCrLf
            strSql = strSql + "             [RFID_KEY]                " + vbCrLf
            strSql = strSql + "           , [USER_ID]                 " + vbCrLf
            strSql = strSql + "           , [REG_DATE]                " + vbCrLf
            strSql = strSql + "           )                           " + vbCrLf
            strSql = strSql + "     VALUES                            " + vbCrLf
            strSql = strSql + "           (                           " + vbCrLf
            strSql = strSql + "             @RFID_KEY                 " + vbCrLf
            strSql = strSql + "           , @USER_ID                  " + vbCrLf
            strSql = strSql + "           , @REG_DATE                 " + vbCrLf
            strSql = strSql + "           )                           " + vbCrLf
            strSql = strSql + "SELECT @PRINTED_NUM;                   " + vbCrLf
            MakeSqlAssignCardUser = strSql
        Catch ex As Exception
            MakeSqlAssignCardUser = ""
        End Try
    End Function

    ''' <summary>
    ''' Sets the selected user's usage end date. It requires a linked 8-character card key, asks for
    ''' confirmation, gets a date from fm년월선택, checks the date against the registration date, then
    ''' writes it.
    ''' </summary>
    Private Sub ts사용종료일지정_Click(sender As Object, e As EventArgs) Handles ts사용종료일지정.Click

        ' The end date is stored on the user row, but the handler still requires a linked card, so
        ' users without a card cannot get an end date here.
        If (Me.txtRFID_KEY.Text.Trim = "") Then
            MessageBox.Show("현재 선택된 사용자는 지급된 카드가 없습니다. 카드 할당을 먼저하세요.", "종료일 지정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The key must be exactly 8 characters after trimming, which matches the NVARCHAR(8) key
        ' used by the SQL batches.
        If Not (Len(Me.txtRFID_KEY.Text.Trim) = 8) Then
            MessageBox.Show("[" + txtRFID_KEY.Text.Trim + "]는 잘못된 RFID_KEY 입니다. 관리자에게 문의하세요.", "수량 초기화 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim answer As DialogResult
        Dim Update사용종료일지정 As Boolean = False
        Dim tmp As String = ""
        Dim current_Row As Integer = 0

        tmp = tmp + ""
        tmp = tmp + "사용자 : " + txt사용자명.Text.Trim + " 의 종료일을" + vbCrLf
        tmp = tmp + "지정합니다." + vbCrLf
        tmp = tmp + "현재 종료일을 변경하시겠습니까?" + vbCrLf

        answer = MessageBox.Show(tmp, "종료일 지정 확인", _
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If answer = DialogResult.OK Then
            ' The dialog hands back its chosen date through the shared ReciveValue2. An empty
            ' value is taken to mean that no date was chosen.
            fm년월선택.ShowDialog()

            If ReciveValue2 = "" Then
                MessageBox.Show("종료일 지정이 취소 되었습니다.", "종료일 지정 취소", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim diffDateMonth As Integer
            ' DateDiff with DateInterval.Month counts calendar month boundaries crossed and
            ' ignores the day. The last day of one month to the first day of the next gives 1.
            ' CDate parses with the current culture, and text it cannot read raises
            ' InvalidCastException here.
            diffDateMonth = DateDiff(DateInterval.Month, CDate(txt사용자등록일.Text.Trim), CDate(ReciveValue2))  '(종료일신청 - 사용자등록일) 이 120개월 초과 시 오류
            ' The date is accepted when it is 0 to 120 months after registration. For example, 120
            ' passes, while 121 and -1 are rejected with their own messages.
            If diffDateMonth > 120 Then
                MessageBox.Show("최종 지급일이 너무 큽니다." + vbCrLf +
                                "지정가능한 지급종료일은" + vbCrLf +
                                "사용자등록일로부터 10년입니다." + vbCrLf + vbCrLf +
                                "지급종료일을 확장하시려면 개발사에 문의하세요." + vbCrLf, "지급 종료일 지정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
                df.dLabel_text(lblStatus, "지급 종료일 지정 오류")
                Exit Sub
            ElseIf diffDateMonth < 0 Then
                MessageBox.Show("최종 지급일이 너무 작습니다." + vbCrLf +
                                "지급종료일은" + vbCrLf +
                                "사용자등록일 보다 작을수 없습니다." + vbCrLf + vbCrLf, "지급 종료일 지정 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
                df.dLabel_text(lblStatus, "지급 종료일 지정 오류")
                Exit Sub
            End If
            ' The index is saved just before the update so the cursor can return to it after
            ' FillGrid.
            current_Row = Me.fgrid사용자등록및카드할당개별작업.Row
            ' The trimmed ID text is passed to an Integer parameter, so Visual Basic converts it
            ' implicitly. Text that is not a number raises an exception at this call.
            Update사용종료일지정 = dbfunc_사용자지급종료일지정(txt사용자ID.Text.Trim, _
                                                       ReciveValue2)
            If Update사용종료일지정 Then
                FillGrid()
                If current_Row < 1 Then Exit Sub
                Me.fgrid사용자등록및카드할당개별작업.Row = current_Row
                Me.fgrid사용자등록및카드할당개별작업.Col = Me.fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index
                MessageBox.Show("사용자 : " + txt사용자명.Text.Trim + " 의 지급 종료일 지정이 성공" + vbCrLf,
                                "지급 종료일 지정 성공 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                df.dLabel_text(lblStatus, "지급 종료일 지정 성공")
            Else
                MessageBox.Show("지급종료일 저장이 실패하였습니다.", "지급종료일 저장 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                df.dLabel_text(lblStatus, "지급 종료일 지정 실패")
            End If
        End If 'DialogResult.OK 조건문 닫는부분
    End Sub

    ''' <summary>
    ''' Runs the end-date update and returns True only when RunQryUpdate returns 0. The other return
    ''' codes and exceptions are handled the same way as in AssignCardUser.
    ''' </summary>
    Private Function dbfunc_사용자지급종료일지정(USER_ID As Integer, dt지급종료일 As String) As Boolean
        dbfunc_사용자지급종료일지정 = False

        Dim strSql As String = ""
        strSql = MakeSql사용자지급종료일지정(USER_ID, dt지급종료일)

        Try
            Dim nRtn As Integer = modDatabase.RunQryUpdate(strSql)
            If nRtn = -1 Then

            ElseIf nRtn = 0 Then
                '수정에 성공 한 것임.
                dbfunc_사용자지급종료일지정 = True

            Else
                MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' USER_ID is an Integer and is inserted as is. The end date is inserted as a quoted string
    ''' that SQL Server converts to DATETIME, so it must be in a format the server can parse.
    ''' </summary>
    Private Function MakeSql사용자지급종료일지정(USER_ID As Integer, USER_EXPIRE_DATE As String) As String
        ' Starts empty so that an exception while building the text returns an empty string.
        Dim strSql As String = ""
        MakeSql사용자지급종료일지정 = ""
        Try
            strSql = strSql + "DECLARE @USER_ID            INT                                 " + vbCrLf
            strSql = strSql + "DECLARE @USER_EXPIRE_DATE   DATETIME                            " + vbCrLf
            ' CStr of an Integer yields only digits and an optional minus sign, so this value
            ' needs no quoting.
            strSql = strSql + "SET  @USER_ID              =    " + CStr(USER_ID) + "                 " + vbCrLf
            strSql = strSql + "Set  @USER_EXPIRE_DATE     =    " + SqlLiteral(USER_EXPIRE_DATE) + "      " + vbCrLf
            strSql = strSql + "-- 변수 선언 끝                                                 " + vbCrLf
            strSql = strSql + "UPDATE [RF_USER_INFO]                                           " + vbCrLf
            strSql = strSql + "SET                                                             " + vbCrLf
            strSql = strSql + "      USER_EXPIRE_DATE  = @USER_EXPIRE_DATE                     " + vbCrLf
            strSql = strSql + "WHERE                                                           " + vbCrLf
            strSql = strSql + "      USER_ID           = @USER_ID                              " + vbCrLf
            strSql = strSql + "/* --================================================ */        " + vbCrLf
            MakeSql사용자지급종료일지정 = strSql
        Catch ex As Exception
            MakeSql사용자지급종료일지정 = ""

        End Try

    End Function


    ''' <summary>
    ''' Resets the selected card's remaining count for the month. It uses the same key guards and
    ''' confirmation as the other card actions. It refills and restores the row only on success; a
    ''' failure shows up only in the status label.
    ''' </summary>
    Private Sub ts수량초기화_Click(sender As Object, e As EventArgs) Handles ts수량초기화.Click

        If (Me.txtRFID_KEY.Text.Trim = "") Then
            MessageBox.Show("현재 선택된 사용자는 지급된 카드가 없습니다. 카드 할당을 먼저하세요.", "수량 초기화 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not (Len(Me.txtRFID_KEY.Text.Trim) = 8) Then
            MessageBox.Show("[" + txtRFID_KEY.Text.Trim + "]는 잘못된 RFID_KEY 입니다. 관리자에게 문의하세요.", "수량 초기화 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim answer As DialogResult
        Dim func_수량초기화해요 As Boolean = False
        Dim tmp As String = ""
        Dim current_Row As Integer = 0

        tmp = tmp + ""
        tmp = tmp + "사용자 : " + txt사용자명.Text.Trim + " 의 이번달 지급수량을" + vbCrLf
        tmp = tmp + "초기화 합니다." + vbCrLf
        tmp = tmp + "초기화된 수량은 복구되지 않습니다." + vbCrLf
        tmp = tmp + "초기화 하시겠습니까?" + vbCrLf

        answer = MessageBox.Show(tmp, "지급수량 초기화 확인", _
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


        If answer = DialogResult.OK Then
            current_Row = Me.fgrid사용자등록및카드할당개별작업.Row
            ' func_수량초기화 writes the status label itself in its Finally block, so this handler adds
            ' no failure message.
            func_수량초기화해요 = func_수량초기화(txtRFID_KEY.Text.Trim)
            If func_수량초기화해요 Then
                FillGrid()
                If current_Row < 1 Then Exit Sub
                Me.fgrid사용자등록및카드할당개별작업.Row = current_Row
                Me.fgrid사용자등록및카드할당개별작업.Col = Me.fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index
                MessageBox.Show("사용자 : " + txt사용자명.Text.Trim + " 의 이번달 지급수량" + vbCrLf +
                                "초기화 성공" + vbCrLf,
                                "초기화 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets MONTH_REST_CNT on the card row with this key to the program's configured starting
    ''' count. It returns True only when RunQryUpdate returns 0 and swallows exceptions.
    ''' </summary>
    Private Function func_수량초기화(RFID_KEY As String) As Boolean
        Dim retVal As Boolean = False
        Dim strSql As String = ""
        Dim nRtn As Integer = 0

        strSql = strSql + "-----------  변수 선언 및 시작 ----------                                           " + vbCrLf
        strSql = strSql + "DECLARE @RFID_KEY      NVARCHAR(8)                                                  " + vbCrLf
        strSql = strSql + "DECLARE @INIT_GDS_CNT  INT                                                          " + vbCrLf
        strSql = strSql + "SELECT  @RFID_KEY            = " + SqlLiteral(RFID_KEY) + "                                   " + vbCrLf
        ' This SELECT has no WHERE clause. With several RF_PROGRAM_INFO rows, the variable ends up
        ' with one row's value, and with no rows it stays NULL. ISNULL replaces only a NULL column
        ' value with 10; it does not cover an empty table.
        strSql = strSql + "SELECT  @INIT_GDS_CNT        = ISNULL(INIT_GDS_CNT,10) FROM RF_PROGRAM_INFO         " + vbCrLf
        strSql = strSql + "-----------  변수 지정 끝 ----------                                                " + vbCrLf

        '[RF_CARD_INFO] 테이블에 업데이트
        strSql = strSql + "-----------  [RF_CARD_INFO] 테이블에 업데이트 시작 ----------                       " + vbCrLf
        ' The WHERE clause matches the card by key only; which user holds the card is not checked.
        strSql = strSql + "UPDATE [RF_CARD_INFO]                                                               " + vbCrLf
        strSql = strSql + "   SET                                                                              " + vbCrLf
        strSql = strSql + "    [MONTH_REST_CNT] = @INIT_GDS_CNT                       -- 월지급수량 초기화     " + vbCrLf
        strSql = strSql + "WHERE  RFID_KEY      = @RFID_KEY                                                    " + vbCrLf
        strSql = strSql + "-----------  [RF_CARD_INFO] 업데이트 끝 ----------                                  " + vbCrLf

        Try
            nRtn = modDatabase.RunQryUpdate(strSql)
            ' A return of -1 and any other non-zero value both leave retVal False.
            If nRtn = -1 Then
            ElseIf nRtn = 0 Then
                retVal = True
            Else
                ' Nothing to be done..!!
            End If
        Catch ex As Exception
        Finally
            ' Finally runs even after an exception, so the status label always reports the
            ' outcome, and an exception is shown as a failure.
            If retVal Then
                df.dLabel_text(lblStatus, "수량초기화됨...")
            Else
                df.dLabel_text(lblStatus, "수량초기화 업데이트오류.. 지급 실패")
            End If
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Withdraws the selected user's card after a reason is chosen in fm회수처리원인선택. The reason's
    ''' value becomes the card's new CARD_STATUS, and the card-user link is deleted. The same key
    ''' guards as the other card actions apply.
    ''' </summary>
    Private Sub ts카드분실파손처리_Click(sender As Object, e As EventArgs) Handles ts카드분실파손처리.Click
        ' 이 작업은 하나의 카드를 회수 처리하는 것이다. 처리내역은
        ' RF_CARD_INFO 테이블에서 인자로 지정된 card_status 를 필드값(RFID_KEY, USER_ASSIGNED_CARD = 0, CARD_STATUS =   )으로 변경되었는 지
        ' RF_CARD_USER_INFO 테이블에서 RFID_KEY 와 USER_ID 가 찾아지지 않으면 삭제 된 것이다.

        If (Me.txtRFID_KEY.Text.Trim = "") Then
            MessageBox.Show("현재 선택된 사용자는 지급된 카드가 없습니다. 카드 할당을 먼저하세요.", "분실/파손 회수 처리 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not (Len(Me.txtRFID_KEY.Text.Trim) = 8) Then
            MessageBox.Show("[" + txtRFID_KEY.Text.Trim + "]는 잘못된 RFID_KEY 입니다. 관리자에게 문의하세요.", "분실/파손 회수 처리 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim answer As DialogResult
        Dim processed As Boolean = False
        Dim tmp As String = ""
        Dim current_Row As Integer = 0

        tmp = tmp + ""
        tmp = tmp + "사용자 : " + txt사용자명.Text.Trim + " 의 [ " + txt카드번호.Text.Trim + " ]번 카드를" + vbCrLf
        tmp = tmp + "회수처리 하기겠습니까?" + vbCrLf

        answer = MessageBox.Show(tmp, "카드회수처리 확인", _
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


        If answer = DialogResult.OK Then
            ' The reason dialog reports back through the shared ReciveValue1, which is checked
            ' right after it closes.
            fm회수처리원인선택.ShowDialog()

            If ReciveValue1 = "" Then   ' 프래그 변수 지금 ReciveValue1 는 CARD_STATUS 숫자값을 반환한다, 만약 return 값이 숫자 + " > 문자열" 이 필요하다면 fm회수처리원인선택의 ts원인선택_click 이벤트에서 처리해야 한다.
                MessageBox.Show("회수처리가 취소 되었습니다.", "회수처리 취소", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            current_Row = Me.fgrid사용자등록및카드할당개별작업.Row
            ' Passes the key, the user ID and the chosen status code. All three are quoted by
            ' SqlLiteral inside func_카드분실파손처리.
            processed = func_카드분실파손처리(txtRFID_KEY.Text.Trim, _
                                                  txt사용자ID.Text.Trim, ReciveValue1)
            If processed Then
                FillGrid()
                If current_Row < 1 Then Exit Sub
                Me.fgrid사용자등록및카드할당개별작업.Row = current_Row
                Me.fgrid사용자등록및카드할당개별작업.Col = Me.fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index
                tmp = ""
                tmp = tmp + "사용자 : " + txt사용자명.Text.Trim + " 의 카드 회수처리 성공" + vbCrLf
                MessageBox.Show(tmp, "회수처리 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends one batch that first updates the card's status and then deletes the link row for this
    ''' key and user. It returns True only when RunQryUpdate returns 0, swallows exceptions, and
    ''' always writes the status label in Finally.
    ''' </summary>
    Private Function func_카드분실파손처리(RFID_KEY As String, USER_ID As String, CARD_STATUS As String) As Boolean
        ' 카드의 card_status 를 지정값으로 변경하고, 카드-사용자 할당 정보를 삭제한다.

        Dim retVal As Boolean = False
        Dim strSql As String = ""
        Dim nRtn As Integer = 0

        strSql = strSql + "-----------  변수 선언 및 시작 ----------                                  " + vbCrLf
        strSql = strSql + "DECLARE @RFID_KEY      NVARCHAR(8)                                         " + vbCrLf
        strSql = strSql + "DECLARE @USER_ID       INT                                                 " + vbCrLf
        strSql = strSql + "DECLARE @CARD_STATUS   INT                                                 " + vbCrLf
        ' Each value is quoted as text. SQL Server converts @USER_ID and @CARD_STATUS to INT when
        ' assigning them, so text that is not a number fails the batch.
        strSql = strSql + "SELECT  @RFID_KEY            = " + SqlLiteral(RFID_KEY) + "                          " + vbCrLf
        strSql = strSql + "SELECT  @USER_ID             = " + SqlLiteral(USER_ID) + "                             " + vbCrLf
        strSql = strSql + "SELECT  @CARD_STATUS         = " + SqlLiteral(CARD_STATUS) + "                         " + vbCrLf
        strSql = strSql + "-----------  변수 지정 끝 ----------                                       " + vbCrLf

        '[RF_CARD_INFO] 테이블에 업데이트
        strSql = strSql + "-----------  [RF_CARD_INFO] 테이블에 업데이트 시작 ----------              " + vbCrLf
        ' The status is changed by key alone, so the card is marked even if no link row for this
        ' user exists.
        strSql = strSql + "UPDATE [RF_CARD_INFO]                                                     " + vbCrLf
        strSql = strSql + "   SET                                                                    " + vbCrLf
        strSql = strSql + "    CARD_STATUS     = @CARD_STATUS        -- 카드상태 변경          " + vbCrLf
        strSql = strSql + "WHERE  RFID_KEY     = @RFID_KEY                                            " + vbCrLf
        strSql = strSql + "-----------  [RF_CARD_INFO] 업데이트 끝 ----------                         " + vbCrLf

        strSql = strSql + "-----------  [RF_CARD_USER_INFO] 테이블에 삭제 시작 ----------             " + vbCrLf
        ' The delete needs both key and user ID to match. A card linked to a different user keeps
        ' that link.
        strSql = strSql + "DELETE FROM  [RF_CARD_USER_INFO]                                           " + vbCrLf
        strSql = strSql + "WHERE  RFID_KEY  = @RFID_KEY AND  USER_ID = @USER_ID                       " + vbCrLf
        strSql = strSql + "-----------  [RF_CARD_USER_INFO] 삭제 끝 ----------                        " + vbCrLf

        Try
            ' The 0, -1 and other return codes are read here the same way as in func_수량초기화.
            nRtn = modDatabase.RunQryUpdate(strSql)
            If nRtn = -1 Then
            ElseIf nRtn = 0 Then
                retVal = True
            Else
                ' Nothing to be done..!!
            End If
        Catch ex As Exception
        Finally
            If retVal Then
                df.dLabel_text(lblStatus, "회수처리 성공...")
            Else
                df.dLabel_text(lblStatus, "회수처리 실패")
            End If
        End Try

        Return retVal
    End Function


    Private Sub btn새로고침_Click(sender As Object, e As EventArgs) Handles btn새로고침.Click
        FillGrid()
    End Sub


    ''' <summary>
    ''' A plain click refreshes the boxes even when the cursor does not move, for example when
    ''' clicking the already current cell.
    ''' </summary>
    Private Sub fgrid사용자등록및카드할당개별작업_Click(sender As Object, e As EventArgs) Handles fgrid사용자등록및카드할당개별작업.Click
        Call FillDataBox()
    End Sub

    ''' <summary>
    ''' Refreshes the boxes on every cursor move, including moves made in code such as the menu
    ''' handler setting Row and Col.
    ''' </summary>
    Private Sub fgrid사용자등록및카드할당개별작업_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid사용자등록및카드할당개별작업.AfterRowColChange
        ' Both ranges must be valid. The first move from an invalid range is skipped, so no copy
        ' runs while the grid is still being set up.
        If e.OldRange.IsValid Then
            If e.NewRange.IsValid Then
                Call FillDataBox()

            End If
        End If
    End Sub

    ''' <summary>
    ''' A filter changes which rows are visible. The cursor is moved to the first visible row and
    ''' the boxes are refilled from it, so actions do not use a hidden row.
    ''' </summary>
    Private Sub fgrid사용자등록및카드할당개별작업_AfterFilter(sender As Object, e As EventArgs) Handles fgrid사용자등록및카드할당개별작업.AfterFilter
        GoFirstRowVisible(fgrid사용자등록및카드할당개별작업, "")
        FillDataBox()
    End Sub

    ''' <summary>
    ''' Sorting reorders rows under the cursor, so the cursor is reset to the first visible row and
    ''' the boxes are refilled to match.
    ''' </summary>
    Private Sub fgrid사용자등록및카드할당개별작업_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid사용자등록및카드할당개별작업.AfterSort
        GoFirstRowVisible(fgrid사용자등록및카드할당개별작업, "")
        FillDataBox()
    End Sub

    ''' <summary>
    ''' Copies the selected row's cells into the text boxes, and the handlers and Save read their
    ''' inputs from those boxes. DBNull becomes an empty string, except 잔여수량, which becomes "0". Any
    ''' exception is swallowed, so the boxes can be left partly updated.
    ''' </summary>
    Private Sub FillDataBox()
        ' Row 0 is the header, so a count above 1 means at least one data row exists to read.
        If fgrid사용자등록및카드할당개별작업.Rows.Count > 1 Then
            Try
                ' The row is read from RowSel, the selection row, rather than from Row. IIf
                ' evaluates both branches, so GetData is called twice for each cell.
                txt사용자등록일.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자등록일")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자등록일"))
                txt카드지급일.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "카드지급일")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "카드지급일"))
                txt사용종료일.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용종료일")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용종료일"))

                txt현장코드.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "현장코드")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "현장코드"))
                txt현장명.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "현장명")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "현장명"))

                ' This hidden box decides whether Save inserts or updates and supplies the user ID
                ' to the card actions.
                txt사용자ID.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자ID")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자ID"))
                txt사용자명.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자명")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "사용자명"))

                txt학년.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "학년")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "학년"))
                txt반.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "반")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "반"))
                txt번호.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "번호")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "번호"))
                txt전화.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "전화")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "전화"))

                txt발급상태코드.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "발급상태코드")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "발급상태코드"))
                txt발급상태.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "발급상태")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "발급상태"))

                txt카드번호.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "카드번호")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "카드번호"))
                ' An empty key here is what the card actions treat as "no card assigned", and a
                ' non-empty one blocks a second assignment.
                txtRFID_KEY.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "RFID_KEY")), "", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "RFID_KEY"))

                ' An empty remaining count shows as "0" rather than blank.
                txt잔여수량.Text = IIf(IsDBNull(fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "잔여수량")), "0", fgrid사용자등록및카드할당개별작업.GetData(fgrid사용자등록및카드할당개별작업.RowSel, "잔여수량"))

            Catch ex As Exception

            End Try
        End If
    End Sub

#Region " Save "

    ''' <summary>
    ''' Clears every text box on the form through ClearAllTextbox, in the same way btnNew_Click
    ''' does.
    ''' </summary>
    Private Sub InputDataClear()
        ClearAllTextbox(Me)
    End Sub

    ''' <summary>
    ''' Checks the inputs in screen order and stops at the first failure, showing a message and
    ''' moving focus to that box. It returns True only when every check passes.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        InputDataOK = False


        If txt사용자명.Text.Trim = "" Then
            MessageBox.Show("사용자명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt사용자명.Focus()
            Exit Function
        End If

        If txt학년.Text.Trim = "" Then
            MessageBox.Show("학년이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt학년.Focus()
            Exit Function
        End If

        ' IsNumeric accepts forms such as "1.5", so a non-integer grade passes this check.
        If IsNumeric(txt학년.Text.Trim) = False Then
            MessageBox.Show("학년은 숫자가 입력되어야 합니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt학년.Focus()
            Exit Function
        End If

        If txt반.Text.Trim = "" Then
            MessageBox.Show("반이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt반.Focus()
            Exit Function
        End If

        If IsNumeric(txt반.Text.Trim) = False Then
            MessageBox.Show("반은 숫자가 입력되어야 합니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt반.Focus()
            Exit Function
        End If


        If txt번호.Text.Trim = "" Then
            MessageBox.Show("번호가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt번호.Focus()
            Exit Function
        End If

        If IsNumeric(txt번호.Text.Trim) = False Then
            MessageBox.Show("번호는 숫자가 입력되어야 합니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt번호.Focus()
            Exit Function
        End If

        If txt전화.Text.Trim = "" Then
            MessageBox.Show("전화번호가 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt전화.Focus()
            Exit Function
        End If

        If txt현장명.Text.Trim = "" Then
            MessageBox.Show("소속된 현장명이 없습니다. 현장명 조회를 하세요.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt현장명.Focus()
            Exit Function
        End If

        InputDataOK = True
    End Function

    ''' <summary>
    ''' Clearing all boxes also empties the hidden txt사용자ID, so the next Save goes down the insert
    ''' path instead of the update path.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ClearAllTextbox(Me)
        txt사용자명.Focus()
    End Sub

    ''' <summary>
    ''' Saves the form's user fields after validation and confirmation. An empty hidden user ID
    ''' means a new user is inserted; otherwise the existing user is updated. Exceptions from the
    ''' database calls are caught here and their messages shown.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If InputDataOK() = False Then Exit Sub
        Dim answer As DialogResult

        answer = MessageBox.Show(txt사용자명.Text + " 사용자를 저장 하시겠습니까?", "저장 확인", _
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim CurrentRow As Integer = 0

        Try
            CurrentRow = Me.fgrid사용자등록및카드할당개별작업.Row
            ' The choice of path rests only on this hidden box, which FillDataBox fills from the
            ' grid and btnNew_Click clears.
            If txt사용자ID.Text.Trim = "" Then '현재 사용자 아이디가 null 이면 신규 등록 작업으로 진행

                ' The site code comes from the hidden box set by lblFind현장_Click or FillDataBox.
                ' InputDataOK checks only that the site name is present, not the code.
                If (dbfunc_SaveNew(txt현장코드.Text.Trim, _
                                  txt학년.Text.Trim, _
                                  txt반.Text.Trim, _
                                  txt번호.Text.Trim, _
                                  txt사용자명.Text.Trim, _
                                  txt전화.Text.Trim) = True) Then
                    FillGrid()
                    MessageBox.Show("사용자 추가 등록 DB작업 성공..", "추가 등록작업 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    df.dLabel_text(lblStatus, "사용자 추가 등록 DB작업 성공..")
                    Try
                        ' This step searches the 사용자ID column for ReciveValue1 as a regular
                        ' expression, starting at row 1, and scrolls the match to the top. Any
                        ' error here is absorbed by the empty Catch, so the save still counts as
                        ' done.
                        If ReciveValue1 <> "" Then
                            If fgrid사용자등록및카드할당개별작업.Rows.Count < 1 Then Exit Try
                            ' FindRowRegex returns -1 when no row matches.
                            fgrid사용자등록및카드할당개별작업.Row = fgrid사용자등록및카드할당개별작업.FindRowRegex(ReciveValue1, 1, fgrid사용자등록및카드할당개별작업.Cols("사용자ID").Index, True)
                            fgrid사용자등록및카드할당개별작업.TopRow = fgrid사용자등록및카드할당개별작업.Row
                            fgrid사용자등록및카드할당개별작업.Col = fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index
                        End If
                    Catch ex As Exception
                    End Try

                Else
                    MessageBox.Show("사용자 추가 등록 DB작업 실패..", "추가 등록작업 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    df.dLabel_text(lblStatus, "사용자 추가 등록 DB작업 실패..")
                End If
            Else ' 사용자 아이디가 null 이 아니면 수정 등록작업으로 진행
                ' The update uses the same fields plus the hidden user ID, which selects the row
                ' that is changed.
                If (dbfunc_SaveUpdate(txt현장코드.Text.Trim, _
                                  txt학년.Text.Trim, _
                                  txt반.Text.Trim, _
                                  txt번호.Text.Trim, _
                                  txt사용자명.Text.Trim, _
                                  txt전화.Text.Trim, _
                                  txt사용자ID.Text.Trim) = True) Then
                    FillGrid()
                    ' The saved index is restored after the refill; if it is below 1, the cursor
                    ' is left where FillGrid put it and the success message is skipped.
                    If CurrentRow < 1 Then Exit Sub
                    Me.fgrid사용자등록및카드할당개별작업.Row = CurrentRow
                    Me.fgrid사용자등록및카드할당개별작업.Col = Me.fgrid사용자등록및카드할당개별작업.Cols("사용자명").Index

                    MessageBox.Show("사용자 수정 등록 DB작업 성공..", "수정 등록작업 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    df.dLabel_text(lblStatus, "사용자 수정 등록 DB작업 성공..")
                Else
                    MessageBox.Show("사용자 수정 등록 DB작업 실패..", "수정 등록작업 실패", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    df.dLabel_text(lblStatus, "사용자 수정 등록 DB작업 실패..")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            df.dLabel_text(lblStatus, "사용자 등록 DB작업 실패..")
        End Try
    End Sub


    ''' <summary>
    ''' USER_SITE_INFO is built from the three parts. For example, 구분1 = 1, 구분2 = 2, 구분3 = 3 gives
    ''' '1학년2반3번'. SCOPE_IDENTITY returns the new USER_ID. There is no Try here, so a database
    ''' exception goes to btnSave_Click, which shows its message.
    ''' </summary>
    Private Function dbfunc_SaveNew(SITE_ID As String, 구분1 As String, 구분2 As String, 구분3 As String, USER_NAME As String, USER_TEL As String) As Boolean
        ' The result is True only when RunQryInsert returns 0; every other value sets the failure
        ' status text.
        dbfunc_SaveNew = False
        Dim strSql As String = ""

        strSql = strSql + "DECLARE @SITE_ID               INT           " + vbCrLf
        strSql = strSql + "DECLARE @USER_SITE_INFO        NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "DECLARE @구분1                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @구분2                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @구분3                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @USER_NAME             NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "DECLARE @USER_TEL              NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "DECLARE @USER_REGISTED_DATE    NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "SET  @SITE_ID            = " + SqlLiteral(SITE_ID) + "       " + vbCrLf
        ' USER_SITE_INFO is built on the client from the three parts and then quoted as a whole.
        strSql = strSql + "SET  @USER_SITE_INFO     =" + SqlLiteral(구분1 + "학년" + 구분2 + "반" + 구분3 + "번") + vbCrLf
        strSql = strSql + "SET  @구분1              =" + SqlLiteral(구분1) + "        " + vbCrLf
        strSql = strSql + "SET  @구분2              =" + SqlLiteral(구분2) + "        " + vbCrLf
        strSql = strSql + "SET  @구분3              =" + SqlLiteral(구분3) + "        " + vbCrLf
        strSql = strSql + "SET  @USER_NAME          =" + SqlLiteral(USER_NAME) + "    " + vbCrLf
        strSql = strSql + "SET  @USER_TEL           =" + SqlLiteral(USER_TEL) + "     " + vbCrLf
        strSql = strSql + "SET  @USER_REGISTED_DATE = GETDATE()             " + vbCrLf
        strSql = strSql + "INSERT INTO [RF_USER_INFO]            " + vbCrLf
        strSql = strSql + "          (                           " + vbCrLf
        strSql = strSql + "            [SITE_ID]                 " + vbCrLf
        strSql = strSql + "           ,[USER_SITE_INFO]          " + vbCrLf
        strSql = strSql + "           ,[구분1]                   " + vbCrLf
        strSql = strSql + "           ,[구분2]                   " + vbCrLf
        strSql = strSql + "           ,[구분3]                   " + vbCrLf
        strSql = strSql + "           ,[USER_NAME]               " + vbCrLf
        strSql = strSql + "           ,[USER_TEL]                " + vbCrLf
        strSql = strSql + "           ,[USER_REGISTED_DATE]      " + vbCrLf
        strSql = strSql + "           )                          " + vbCrLf
        strSql = strSql + "     VALUES                           " + vbCrLf
        strSql = strSql + "           (                          " + vbCrLf
        strSql = strSql + "            @SITE_ID                  " + vbCrLf
        strSql = strSql + "           ,@USER_SITE_INFO           " + vbCrLf
        strSql = strSql + "           ,@구분1                    " + vbCrLf
        strSql = strSql + "           ,@구분2                    " + vbCrLf
        strSql = strSql + "           ,@구분3                    " + vbCrLf
        strSql = strSql + "           ,@USER_NAME                " + vbCrLf
        strSql = strSql + "           ,@USER_TEL                 " + vbCrLf
        strSql = strSql + "           ,@USER_REGISTED_DATE       " + vbCrLf
        strSql = strSql + "           )                          " + vbCrLf
        strSql = strSql + "SELECT  CAST(SCOPE_IDENTITY() AS INT) " + vbCrLf

        ' Any exception from RunQryInsert passes up to btnSave_Click because this function has no
        ' Try.
        Dim nRtn As Integer = modDatabase.RunQryInsert(strSql)
        If nRtn = 0 Then
            dbfunc_SaveNew = True
            df.dLabel_text(lblStatus, "추가 저장 성공")
        Else
            df.dLabel_text(lblStatus, "추가 저장 실패")
        End If
    End Function

    ''' <summary>
    ''' Updates the user row whose USER_ID matches, rebuilding USER_SITE_INFO the same way the
    ''' insert does. The registration date is left as it is. It returns True only when RunQryUpdate
    ''' returns 0, and exceptions pass up to btnSave_Click.
    ''' </summary>
    Private Function dbfunc_SaveUpdate(SITE_ID As String, 구분1 As String, 구분2 As String, 구분3 As String, _
                                       USER_NAME As String, USER_TEL As String, USER_ID As String) As Boolean
        dbfunc_SaveUpdate = False
        Dim strSql As String = ""

        strSql = strSql + "DECLARE @SITE_ID               INT           " + vbCrLf
        strSql = strSql + "DECLARE @USER_SITE_INFO        NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "DECLARE @구분1                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @구분2                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @구분3                 NVARCHAR(10)  " + vbCrLf
        strSql = strSql + "DECLARE @USER_ID               INT           " + vbCrLf
        strSql = strSql + "DECLARE @USER_NAME             NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "DECLARE @USER_TEL              NVARCHAR(50)  " + vbCrLf
        strSql = strSql + "SET  @SITE_ID            = " + SqlLiteral(SITE_ID) + "       " + vbCrLf
        ' Because the three parts are saved as separate columns and also as the combined text,
        ' both must be written together to stay consistent.
        strSql = strSql + "SET  @USER_SITE_INFO     =" + SqlLiteral(구분1 + "학년" + 구분2 + "반" + 구분3 + "번") + vbCrLf
        strSql = strSql + "SET  @구분1              =" + SqlLiteral(구분1) + "        " + vbCrLf
        strSql = strSql + "SET  @구분2              =" + SqlLiteral(구분2) + "        " + vbCrLf
        strSql = strSql + "SET  @구분3              =" + SqlLiteral(구분3) + "        " + vbCrLf
        strSql = strSql + "SET  @USER_ID            = " + SqlLiteral(USER_ID) + "       " + vbCrLf
        strSql = strSql + "SET  @USER_NAME          =" + SqlLiteral(USER_NAME) + "    " + vbCrLf
        strSql = strSql + "SET  @USER_TEL           =" + SqlLiteral(USER_TEL) + "     " + vbCrLf
        strSql = strSql + "UPDATE  [RF_USER_INFO]                             " + vbCrLf
        strSql = strSql + "     SET                                           " + vbCrLf
        strSql = strSql + "         [USER_SITE_INFO]      =  @USER_SITE_INFO  " + vbCrLf
        strSql = strSql + "        ,[SITE_ID]             =  @SITE_ID         " + vbCrLf
        strSql = strSql + "        ,[구분1]               =  @구분1           " + vbCrLf
        strSql = strSql + "        ,[구분2]               =  @구분2           " + vbCrLf
        strSql = strSql + "        ,[구분3]               =  @구분3           " + vbCrLf
        strSql = strSql + "        ,[USER_NAME]           =  @USER_NAME       " + vbCrLf
        strSql = strSql + "        ,[USER_TEL]            =  @USER_TEL        " + vbCrLf
        strSql = strSql + "WHERE                                              " + vbCrLf
        strSql = strSql + "        USER_ID = @USER_ID                         " + vbCrLf

        ' A return of 0 is the only success value, matching the other update paths in this form.
        Dim nRtn As Integer = modDatabase.RunQryUpdate(strSql)
        If nRtn = 0 Then
            dbfunc_SaveUpdate = True
            df.dLabel_text(lblStatus, "수정 저장 성공")
        Else
            df.dLabel_text(lblStatus, "수정 저장 실패")
        End If
    End Function

#End Region

    ''' <summary>
    ''' Runs for both the label and the site-name box. It opens the site search dialog and copies
    ''' its result into the site code and name boxes.
    ''' </summary>
    Private Sub lblFind현장_Click(sender As Object, e As EventArgs) Handles lblFind현장.Click, txt현장명.Click
        ' 사용자에게 카드를 할당하기 위해서는 사용자의 학년+반+번호+어떤현장에 속하는지 필요하다.
        ' 전제조건으로 [카드할당할 사용자가 카드에 할당되어 있지않아야하고(개별작업에서 처리됨) , 등록된 Card 가 할당가능해  있어야 한다.
        ModGlobalFunction.InitSendValue()
        ' The shared send and receive values are reset before the dialog opens, and the result is
        ' read right after it closes.
        ModGlobalFunction.InitReciveValue()
        ' 부모가 리턴해줄 값과 , 자식이 넘겨줄 값이 필요하므로 기본적으로 선언문이 두 method 인데 두번째 반환값이 첫번째 값에 추가 되므로 변수는 one method
        fm현장검색.ShowDialog()


        ' ReciveValue1 carries the site code and ReciveValue2 the name. An empty code leaves both
        ' boxes as they were.
        If ReciveValue1 <> "" Then
            txt현장코드.Text = ReciveValue1
            txt현장명.Text = ReciveValue2
        End If
    End Sub

    ''' <summary>
    ''' Wraps text in single quotes and doubles each quote inside it, so a'b becomes 'a''b' and the
    ''' text stays one SQL string literal.
    ''' </summary>
    Private Function SqlLiteral(value As String) As String
        Return "'" + Replace(value, "'", "''") + "'"
    End Function

End Class
