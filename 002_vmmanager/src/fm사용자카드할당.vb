' Lets an operator pick a site, list that site's users who have no card link yet, and then give
' each of them the lowest-numbered unused RF card. The site dialog hands back its choice through
' ReciveValue1 and ReciveValue2, and the loader uses that site ID to fill the grid. The assignment
' button then walks the grid rows and runs one INSERT batch per user, built by
' MakeSqlAssignCardUser and run by AssignCardUser. The label lbl현장ID is shared state: loading
' fills it and InitLabel clears it, and the assignment button refuses to run while it is empty.
Imports C1.Win.C1FlexGrid

Public Class fm사용자카드할당

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btn미할당사용자불러오기_Click(sender As Object, e As EventArgs) Handles btn미할당사용자불러오기.Click
        Call InitSendValue()
        ' The dialog is modal, so the ReciveValue fields are read only after it closes; an empty
        ' ReciveValue1 means no site was chosen and nothing on the form changes.
        fm카드미할당사이트선택.ShowDialog()

        If ReciveValue1 <> "" Then
            lbl현장ID.Text = ReciveValue1           'SELECT 로 조회된 현장의 내부ID(PK)
            lbl현장명.Text = ReciveValue2           '현장명
            lbl인쇄저장용현장명.Text = ReciveValue2 '정보 인쇄시 xls파일 이름으로 쓰기 위해서 입력
            ' The received values are cleared only after they have been copied into the labels, so
            ' the next dialog or a later read does not see this site again.
            Call InitReciveValue()

            If lbl현장ID.Text.Trim <> "" Then
                Call Load미할당사용자불러오기(lbl현장ID.Text.Trim)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the grid, builds a seven-column DataTable, queries the users of one site and binds
    ''' the result; the grid ends up with a header row plus one row per user.
    ''' </summary>
    Private Sub Load미할당사용자불러오기(ByVal SITE_ID As String)
        Dim mySQL As String
        Dim myDtTable As DataTable = New DataTable("tbl")
        Dim siteIdNum As Integer

        '그리드 초기화
        Call InitGrid미할당사용자불러오기()

        'DataTable 컬럼 추가 
        '열 모양은 DataTable을 작성할 때 내가 원하는 양식으로 미리 만들어 둔다.
        myDtTable.Clear()
        myDtTable.Columns.Add("현장명", GetType(String))
        myDtTable.Columns("현장명").Caption = "현장명"

        myDtTable.Columns.Add("현장ID", GetType(Int32))
        myDtTable.Columns("현장ID").Caption = "현장ID"

        myDtTable.Columns.Add("사용자정보", GetType(String))
        myDtTable.Columns("사용자정보").Caption = "사용자정보"

        myDtTable.Columns.Add("사용자명", GetType(String))
        myDtTable.Columns("사용자명").Caption = "사용자명"

        myDtTable.Columns.Add("사용자ID", GetType(String))
        myDtTable.Columns("사용자ID").Caption = "사용자ID"

        myDtTable.Columns.Add("진행상태", GetType(String))
        myDtTable.Columns("진행상태").Caption = "진행상태"

        myDtTable.Columns.Add("할당카드번호", GetType(String))
        myDtTable.Columns("할당카드번호").Caption = "할당카드번호"

        '현장ID는 정수만 허용
        If Not Integer.TryParse(SITE_ID, siteIdNum) Then
            ' A non-integer site ID stops the load before any SQL is built, and the grid stays
            ' reset with only its header row.
            MessageBox.Show("미할당사용자불러오기 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'SQL 작성
        mySQL = ""
        ' The LEFT JOIN to RF_CARD_USER_INFO with CAUSIF.USER_ID IS NULL keeps only users who have
        ' no card-link row at all. Only the parsed integer's digits are concatenated into the
        ' text.
        mySQL += "SELECT                                                                    " & vbCrLf
        mySQL += "      STIF.SITE_NAME        AS  현장명                                    " & vbCrLf
        mySQL += "     ,USIF.SITE_ID          AS  현장ID                                    " & vbCrLf
        mySQL += "     ,USIF.USER_SITE_INFO   AS  사용자정보                                " & vbCrLf
        mySQL += "     ,USIF.USER_NAME        AS  사용자명                                  " & vbCrLf
        mySQL += "     ,USIF.USER_ID          AS  사용자ID                                  " & vbCrLf
        mySQL += "FROM                                                                      " & vbCrLf
        mySQL += "                RF_USER_INFO      USIF                                    " & vbCrLf
        mySQL += "    LEFT JOIN   RF_CARD_USER_INFO CAUSIF ON USIF.USER_ID = CAUSIF.USER_ID " & vbCrLf
        mySQL += "    LEFT JOIN   RF_SITE_INFO      STIF   ON USIF.SITE_ID = STIF.SITE_ID   " & vbCrLf
        mySQL += "WHERE                                                                     " & vbCrLf
        mySQL += "    USIF.SITE_ID = " & siteIdNum.ToString() & " AND CAUSIF.USER_ID IS NULL             " & vbCrLf

        Try
            Select Case RunQrySelect(mySQL, OleRdr)
                Case 1  'SELECT 성공 (데이터 있음)
                    ' Each row gets two empty strings for 진행상태 and 할당카드번호, which the assignment
                    ' loop fills in later.
                    While OleRdr.Read
                        'DataTable에 데이터 입력 (방법3. myDtTable.Rows.Add(inputData3))
                        myDtTable.Rows.Add(New Object() {OleRdr.Item("현장명"), OleRdr.Item("현장ID"), OleRdr.Item("사용자정보"),
                                                         OleRdr.Item("사용자명"), OleRdr.Item("사용자ID"), "", ""})

                    End While

                    fgrid사용자카드할당.DataSource = myDtTable

                    Call GridNumbering(fgrid사용자카드할당)     '남는 1번째 컬럼에 순번 매기는 서브루틴 호출

                    fgrid사용자카드할당.AutoSizeCols()
                    ' Row 0 is the header, so this selects the first data row.
                    fgrid사용자카드할당.Row = 1

                    'ID 가 적혀 있는 컬럼에 숨기기
                    fgrid사용자카드할당.Cols("현장ID").Visible = False
                    ' Hidden columns still hold their values; the assignment loop reads 사용자ID from
                    ' this hidden column.
                    fgrid사용자카드할당.Cols("사용자ID").Visible = False

                Case -1  'SELECT 실패
                    MessageBox.Show("미할당사용자불러오기 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' No matching users leaves the grid with just its header and shows no message, so
                ' the assignment button will then refuse to run.
                Case 0  'SELECT 결과 없음
                Case Else  'SELECT 에러
                    MessageBox.Show("미할당사용자불러오기 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            MessageBox.Show("미할당사용자불러오기 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            Try
                ' The reader is closed whatever the outcome, and any error from Close is ignored
                ' so that cleanup never raises.
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub

    Private Sub InitGrid미할당사용자불러오기()
        Try

            fgrid사용자카드할당.DataSource = Nothing
            ' Setting Rows.Count to 1 drops every data row but keeps the header row.
            fgrid사용자카드할당.Rows.Count = 1

            ' Eight columns: column 0 (순번) holds the row number, and the other seven match the
            ' DataTable's columns by name.
            fgrid사용자카드할당.Cols.Count = 8

            fgrid사용자카드할당.Cols(0).Name = "순번"
            fgrid사용자카드할당.Cols(1).Name = "현장명"
            fgrid사용자카드할당.Cols(2).Name = "현장ID"
            fgrid사용자카드할당.Cols(3).Name = "사용자정보"
            fgrid사용자카드할당.Cols(4).Name = "사용자명"
            fgrid사용자카드할당.Cols(5).Name = "사용자ID"
            fgrid사용자카드할당.Cols(6).Name = "진행상태"
            fgrid사용자카드할당.Cols(7).Name = "할당카드번호"
            fgrid사용자카드할당.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자카드할당.Cols(0).AllowEditing = False
            fgrid사용자카드할당.Cols(1).AllowEditing = False
            fgrid사용자카드할당.Cols(2).AllowEditing = False
            fgrid사용자카드할당.Cols(3).AllowEditing = False
            fgrid사용자카드할당.Cols(4).AllowEditing = False
            fgrid사용자카드할당.Cols(5).AllowEditing = False
            fgrid사용자카드할당.Cols(6).AllowEditing = False
            fgrid사용자카드할당.Cols(7).AllowEditing = False
            ' Header captions are set by column name rather than by index, so they follow the
            ' names given above.
            fgrid사용자카드할당.Item(0, "현장명") = "현장명"
            fgrid사용자카드할당.Item(0, "현장ID") = "현장ID"
            fgrid사용자카드할당.Item(0, "사용자정보") = "사용자정보"
            fgrid사용자카드할당.Item(0, "사용자명") = "사용자명"
            fgrid사용자카드할당.Item(0, "사용자ID") = "사용자ID"
            fgrid사용자카드할당.Item(0, "진행상태") = "진행상태"
            fgrid사용자카드할당.Item(0, "할당카드번호") = "할당카드번호"

            fgrid사용자카드할당.SelectionMode = SelectionModeEnum.Cell
            fgrid사용자카드할당.AutoSizeCols()
        Catch ex As Exception
            MessageBox.Show("InitGrid미할당사용자불러오기 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing lbl현장ID also blocks the assignment button until a site is loaded again. lbl인쇄저장용현장명
    ''' is left as it is.
    ''' </summary>
    Private Sub InitLabel()
        lbl현장ID.Text = ""
        lbl현장명.Text = ""
    End Sub

    ''' <summary>
    ''' Assigns cards row by row to every listed user. It first needs a loaded list, at least one
    ''' available card and the user's confirmation.
    ''' </summary>
    Private Sub btn카드할당시작_Click(sender As Object, e As EventArgs) Handles btn카드할당시작.Click
        '불러온 현장 사용자 전체에게
        '카드 할당 및 저장

        '미할당 사용자 미포함시 프로세스 종료
        If fgrid사용자카드할당.Rows.Count <= 1 Or lbl현장ID.Text = "" Then
            MessageBox.Show("카드 미할당 사용자가 없거나 이미 할당된 목록입니다." & vbCrLf & _
                            "미할당 사용자 조회를 먼저하세요.")
            Exit Sub
        End If

        '보유한 카드의 수량(젤 상단 SELECT 관련 모듈 함수를 사용하셔도 됩니다.)
        Dim PossibleAssignCardNum As Integer = 0
        PossibleAssignCardNum = dbFunc_할당가능한미사용카드총수량()

        ' 할당가능 카드 부족 구문
        If PossibleAssignCardNum < 1 Then
            MessageBox.Show("현재 할당가능한 카드를 보유하고 있지 않습니다." & vbCrLf & _
                            "보유한 RF카드 등록 작업을 먼저하세요.", "카드 할당 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' 카드 부족 검사
        If (fgrid사용자카드할당.Rows.Count - 1) > PossibleAssignCardNum Then
            ' Rows.Count - 1 is the user count. For example, 5 grid rows means 4 users; with 3
            ' cards, 4 > 3, so the user is asked whether to go ahead with a partial run.
            If MessageBox.Show("보유한 카드의 수량이 카드를 지급받을 사람보다 적습니다." & vbCrLf & _
                               "보유한 카드로 일부만이라도 지급하시겠습니까?", "카드 할당 확인", MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        If MessageBox.Show("보유하고 있는 카드를 카드 지급받지 않은 사용자에게" & vbCrLf & _
                            "자동 카드 할당을 시작하시겠습니까?", "자동 카드 할당 시작 확인", MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        '미할당 사용자 카드배정하는 루틴
        btn미할당사용자불러오기.Enabled = False
        ' Both buttons are disabled because the DoEvents call inside the loop lets clicks through;
        ' without this, a reload or a second run could start in the middle of the loop.
        btn카드할당시작.Enabled = False

        ' The loop runs from row 1 because row 0 is the header; each user's INSERT is a separate
        ' RunQryInsert call.
        For i As Integer = 1 To fgrid사용자카드할당.Rows.Count - 1
            If AssignCardUser(fgrid사용자카드할당(i, fgrid사용자카드할당.Cols("사용자ID").Index)) = True Then
                ' The card number shown for this row and on the progress label is taken from
                ' ReciveValue1 after the insert.
                fgrid사용자카드할당(i, "진행상태") = "할당성공"

                Application.DoEvents()      '폼과 그리드 강제 새로고침 (이게 없으면 진행상황이 화면에서 업데이트되지 않음)

                df.dGrid_celltext(fgrid사용자카드할당, i, "할당카드번호", ReciveValue1)
                df.dLabel_text(lbl진행상태, "카드번호 : " & ReciveValue1 & " 할당성공")

            Else
                ' The loop stops at the first failure. Rows already processed keep their inserts
                ' because each was run on its own, and the remaining rows are never attempted.
                MessageBox.Show("카드할당이 실패하였습니다." & vbCrLf & _
                                "현재까지 할당된 사용자의 카드는 사용가능합니다", "카드 할당 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                InitLabel()
                btn미할당사용자불러오기.Enabled = True
                btn카드할당시작.Enabled = True
                Exit Sub
            End If
        Next '<- 미할당 사용자 카드배정하는 루틴

        ' After a full run, the buttons come back and the site labels are cleared, so running the
        ' assignment again needs a fresh load.
        btn미할당사용자불러오기.Enabled = True
        btn카드할당시작.Enabled = True
        InitLabel()

        MessageBox.Show("카드할당이 완료되었습니다." & vbCrLf & vbCrLf & _
                        "할당된 사용자와 카드의 목록은" & vbCrLf & vbCrLf & _
                        "프로그램 첫 화면의" & vbCrLf & _
                        "[카드 발급현황] 탭을 클릭하고" & vbCrLf & _
                        "[새로고침] 을 한 다음" & vbCrLf & _
                        "현장명의 필터링을 통하여 XLS내려받기 하실 수 있습니다.", "카드 할당 완료", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns True only when RunQryInsert returns 0. A return of -1 gives False silently, any
    ''' other code shows a message and gives False, and an exception shows its text and also gives
    ''' False.
    ''' </summary>
    Private Function AssignCardUser(ByVal USER_ID As String) As Boolean
        Dim retVal As Boolean = False
        Dim mySQL As String = ""

        mySQL = MakeSqlAssignCardUser(USER_ID)  'SQL문 작성

        Try
            Select Case RunQryInsert(mySQL)
                Case Is = -1    'INSERT 에러
                    '결괏값 없음 - false 반환
                Case Is = 0      'INSERT 성공
                    retVal = True
                Case Else
                    '처리 중에 Exception
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Builds one T-SQL batch that picks the unused card with the lowest PRINTED_NUM, inserts a
    ''' link row pairing its RFID_KEY with the user, and ends by selecting that PRINTED_NUM.
    ''' </summary>
    Private Function MakeSqlAssignCardUser(ByVal USER_ID As String) As String
        Dim mySQL As String = ""
        Dim RetVal As String = ""

        Try
            mySQL += "DECLARE @USER_ID       INT             " & vbCrLf
            mySQL += "DECLARE @RFID_KEY      NVARCHAR(8)     " & vbCrLf
            mySQL += "DECLARE @PRINTED_NUM   NVARCHAR(8)     " & vbCrLf
            ' REG_DATE is declared as DATE, so the GETDATE() value assigned below keeps only the
            ' calendar day and loses the time.
            mySQL += "DECLARE @REG_DATE      DATE            " & vbCrLf
            '아래, 현재 카드 미배정(보유) 수량이 0이거나 비정상인 데이터가 있을 경우 에러발생 가능함. 주의 필요
            mySQL += "SET @RFID_KEY    = ( SELECT CAIF.RFID_KEY    FROM RF_CARD_INFO CAIF WHERE CAIF.PRINTED_NUM = (SELECT MIN(PRINTED_NUM) AS MINNUM FROM RF_CARD_INFO WHERE USER_ASSIGNED_CARD = 0 AND CARD_STATUS = 0) )           " & vbCrLf
            ' Both SET lines look up the same lowest PRINTED_NUM among cards with
            ' USER_ASSIGNED_CARD = 0 and CARD_STATUS = 0. If no unused card is left, both variables stay NULL. If two
            ' cards share that number, the scalar subquery returns more than one row and SQL
            ' Server raises an error.
            mySQL += "SET @PRINTED_NUM = ( SELECT CAIF.PRINTED_NUM FROM RF_CARD_INFO CAIF WHERE CAIF.PRINTED_NUM = (SELECT MIN(PRINTED_NUM) AS MINNUM FROM RF_CARD_INFO WHERE USER_ASSIGNED_CARD = 0 AND CARD_STATUS = 0) )           " & vbCrLf
            ' Integer.Parse throws on a non-integer USER_ID. The Catch below then turns that into
            ' an empty string return.
            mySQL += "SET @USER_ID     = " & Integer.Parse(USER_ID).ToString() & "     " & vbCrLf
            mySQL += "SET @REG_DATE    = GETDATE()           " & vbCrLf
            mySQL += "INSERT INTO [RF_CARD_USER_INFO]        " & vbCrLf
            mySQL += "          (                            " & vbCrLf
            mySQL += "             [RFID_KEY]                " & vbCrLf
            mySQL += "           , [USER_ID]                 " & vbCrLf
            mySQL += "           , [REG_DATE]                " & vbCrLf
            mySQL += "           )                           " & vbCrLf
            mySQL += "     VALUES                            " & vbCrLf
            mySQL += "           (                           " & vbCrLf
            mySQL += "             @RFID_KEY                 " & vbCrLf
            mySQL += "           , @USER_ID                  " & vbCrLf
            mySQL += "           , @REG_DATE                 " & vbCrLf
            mySQL += "           )                           " & vbCrLf
            ' The last statement selects the chosen card's printed number as the batch's result
            ' set; it is NULL when no unused card was found.
            mySQL += "SELECT @PRINTED_NUM;                   " & vbCrLf

            RetVal = mySQL
        Catch ex As Exception
            RetVal = ""
        End Try

        Return RetVal
    End Function

End Class
