Imports C1.Win.C1FlexGrid

Public Class fm현장등록관리

    ''' <summary>
    ''' Trimmed name of the last site saved with success while the form was open. It stays empty if
    ''' nothing was saved, and btnExit hands it back to the caller.
    ''' </summary>
    Private LastSaveName As String = ""


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' ReciveValue2 is written before Dispose so the caller can read the last saved name after
        ' the form closes. The same variable also carries the manager name back from the search
        ' dialog in lblFindFieldEmp_Click.
        ReciveValue2 = LastSaveName
        Me.Dispose()
    End Sub

    Private Sub fm현장등록관리_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid is filled as soon as the form opens, so the selection handlers have rows to
        ' read.
        Call Load현장등록관리()
    End Sub

    Private Sub Load현장등록관리()

        Dim tbl As New DataTable("tbl")
        Dim SQLString As String

        ' The grid is reset first, with DataSource set to Nothing and the header row and column
        ' names rebuilt, so a reload after a save starts from an empty grid.
        Call InitGrid현장등록관리()

        With tbl
            .Clear()
            ' The column names must equal the SQL aliases below. Rows.Add fills the columns by
            ' position in this order, and the grid and FillDataBox address them by these names.
            .Columns.Add("현장코드", GetType(Integer)) : .Columns("현장코드").Caption = "현장코드"
            .Columns.Add("현장명", GetType(String)) : .Columns("현장명").Caption = "현장명"
            .Columns.Add("현장주소", GetType(String)) : .Columns("현장주소").Caption = "현장주소"
            .Columns.Add("현장전화", GetType(String)) : .Columns("현장전화").Caption = "현장전화"
            .Columns.Add("현장담당자명", GetType(String)) : .Columns("현장담당자명").Caption = "현장담당자명"
            .Columns.Add("현장담당자전화", GetType(String)) : .Columns("현장담당자전화").Caption = "현장담당자전화"
            .Columns.Add("장비관리자코드", GetType(Integer)) : .Columns("장비관리자코드").Caption = "장비관리자코드"
            .Columns.Add("장비관리자명", GetType(String)) : .Columns("장비관리자명").Caption = "장비관리자명"
            .Columns.Add("장비관리자전화", GetType(String)) : .Columns("장비관리자전화").Caption = "장비관리자전화"
            .Columns.Add("현장메모", GetType(String)) : .Columns("현장메모").Caption = "현장메모"
            .Columns.Add("설치장비수량", GetType(Integer)) : .Columns("설치장비수량").Caption = "설치장비수량"

            SQLString = ""
            ' Both joins are LEFT JOINs, so a site with no manager or no equipment still appears.
            ' COUNT(V.VM_SERIAL) counts only non-null serials, so a site with no RF_VM_INFO rows
            ' shows 0 instead of 1. Every non-aggregated column selected here must also be listed
            ' in the GROUP BY.
            SQLString &= "SELECT                                                     " & vbNewLine
            SQLString &= "     S.[SITE_ID]                  AS 현장코드              " & vbNewLine
            SQLString &= "    ,S.[SITE_NAME]                AS 현장명                " & vbNewLine
            SQLString &= "    ,S.[SITE_ADDRESS]             AS 현장주소              " & vbNewLine
            SQLString &= "    ,S.[SITE_TEL]                 AS 현장전화              " & vbNewLine
            SQLString &= "    ,S.[SITE_EMP_NAME]            AS 현장담당자명          " & vbNewLine
            SQLString &= "    ,S.[SITE_EMP_TEL]             AS 현장담당자전화        " & vbNewLine
            SQLString &= "    ,E.EMP_ID                     AS 장비관리자코드        " & vbNewLine
            SQLString &= "    ,E.EMP_NAME                   AS 장비관리자명          " & vbNewLine
            SQLString &= "    ,E.EMP_TEL                    AS 장비관리자전화        " & vbNewLine
            SQLString &= "    ,S.[SITE_MEMO]                AS 현장메모              " & vbNewLine
            SQLString &= "	   ,COUNT(V.VM_SERIAL)           AS 설치장비수량          " & vbNewLine
            SQLString &= "FROM                                                       " & vbNewLine
            SQLString &= "    [RF_SITE_INFO] AS S                                    " & vbNewLine
            SQLString &= "    LEFT JOIN                                              " & vbNewLine
            SQLString &= "    RF_EMP_INFO_FIELD   AS E                               " & vbNewLine
            SQLString &= "    ON                                                     " & vbNewLine
            SQLString &= "    S.EMP_ID = E.EMP_ID                                    " & vbNewLine
            SQLString &= "    LEFT JOIN                                              " & vbNewLine
            SQLString &= "    RF_VM_INFO         AS V                                " & vbNewLine
            SQLString &= "    ON                                                     " & vbNewLine
            SQLString &= "    S.SITE_ID = V.SITE_ID                                  " & vbNewLine
            SQLString &= "GROUP BY                                                   " & vbNewLine
            SQLString &= "     S.[SITE_ID]                                           " & vbNewLine
            SQLString &= "    ,S.[SITE_NAME]                                         " & vbNewLine
            SQLString &= "    ,S.[SITE_ADDRESS]                                      " & vbNewLine
            SQLString &= "    ,S.[SITE_TEL]                                          " & vbNewLine
            SQLString &= "    ,S.[SITE_EMP_NAME]                                     " & vbNewLine
            SQLString &= "    ,S.[SITE_EMP_TEL]                                      " & vbNewLine
            SQLString &= "    ,E.EMP_ID                                              " & vbNewLine
            SQLString &= "    ,E.EMP_NAME                                            " & vbNewLine
            SQLString &= "    ,E.EMP_TEL                                             " & vbNewLine
            SQLString &= "    ,S.[SITE_MEMO]                                         " & vbNewLine

            Try
                ' Result code 1 is the only branch that reads rows. With 0 the grid keeps only its
                ' header row, and -1 or any other code shows the failure message.
                Select Case RunQrySelect(SQLString, OleRdr)
                    Case 1
                        '처리할 코드
                        While OleRdr.Read
                            ' The values are passed in the order of the columns added above. A
                            ' NULL manager from the left join stays DBNull in the table.
                            .Rows.Add(OleRdr("현장코드"), OleRdr("현장명"), OleRdr("현장주소"), OleRdr("현장전화"), OleRdr("현장담당자명"), OleRdr("현장담당자전화"), OleRdr("장비관리자코드"), OleRdr("장비관리자명"), OleRdr("장비관리자전화"), OleRdr("현장메모"), OleRdr("설치장비수량"))
                        End While
                        Me.fgrid현장등록관리.DataSource = tbl

                        ' GridNumbering runs after the bind so it sees the loaded rows.
                        GridNumbering(fgrid현장등록관리)

                        ' The two code columns are hidden but still hold data. FillDataBox reads
                        ' them by name to fill lbl현장코드 and lbl장비관리자코드, which decide update versus
                        ' insert and the EMP_ID saved.
                        fgrid현장등록관리.Cols("현장코드").Visible = False
                        fgrid현장등록관리.Cols("장비관리자코드").Visible = False

                        Me.fgrid현장등록관리.AutoSizeCols()
                        ' Row 1 is the first data row, below the single header row at index 0.
                        fgrid현장등록관리.Row = 1


                    Case -1
                        MessageBox.Show("현장등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 0

                        '처리할 경우 없음
                    Case Else
                        MessageBox.Show("현장등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            Catch ex As Exception
                MessageBox.Show("현장등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(ex.Message)
            Finally
                ' The inner Try keeps an error from Close from escaping the Finally, whatever
                ' branch ran before.
                Try : OleRdr.Close()
                Catch ex As Exception
                End Try
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Sets the 12-column layout before binding. Column 0 is kept for row numbering and columns 1
    ''' to 11 follow the order of the DataTable columns in Load현장등록관리.
    ''' </summary>
    Private Sub InitGrid현장등록관리()

        Try

            With fgrid현장등록관리

                .DataSource = Nothing

                ' One row is left, row 0, which is the header that SetData writes captions into
                ' below.
                .Rows.Count = 1
                .Cols.Count = 12

                .Cols(0).Name = "순번"
                .Cols(1).Name = "현장코드"
                .Cols(2).Name = "현장명"
                .Cols(3).Name = "현장주소"
                .Cols(4).Name = "현장전화"
                .Cols(5).Name = "현장담당자명"
                .Cols(6).Name = "현장담당자전화"
                .Cols(7).Name = "장비관리자코드"
                .Cols(8).Name = "장비관리자명"
                .Cols(9).Name = "장비관리자전화"
                .Cols(10).Name = "현장메모"
                .Cols(11).Name = "설치장비수량"

                '기본정렬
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
                .Cols(11).TextAlignFixed = TextAlignEnum.CenterCenter

                '수정 금지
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
                .Cols(11).AllowEditing = False

                .SetData(0, "현장코드", "현장코드")
                .SetData(0, "현장명", "현장명")
                .SetData(0, "현장주소", "현장주소")
                .SetData(0, "현장전화", "현장전화")
                .SetData(0, "현장담당자명", "현장담당자명")
                .SetData(0, "현장담당자전화", "현장담당자전화")
                .SetData(0, "장비관리자코드", "장비관리자코드")
                .SetData(0, "장비관리자명", "장비관리자명")
                .SetData(0, "장비관리자전화", "장비관리자전화")
                .SetData(0, "현장메모", "현장메모")
                .SetData(0, "설치장비수량", "설치장비수량")


                ' N0 shows the count as a whole number with group separators, so 1234 appears as
                ' 1,234 under the current culture.
                .Cols("설치장비수량").Format = "N0"

                ' Cell selection keeps RowSel on the row the user clicked, and FillDataBox reads
                ' from that row.
                .SelectionMode = SelectionModeEnum.Cell

                .AutoSizeCols()

            End With

        Catch e As Exception

            MessageBox.Show("InitGrid현장등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' A sort can move a different record under the selected row index, so the boxes are refreshed
    ''' to match what is now shown.
    ''' </summary>
    Private Sub fgrid현장등록관리_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgrid현장등록관리.AfterSort

        Call FillDataBox()
    End Sub

    Private Sub fgrid현장등록관리_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid현장등록관리.AfterRowColChange

        ' The boxes are filled only when both the old and new selections are valid, so a move from
        ' or to no selection does not overwrite them.
        If e.OldRange.IsValid Then
            If e.NewRange.IsValid Then
                Call FillDataBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the edit boxes and the two code labels, turning DBNull
    ''' into an empty string. For example, a site with no manager has a NULL EMP_ID from the left
    ''' join, so lbl장비관리자코드 ends up blank, and a later save writes NULL to EMP_ID.
    ''' </summary>
    Private Sub FillDataBox()
        ' Rows.Count of 1 means only the header row exists, so there is no data to copy.
        If fgrid현장등록관리.Rows.Count > 1 Then
            Try
                Me.lbl현장코드.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장코드")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장코드"))
                Me.txt현장명.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장명")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장명"))
                Me.lbl장비관리자코드.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "장비관리자코드")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "장비관리자코드"))
                Me.txt장비관리자명.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "장비관리자명")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "장비관리자명"))
                Me.txt현장주소.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장주소")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장주소"))
                Me.txt현장전화.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장전화")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장전화"))
                Me.txt현장담당자명.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장담당자명")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장담당자명"))
                Me.txt현장담당자전화.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장담당자전화")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장담당자전화"))
                Me.txt현장메모.Text = IIf(IsDBNull(fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장메모")), "", fgrid현장등록관리.GetData(fgrid현장등록관리.RowSel, "현장메모"))

            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Blanking lbl현장코드 is what switches the next save from update to insert.
    ''' </summary>
    Private Sub InputDataClear()

        lbl현장코드.Text = ""
        txt현장명.Clear()
        lbl장비관리자코드.Text = ""
        txt장비관리자명.Clear()
        txt현장주소.Clear()
        txt현장전화.Clear()
        txt현장담당자명.Clear()
        txt현장담당자전화.Clear()
        txt현장메모.Clear()

    End Sub

    ''' <summary>
    ''' Only the site name is required. A name of spaces alone fails the check, and focus goes back
    ''' to the name box.
    ''' </summary>
    Private Function InputDataOK() As Boolean

        InputDataOK = False
        If txt현장명.Text.Trim = "" Then
            MessageBox.Show("현장명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt현장명.Focus()
            Exit Function
        End If

        InputDataOK = True

    End Function

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call InputDataClear()
        txt현장명.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        btnSave.Focus() '포커스를 줘서 입력 텍스트박스에 포커스를 이동 시킨다.

        If InputDataOK() = False Then Exit Sub

        ' A code in lbl현장코드, which comes only from a selected grid row, means the record exists
        ' and is updated. A blank code inserts a new site.
        If lbl현장코드.Text.Trim <> "" Then

            '업데이트 저장                
            If SaveSite(EnumSaveType.TypeUpdateSave) Then
                ' The name is recorded before the reload so btnExit can return it even if the
                ' reload fails.
                LastSaveName = txt현장명.Text.Trim          '데이터 전송 포인터에 마지막 현장명을 지정
                ' The reload comes before the clear, so the form ends with fresh grid data and
                ' empty boxes. The next save is an insert unless a row is picked again.
                Call Load현장등록관리()
                Call InputDataClear()
            End If
        Else

            '신규 저장
            If SaveSite(EnumSaveType.TypeNewSave) Then
                LastSaveName = txt현장명.Text.Trim          '데이터 전송 포인터에 마지막 현장명을 지정
                Call Load현장등록관리()
                Call InputDataClear()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the run function returns 0. An update needs the user's OK first, and
    ''' Cancel returns False without running any SQL.
    ''' </summary>
    Private Function SaveSite(st As EnumSaveType) As Boolean

        SaveSite = False
        Dim RunSql As String = ""

        Select Case st
            Case EnumSaveType.TypeNewSave
                ' The SQL is built before the confirmation, so it holds the box values as they
                ' were when Save was clicked.
                RunSql = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                RunSql = MakeSqlUpdate()
        End Select

        If st = EnumSaveType.TypeUpdateSave Then

            ' Button2, which is Cancel, is the default, so pressing Enter does not overwrite the
            ' record.
            If MessageBox.Show("현재 현장정보를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf & "수정사항은 복구되지 않습니다.", _
                                "업데이트 확인", MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Function
            End If

        End If

        Select Case st

            Case EnumSaveType.TypeNewSave

                Try
                    Select Case RunQryInsert(RunSql)
                        ' A result of -1 returns False with no message. Any code other than -1 or
                        ' 0 shows a generic stop message.
                        Case -1
                            '처리할 코드
                        Case 0
                            SaveSite = True
                            ' On success both shared send values are reset to empty.
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Case EnumSaveType.TypeUpdateSave

                Try
                    Select Case RunQryUpdate(RunSql)
                        Case -1
                            '처리할 코드
                        Case 0
                            SaveSite = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Case Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End Select

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

        End Select

    End Function

    ''' <summary>
    ''' Builds a single T-SQL batch that declares typed variables, sets them from the boxes and
    ''' inserts one row. SQL Server cuts a text value longer than the declared NVARCHAR length when
    ''' it is assigned to the variable. Returns an empty string if building fails.
    ''' </summary>
    Private Function MakeSqlNew() As String

        Dim tmpSql As String = ""
        MakeSqlNew = ""

        Try
            tmpSql &= " -- 변수 선언 시작                        " & vbNewLine
            tmpSql &= "DECLARE @EMP_ID             INT           " & vbNewLine
            tmpSql &= "DECLARE @SITE_NAME          NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_ADDRESS       NVARCHAR(100) " & vbNewLine
            tmpSql &= "DECLARE @SITE_TEL           NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_EMP_NAME      NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_EMP_TEL       NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_MEMO          NVARCHAR(100) " & vbNewLine

            '현장코드는 IDENTITY 즉, 자동증가이므로 제거
            tmpSql &= "SET  @EMP_ID          =    " & _
                        IIf(Me.lbl장비관리자코드.Text.Trim = "", "NULL", lbl장비관리자코드.Text.Trim) & "    " & vbNewLine

            '작성자는 text값이기 때문에 문자열안에 문자열이 묶이는 '기호를 붙여준다.
            tmpSql &= "SET  @SITE_NAME       =   '" & txt현장명.Text.Trim.Replace("'", "''") & "'           " & vbNewLine
            tmpSql &= "SET  @SITE_ADDRESS    =   '" & txt현장주소.Text.Trim.Replace("'", "''") & "'         " & vbNewLine
            tmpSql &= "SET  @SITE_TEL        =   '" & txt현장전화.Text.Trim.Replace("'", "''") & "'         " & vbNewLine
            tmpSql &= "SET  @SITE_EMP_NAME   =   '" & txt현장담당자명.Text.Trim.Replace("'", "''") & "'     " & vbNewLine
            tmpSql &= "SET  @SITE_EMP_TEL    =   '" & txt현장담당자전화.Text.Trim.Replace("'", "''") & "'   " & vbNewLine
            tmpSql &= "SET  @SITE_MEMO       =   '" & txt현장메모.Text.Trim.Replace("'", "''") & "'         " & vbNewLine
            tmpSql &= "-- 변수 선언 끝            " & vbNewLine

            '여러줄이므로 Vbnewline 을 이용한 줄바꿈이 꼭 필요하다. 그렇지 않으면 sql문과 sql문 사이의 공백이 사라지면서 문법오류가 발생한다.
            tmpSql &= "INSERT INTO [RF_SITE_INFO] " & vbNewLine
            tmpSql &= "(                          " & vbNewLine
            tmpSql &= "      EMP_ID               " & vbNewLine
            tmpSql &= "    , SITE_NAME            " & vbNewLine
            tmpSql &= "    , SITE_ADDRESS         " & vbNewLine
            tmpSql &= "    , SITE_TEL             " & vbNewLine
            tmpSql &= "    , SITE_EMP_NAME        " & vbNewLine
            tmpSql &= "    , SITE_EMP_TEL         " & vbNewLine
            tmpSql &= "    , SITE_MEMO            " & vbNewLine
            tmpSql &= ")                          " & vbNewLine

            tmpSql &= "    Values                 " & vbNewLine
            tmpSql &= "(                          " & vbNewLine
            tmpSql &= "      @EMP_ID              " & vbNewLine
            tmpSql &= "    , @SITE_NAME           " & vbNewLine
            tmpSql &= "    , @SITE_ADDRESS        " & vbNewLine
            tmpSql &= "    , @SITE_TEL            " & vbNewLine
            tmpSql &= "    , @SITE_EMP_NAME       " & vbNewLine
            tmpSql &= "    , @SITE_EMP_TEL        " & vbNewLine
            tmpSql &= "    , @SITE_MEMO           " & vbNewLine
            tmpSql &= ");                                              " & vbNewLine
            tmpSql &= "    /* --================================================ */       " & vbNewLine

            MakeSqlNew = tmpSql
        Catch ex As Exception
            MakeSqlNew = ""
        End Try

    End Function

    Private Function MakeSqlUpdate() As String

        Dim tmpSql As String = ""
        MakeSqlUpdate = ""

        Try

            '변수선언
            tmpSql &= "DECLARE @SITE_ID            INT           " & vbNewLine
            tmpSql &= "DECLARE @EMP_ID             INT           " & vbNewLine
            tmpSql &= "DECLARE @SITE_NAME          NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_ADDRESS       NVARCHAR(100) " & vbNewLine
            tmpSql &= "DECLARE @SITE_TEL           NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_EMP_NAME      NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_EMP_TEL       NVARCHAR(50)  " & vbNewLine
            tmpSql &= "DECLARE @SITE_MEMO          NVARCHAR(100) " & vbNewLine

            '해당그리드의 업무코드를 업데이트하는데 이용
            tmpSql &= "SET  @SITE_ID         =    " & Me.lbl현장코드.Text.Trim & "          " & vbNewLine
            tmpSql &= "Set  @EMP_ID          =    " & IIf(Me.lbl장비관리자코드.Text.Trim = "", "NULL", lbl장비관리자코드.Text.Trim) & "    " & vbNewLine
            tmpSql &= "Set  @SITE_NAME       =   '" & txt현장명.Text.Trim.Replace("'", "''") & "'           " & vbNewLine
            tmpSql &= "SET  @SITE_ADDRESS    =   '" & txt현장주소.Text.Trim.Replace("'", "''") & "'         " & vbNewLine
            tmpSql &= "SET  @SITE_TEL        =   '" & txt현장전화.Text.Trim.Replace("'", "''") & "'         " & vbNewLine
            tmpSql &= "SET  @SITE_EMP_NAME   =   '" & txt현장담당자명.Text.Trim.Replace("'", "''") & "'     " & vbNewLine
            tmpSql &= "SET  @SITE_EMP_TEL    =   '" & txt현장담당자전화.Text.Trim.Replace("'", "''") & "'   " & vbNewLine
            tmpSql &= "SET  @SITE_MEMO       =   '" & txt현장메모.Text.Trim.Replace("'", "''") & "'         " & vbNewLine

            tmpSql &= "-- 변수 선언 끝            " & vbNewLine

            '여러줄이므로 Vbnewline 을 이용한 줄바꿈이 꼭 필요하다. 그렇지 않으면 sql문과 sql문 사이의 공백이 사라지면서 문법오류가 발생한다.
            tmpSql &= "UPDATE [RF_SITE_INFO]                 " & vbNewLine
            tmpSql &= "SET                                   " & vbNewLine
            tmpSql &= "      EMP_ID        = @EMP_ID         " & vbNewLine
            tmpSql &= "    , SITE_NAME     = @SITE_NAME      " & vbNewLine
            tmpSql &= "    , SITE_ADDRESS  = @SITE_ADDRESS   " & vbNewLine
            tmpSql &= "    , SITE_TEL      = @SITE_TEL       " & vbNewLine
            tmpSql &= "    , SITE_EMP_NAME = @SITE_EMP_NAME  " & vbNewLine
            tmpSql &= "    , SITE_EMP_TEL  = @SITE_EMP_TEL   " & vbNewLine
            tmpSql &= "    , SITE_MEMO     = @SITE_MEMO      " & vbNewLine
            tmpSql &= "WHERE                                 " & vbNewLine
            ' The WHERE on the key SITE_ID limits the update to the selected site's row.
            tmpSql &= "      SITE_ID       = @SITE_ID        " & vbNewLine

            tmpSql &= "    /* --================================================ */       " & vbNewLine
            MakeSqlUpdate = tmpSql

        Catch ex As Exception
            MakeSqlUpdate = ""
        End Try

    End Function

    Private Sub lblFindFieldEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFindFieldEmp.Click

        ' The shared send and receive values are reset before the modal search opens. That way an
        ' empty ReciveValue1 afterwards means no manager was chosen, instead of a value left over
        ' from an earlier call.
        Call InitSendValue()
        fm장비관리자검색.ShowDialog()

        ' The label and name box change only when a manager was chosen. Closing the dialog without
        ' a choice leaves the current manager in place.
        If ReciveValue1 <> "" Then
            lbl장비관리자코드.Text = ReciveValue1
            txt장비관리자명.Text = ReciveValue2
        End If

    End Sub

End Class
