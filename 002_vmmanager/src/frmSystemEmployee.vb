Imports C1.Win.C1FlexGrid

''' <summary>
''' Lists office staff accounts from RF_EMP_INFO_OFFICE in a C1FlexGrid, shows the selected row in
''' side edit controls, and writes those controls back as an insert or an update, or resets that
''' row's password. On load and after every successful save, Load시스템사용자등록관리 resets the grid, reads
''' the rows into a DataTable and binds it. Row changes and sorts then call FillDataBox, which
''' copies the row under RowSel into the label, text boxes and status radio buttons. lbl_EMP_ID is
''' the state these methods share: empty means the next save inserts, filled means it updates that
''' EMP_ID, and the password reset needs it filled.
''' </summary>
Public Class fm시스템사용자등록관리
    ''' <summary>
    ''' Fills the grid once when the form opens, so a record can be selected before any button is
    ''' used.
    ''' </summary>
    Private Sub fm시스템사용자등록관리_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load시스템사용자등록관리()
    End Sub


    ''' <summary>
    ''' Rebuilds the list from scratch: the grid is reset, a new DataTable with fixed columns is
    ''' filled from the reader, and only then bound. It runs on load and again after each successful
    ''' save, so repeated calls must start from an empty grid, which InitGrid provides.
    ''' </summary>
    Private Sub Load시스템사용자등록관리()
        Dim strQry As String
        Dim dt As New DataTable("tbl")

        InitGrid시스템사용자등록관리()

        dt.Clear()
        ' Columns are added in the same order as the values passed to dt.Rows.Add below, because
        ' Rows.Add fills a row by position; reordering one side without the other puts values in
        ' the wrong columns.
        dt.Columns.Add("EMP_ID", GetType(Integer))
        dt.Columns("EMP_ID").Caption = "시스템사용자ID"
        dt.Columns.Add("EMP_NAME", GetType(String))
        dt.Columns("EMP_NAME").Caption = "시스템사용자명"
        dt.Columns.Add("EMP_OFFICE_PART", GetType(String))
        dt.Columns("EMP_OFFICE_PART").Caption = "업무부서"
        dt.Columns.Add("EMP_OFFICE_TEL", GetType(String))
        dt.Columns("EMP_OFFICE_TEL").Caption = "부서전화"
        dt.Columns.Add("EMP_TEL", GetType(String))
        dt.Columns("EMP_TEL").Caption = "휴대전화"
        dt.Columns.Add("EMP_EMAIL", GetType(String))
        dt.Columns("EMP_EMAIL").Caption = "이메일"
        dt.Columns.Add("LOGIN_ID", GetType(String))
        dt.Columns("LOGIN_ID").Caption = "로그인ID"

        ' The numeric code and its display text are both kept: the text is shown, while the code
        ' column is hidden and read back by FillDataBox to pick a radio button.
        dt.Columns.Add("EMP_STATUS", GetType(Integer))
        dt.Columns("EMP_STATUS").Caption = "근무상태코드"
        dt.Columns.Add("EMP_STATUS_NAME", GetType(String))
        dt.Columns("EMP_STATUS_NAME").Caption = "근무상태"


        ' The status text is worked out in SQL. A code of 1 or 2 gets its own label, and every
        ' other value, including NULL and the 3 written when neither of the first two radio
        ' buttons is checked, falls to the ELSE label.
        strQry = ""
        strQry = strQry + "SELECT                                                           " + vbCrLf
        strQry = strQry + "      [EMP_ID]                                                   " + vbCrLf
        strQry = strQry + "     ,[EMP_NAME]                                                 " + vbCrLf
        strQry = strQry + "     ,[EMP_OFFICE_PART]                                          " + vbCrLf
        strQry = strQry + "     ,[EMP_OFFICE_TEL]                                           " + vbCrLf
        strQry = strQry + "     ,[EMP_TEL]                                                  " + vbCrLf
        strQry = strQry + "     ,[EMP_MAIL]                                                 " + vbCrLf
        strQry = strQry + "     ,[LOGIN_ID]                                                 " + vbCrLf

        strQry = strQry + "     ,[EMP_STATUS]                                               " + vbCrLf
        strQry = strQry + "     ,CASE  [EMP_STATUS]                                         " + vbCrLf
        strQry = strQry + "         WHEN   1  THEN '근무중'                                 " + vbCrLf
        strQry = strQry + "         WHEN   2  THEN '퇴사'                                   " + vbCrLf
        strQry = strQry + "         ELSE           '미지정'                                 " + vbCrLf
        strQry = strQry + "      END                             AS EMP_STATUS_NAME         " + vbCrLf

        strQry = strQry + "FROM                                                             " + vbCrLf
        strQry = strQry + "    [RF_EMP_INFO_OFFICE]                                         " + vbCrLf
        strQry = strQry + "WHERE                                                            " + vbCrLf
        ' Leaves out the reserved admin login, so it never appears in the grid and cannot be
        ' selected for editing or a password reset. Under SQL comparison rules, rows whose
        ' LOGIN_ID is NULL also fail this test and are not listed.
        strQry = strQry + "    [LOGIN_ID] <> 'admin'                                        " + vbCrLf

        Try
            ' RunQrySelect fills the form-level reader OleRdr. Here 1 means rows can be read, 0
            ' means there is nothing to show, and -1 or any other value is reported as a failed
            ' search.
            Dim lngResult As Integer = modDatabase.RunQrySelect(strQry, OleRdr)

            Select Case lngResult
                Case 1
                    ' Values go into the table as read, so a NULL column stays DBNull in the
                    ' DataTable, and FillDataBox checks each field for DBNull.
                    While OleRdr.Read() = True
                        dt.Rows.Add( _
                            OleRdr("EMP_ID") _
                            , OleRdr("EMP_NAME") _
                            , OleRdr("EMP_OFFICE_PART") _
                            , OleRdr("EMP_OFFICE_TEL") _
                            , OleRdr("EMP_TEL") _
                            , OleRdr("EMP_MAIL") _
                            , OleRdr("LOGIN_ID") _
                            , OleRdr("EMP_STATUS") _
                            , OleRdr("EMP_STATUS_NAME") _
                            )
                    End While

                    ' The table is bound only after the reader loop has finished, so the grid
                    ' receives the full result in one step.
                    fgrid시스템사용자등록관리.DataSource = dt

                    ' Numbering runs after binding so it works on the final set of rows.
                    GridNumbering(fgrid시스템사용자등록관리)

                    ' The internal ID and the status code stay in the bound data for GetData
                    ' lookups by name but are hidden from view.
                    fgrid시스템사용자등록관리.Cols("EMP_ID").Visible = False
                    fgrid시스템사용자등록관리.Cols("EMP_STATUS").Visible = False

                    'AutoSizeGrid 의 경우 Grid Title 이 짤리므로 사용금지
                    fgrid시스템사용자등록관리.AutoSizeCols()

                    ' Row 0 is the single header row kept by InitGrid, so row 1 is the first
                    ' record.
                    fgrid시스템사용자등록관리.Row = 1

                Case -1
                    MessageBox.Show("시스템사용자등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An empty result shows no message and leaves the grid as InitGrid left it, with
                ' no data rows.
                Case 0

                Case Else
                    MessageBox.Show("시스템사용자등록관리 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            ' Shows a general failure notice first and then the exception text in a second box.
            MessageBox.Show("시스템사용자등록관리 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            ' The close has its own Try so that a reader that was never opened, or was already
            ' closed, raises nothing out of Finally that would hide the outcome above.
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Puts the grid back into an unbound state with only a header row and ten named, centred,
    ''' read-only columns. Any error here shows one general message, and the caller still goes on to
    ''' query and bind.
    ''' </summary>
    Private Sub InitGrid시스템사용자등록관리()
        Try
            fgrid시스템사용자등록관리.DataSource = Nothing

            ' A count of 1 keeps only the header row, removing every data row from the previous
            ' load.
            fgrid시스템사용자등록관리.Rows.Count = 1
            fgrid시스템사용자등록관리.Cols.Count = 10

            ' Index 0 is the sequence column, so each data column here sits one position after its
            ' ordinal in the DataTable.
            fgrid시스템사용자등록관리.Cols(0).Name = "순번"
            fgrid시스템사용자등록관리.Cols(1).Name = "EMP_ID"
            fgrid시스템사용자등록관리.Cols(2).Name = "EMP_NAME"
            fgrid시스템사용자등록관리.Cols(3).Name = "EMP_OFFICE_PART"
            fgrid시스템사용자등록관리.Cols(4).Name = "EMP_OFFICE_TEL"
            fgrid시스템사용자등록관리.Cols(5).Name = "EMP_TEL"
            fgrid시스템사용자등록관리.Cols(6).Name = "EMP_MAIL"
            fgrid시스템사용자등록관리.Cols(7).Name = "LOGIN_ID"
            fgrid시스템사용자등록관리.Cols(8).Name = "EMP_STATUS"
            fgrid시스템사용자등록관리.Cols(9).Name = "EMP_STATUS_NAME"


            fgrid시스템사용자등록관리.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(7).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(8).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid시스템사용자등록관리.Cols(9).TextAlignFixed = TextAlignEnum.CenterCenter


            ' No cell can be edited in place; all changes go through the text boxes and btnSave.
            fgrid시스템사용자등록관리.Cols(0).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(1).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(2).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(3).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(4).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(5).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(6).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(7).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(8).AllowEditing = False
            fgrid시스템사용자등록관리.Cols(9).AllowEditing = False

            ' In cell mode, RowSel follows the row of the clicked cell, and FillDataBox reads that
            ' row.
            fgrid시스템사용자등록관리.SelectionMode = SelectionModeEnum.Cell

            'AutoSizeGrid 의 경우 Grid Title 이 짤리므로 사용금지
            fgrid시스템사용자등록관리.AutoSizeCols()

        Catch ex As Exception
            MessageBox.Show("InitGrid시스템사용자등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After a sort, the selected grid row can hold a different record, so the edit controls are
    ''' filled again from the current RowSel.
    ''' </summary>
    Private Sub fgrid시스템사용자등록관리_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgrid시스템사용자등록관리.AfterSort
        FillDataBox()
    End Sub

    ''' <summary>
    ''' Handles only moves from one valid range to another. Moves from or to no selection, such as
    ''' while the grid is being cleared or rebound, leave the edit controls unchanged.
    ''' </summary>
    Private Sub fgrid시스템사용자등록관리_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgrid시스템사용자등록관리.AfterRowColChange
        If e.OldRange.IsValid = False Then Exit Sub

        If e.NewRange.IsValid = False Then Exit Sub

        FillDataBox()
    End Sub

    ''' <summary>
    ''' Copies the record under RowSel into the edit controls by column name, turning DBNull into an
    ''' empty string. Filling lbl_EMP_ID puts btnSave into update mode for this record.
    ''' </summary>
    Private Sub FillDataBox()
        'Grid 가 Dilling 될때 발생하는 경우 오류 때문
        If fgrid시스템사용자등록관리.Rows.Count <= 1 Then Exit Sub

        ' Any exception is swallowed, so controls set before the failing line keep their new
        ' values and the rest keep their old ones.
        Try
            lbl_EMP_ID.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_ID")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_ID"))
            txt_EMP_NAME.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_NAME")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_NAME"))
            txt_EMP_OFFICE_PART.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_OFFICE_PART")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_OFFICE_PART"))
            txt_EMP_OFFICE_TEL.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_OFFICE_TEL")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_OFFICE_TEL"))
            txt_EMP_TEL.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_TEL")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_TEL"))
            txt_EMP_EMAIL.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_EMAIL")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_EMAIL"))
            txt_LOGIN_ID.Text = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "LOGIN_ID")) = True, "", fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "LOGIN_ID"))
            ' A record that already has a login ID gets a locked box, so that ID is not changed
            ' from here, while a record without one can be given an ID. btn비밀번호초기화 treats this
            ' ReadOnly flag as its sign that the record has a stored ID.
            If txt_LOGIN_ID.Text.Trim() <> "" Then
                txt_LOGIN_ID.ReadOnly = True
            Else
                txt_LOGIN_ID.ReadOnly = False
            End If

            ' A NULL status is treated as 3, the same code MakeSqlNew and MakeSqlUpdate write when
            ' neither of the first two radio buttons is checked. For example, 2 checks rb퇴사, while
            ' NULL or 5 checks rb미지정.
            Dim EMP_STATUS = IIf(IsDBNull(fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_STATUS")) = True, 3, fgrid시스템사용자등록관리.GetData(fgrid시스템사용자등록관리.RowSel, "EMP_STATUS"))
            If EMP_STATUS = 1 Then
                rb근무중.Checked = True
            ElseIf EMP_STATUS = 2 Then
                rb퇴사.Checked = True
            Else
                rb미지정.Checked = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the edit area to new-record state. The empty lbl_EMP_ID makes the next save an
    ''' insert, the login box becomes editable again, and the status defaults to rb근무중.
    ''' </summary>
    Private Sub InputDataClear()

        lbl_EMP_ID.Text = ""
        txt_EMP_NAME.Clear()
        txt_EMP_OFFICE_PART.Clear()
        txt_EMP_OFFICE_TEL.Clear()
        txt_EMP_TEL.Clear()
        txt_EMP_EMAIL.Clear()
        txt_LOGIN_ID.Clear()
        txt_LOGIN_ID.ReadOnly = False
        rb근무중.Checked = True

    End Sub

    ''' <summary>
    ''' The input check for btnSave. It shows a warning for the first rule that fails and returns
    ''' False, because ret starts False and each Exit Function leaves it unchanged. It returns True
    ''' only when the name is not blank and the login ID is neither blank nor the reserved admin ID.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        Dim ret As Boolean = False

        If txt_EMP_NAME.Text.Trim() = "" Then
            MessageBox.Show("시스템사용자명이 없습니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt_EMP_NAME.Focus()
            Exit Function
        End If
        ' Trim and LCase make the match ignore case and surrounding spaces, so " ADMIN " is
        ' rejected as well, in line with the grid query that hides that account.
        If LCase(txt_LOGIN_ID.Text.Trim()) = "admin" Then
            MessageBox.Show("admin 은 관리자용으로 예약된 ID 입니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt_EMP_NAME.Focus()
            Exit Function
        End If

        If txt_LOGIN_ID.Text.Trim() = "" Then
            MessageBox.Show("로그인ID가 없습니다. 허용길이는 5~20자 입니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt_EMP_NAME.Focus()
            Exit Function
        End If
        If LCase(txt_LOGIN_ID.Text.Trim()) = "admin" Then
            MessageBox.Show("admin 은 관리자용으로 예약된 ID 입니다.", "입력값 체크 오류", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt_EMP_NAME.Focus()
            Exit Function
        End If


        ret = True

        Return ret
    End Function


    ''' <summary>
    ''' Clears the inputs so that the next save creates a new record.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        InputDataClear()
        txt_EMP_NAME.Focus()
    End Sub

    ''' <summary>
    ''' Taking focus first makes the text box being edited lose focus, so its pending leave and
    ''' validation handling finishes before InputDataOK reads the values.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Focus()
        If InputDataOK() = False Then
            Exit Sub
        End If

        ' The mode comes from lbl_EMP_ID: FillDataBox sets it for a selected record, and
        ' InputDataClear empties it. The grid is reloaded and the inputs cleared only when the
        ' save succeeds, so a failed or cancelled save keeps what the user typed.
        If lbl_EMP_ID.Text.Trim() <> "" Then
            If Save시스템사용자(EnumSaveType.TypeUpdateSave) = True Then
                Load시스템사용자등록관리()
                InputDataClear()
            End If
        Else
            If Save시스템사용자(EnumSaveType.TypeNewSave) = True Then
                Load시스템사용자등록관리()
                InputDataClear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the SQL for the requested mode, asks for confirmation on updates, runs the statement,
    ''' and returns True only when the data layer reports 0. A result of -1 produces no message
    ''' here, and any other nonzero result shows a general stop message. If st matches neither case,
    ''' strSql stays empty, nothing runs, and the function returns False.
    ''' </summary>
    Private Function Save시스템사용자(st As modPublicEnum.EnumSaveType) As Boolean
        Dim ret As Boolean = False
        Dim strSql As String = ""

        Select Case st
            Case modPublicEnum.EnumSaveType.TypeNewSave
                strSql = MakeSqlNew()

            Case modPublicEnum.EnumSaveType.TypeUpdateSave
                strSql = MakeSqlUpdate()
        End Select

        ' The confirmation defaults to Cancel. Choosing it leaves through Exit Function with ret
        ' still False, so btnSave neither reloads nor clears.
        If st = modPublicEnum.EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("현재 시스템사용자 정보를 수정 저장하시겠습니까?" + vbCrLf + vbCrLf + "수정사항은 복구되지 않습니다.", "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Function
            End If
        End If

        Select Case st
            Case modPublicEnum.EnumSaveType.TypeNewSave
                Try
                    Dim lngResult As Integer = modDatabase.RunQryInsert(strSql)
                    ' Only 0 counts as success. On success the form-level values SendValue1 and
                    ' SendValue2 are also blanked.
                    If lngResult <> -1 Then
                        If lngResult = 0 Then
                            ret = True
                            SendValue1 = ""
                            SendValue2 = ""
                        Else
                            MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case modPublicEnum.EnumSaveType.TypeUpdateSave
                Try
                    Dim lngResult As Integer = modDatabase.RunQryUpdate(strSql)
                    If lngResult <> -1 Then
                        If lngResult = 0 Then
                            ret = True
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

        Return ret
    End Function

    ''' <summary>
    ''' Builds one T-SQL batch: it declares typed variables, sets them from the trimmed inputs with
    ''' single quotes doubled (O'Neil becomes 'O''Neil'), and inserts them. EMP_ID and LOGIN_PASS
    ''' are not in the column list, so their values come from the table definition.
    ''' </summary>
    Private Function MakeSqlNew() As String

        Dim strSql As String = ""
        Dim ret As String = ""

        Try
            strSql = strSql + " -- 변수 선언 시작                        " + vbCrLf
            strSql = strSql + "DECLARE @EMP_NAME           NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_OFFICE_PART    NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_OFFICE_TEL     NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_TEL            NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_MAIL           NVARCHAR(100) " + vbCrLf
            ' Assigning a longer string to an NVARCHAR(20) variable truncates it without an error,
            ' so a 25-character login ID would be stored as its first 20 characters.
            strSql = strSql + "DECLARE @LOGIN_ID           NVARCHAR(20)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_STATUS         INT           " + vbCrLf

            strSql = strSql + "SET @EMP_NAME           =    '" + txt_EMP_NAME.Text.Trim().Replace("'", "''") + "'             " + vbCrLf
            strSql = strSql + "SET @EMP_OFFICE_PART    =    '" + txt_EMP_OFFICE_PART.Text.Trim().Replace("'", "''") + "'                     " + vbCrLf
            strSql = strSql + "SET @EMP_OFFICE_TEL     =    '" + txt_EMP_OFFICE_TEL.Text.Trim().Replace("'", "''") + "'                     " + vbCrLf
            strSql = strSql + "SET @EMP_TEL            =    '" + txt_EMP_TEL.Text.Trim().Replace("'", "''") + "'                     " + vbCrLf
            strSql = strSql + "SET @EMP_MAIL           =    '" + txt_EMP_EMAIL.Text.Trim().Replace("'", "''") + "'                   " + vbCrLf
            strSql = strSql + "SET @LOGIN_ID           =    '" + txt_LOGIN_ID.Text.Trim().Replace("'", "''") + "'                     " + vbCrLf
            ' The radio buttons map to codes 1, 2 and otherwise 3; FillDataBox must use the same
            ' mapping when reading them back.
            If rb근무중.Checked Then
                strSql = strSql + "SET @EMP_STATUS     =     1      " + vbCrLf
            ElseIf rb퇴사.Checked Then
                strSql = strSql + "SET @EMP_STATUS     =     2      " + vbCrLf
            Else
                strSql = strSql + "SET @EMP_STATUS     =     3      " + vbCrLf
            End If

            strSql = strSql + "-- 변수 선언 끝                          " + vbCrLf

            strSql = strSql + "INSERT INTO [RF_EMP_INFO_OFFICE]          " + vbCrLf
            strSql = strSql + "(                                        " + vbCrLf
            strSql = strSql + "     EMP_NAME                            " + vbCrLf
            strSql = strSql + "    ,EMP_OFFICE_PART                     " + vbCrLf
            strSql = strSql + "    ,EMP_OFFICE_TEL                      " + vbCrLf
            strSql = strSql + "    ,EMP_TEL                             " + vbCrLf
            strSql = strSql + "    ,EMP_MAIL                            " + vbCrLf
            strSql = strSql + "    ,LOGIN_ID                            " + vbCrLf
            strSql = strSql + "    ,EMP_STATUS                          " + vbCrLf
            strSql = strSql + "    )                                    " + vbCrLf
            strSql = strSql + "     VALUES                              " + vbCrLf
            strSql = strSql + "    (                                    " + vbCrLf
            strSql = strSql + "     @EMP_NAME                           " + vbCrLf
            strSql = strSql + "    ,@EMP_OFFICE_PART                    " + vbCrLf
            strSql = strSql + "    ,@EMP_OFFICE_TEL                     " + vbCrLf
            strSql = strSql + "    ,@EMP_TEL                            " + vbCrLf
            strSql = strSql + "    ,@EMP_MAIL                           " + vbCrLf
            strSql = strSql + "    ,@LOGIN_ID                           " + vbCrLf
            strSql = strSql + "    ,@EMP_STATUS                         " + vbCrLf
            strSql = strSql + ");                                       " + vbCrLf

            ret = strSql
        Catch ex As Exception
            ret = ""
        End Try
        Return ret
    End Function

    Private Function MakeSqlUpdate() As String
        Dim strSql As String = ""
        Dim ret As String = ""

        Try
            strSql = strSql + " -- 변수 선언 시작                        " + vbCrLf
            strSql = strSql + "DECLARE @EMP_ID            INT            " + vbCrLf
            strSql = strSql + "DECLARE @EMP_NAME           NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_OFFICE_PART    NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_OFFICE_TEL     NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_TEL            NVARCHAR(50)  " + vbCrLf
            strSql = strSql + "DECLARE @EMP_MAIL           NVARCHAR(100) " + vbCrLf
            strSql = strSql + "DECLARE @LOGIN_ID           NVARCHAR(20)  " + vbCrLf

            strSql = strSql + "DECLARE @EMP_STATUS         INT           " + vbCrLf

            ' The ID is placed without quotes because it came from the integer EMP_ID column
            ' through FillDataBox.
            strSql = strSql + "SET @EMP_ID             =     " + lbl_EMP_ID.Text.Trim() + "            " + vbCrLf
            strSql = strSql + "SET @EMP_NAME           =    '" + txt_EMP_NAME.Text.Trim().Replace("'", "''") + "'         " + vbCrLf
            strSql = strSql + "SET @EMP_OFFICE_PART    =    '" + txt_EMP_OFFICE_PART.Text.Trim().Replace("'", "''") + "'  " + vbCrLf
            strSql = strSql + "SET @EMP_OFFICE_TEL     =    '" + txt_EMP_OFFICE_TEL.Text.Trim().Replace("'", "''") + "'   " + vbCrLf
            strSql = strSql + "SET @EMP_TEL            =    '" + txt_EMP_TEL.Text.Trim().Replace("'", "''") + "'          " + vbCrLf
            strSql = strSql + "SET @EMP_MAIL           =    '" + txt_EMP_EMAIL.Text.Trim().Replace("'", "''") + "'        " + vbCrLf
            strSql = strSql + "SET @LOGIN_ID           =    '" + txt_LOGIN_ID.Text.Trim().Replace("'", "''") + "'         " + vbCrLf
            If rb근무중.Checked Then
                strSql = strSql + "SET @EMP_STATUS     =     1      " + vbCrLf
            ElseIf rb퇴사.Checked Then
                strSql = strSql + "SET @EMP_STATUS     =     2      " + vbCrLf
            Else
                strSql = strSql + "SET @EMP_STATUS     =     3      " + vbCrLf
            End If

            strSql = strSql + "-- 변수 선언 끝                               " + vbCrLf
            strSql = strSql + "UPDATE [RF_EMP_INFO_OFFICE]                    " + vbCrLf
            strSql = strSql + "SET                                           " + vbCrLf
            strSql = strSql + "     EMP_NAME           =  @EMP_NAME          " + vbCrLf
            strSql = strSql + "    ,EMP_OFFICE_PART    =  @EMP_OFFICE_PART   " + vbCrLf
            strSql = strSql + "    ,EMP_OFFICE_TEL     =  @EMP_OFFICE_TEL    " + vbCrLf
            strSql = strSql + "    ,EMP_TEL            =  @EMP_TEL           " + vbCrLf
            strSql = strSql + "    ,EMP_MAIL           =  @EMP_MAIL          " + vbCrLf
            strSql = strSql + "    ,LOGIN_ID           =  @LOGIN_ID          " + vbCrLf
            strSql = strSql + "    ,EMP_STATUS         =  @EMP_STATUS        " + vbCrLf
            strSql = strSql + "WHERE                                         " + vbCrLf
            strSql = strSql + "     EMP_ID             =  @EMP_ID            " + vbCrLf
            strSql = strSql + "    /* --================================================ */       " + vbCrLf

            ret = strSql
        Catch ex As Exception
            ret = ""
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Disposing the form closes it and releases its controls.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The reset needs a selected record and a login ID, and it runs only when the login box is
    ''' read-only. FillDataBox sets that only for a loaded record that already had an ID, so a newly
    ''' typed, unsaved ID does nothing and shows no message.
    ''' </summary>
    Private Sub btn비밀번호초기화_Click(sender As System.Object, e As System.EventArgs) Handles btn비밀번호초기화.Click
        If lbl_EMP_ID.Text.Trim() = "" Then
            MessageBox.Show("선택된 시스템사용자가 없습니다. 사용자를 선택하세요.")
            Exit Sub
        End If

        If txt_LOGIN_ID.Text.Trim() = "" Then
            MessageBox.Show("사용자 로그인ID가 없습니다. ID를 확인하세요.")
            Exit Sub
        End If

        If txt_LOGIN_ID.ReadOnly = True Then
            InitPasswords()
        End If

    End Sub

    ''' <summary>
    ''' Overwrites LOGIN_PASS for the selected EMP_ID with the PasswordHash result for a fixed
    ''' default password. The hash is computed in the client and placed in the statement as a quoted
    ''' literal. If building the SQL fails, the method returns without running anything. Result
    ''' codes are handled as in Save시스템사용자: 0 shows the success notice, -1 shows nothing, and any
    ''' other value shows the general stop message.
    ''' </summary>
    Private Sub InitPasswords()
        Dim strSql As String = ""

        Try
            strSql = strSql + " -- 변수 선언 시작                        " + vbCrLf
            strSql = strSql + "DECLARE @EMP_ID            INT            " + vbCrLf

            strSql = strSql + "SET @EMP_ID     =     " + lbl_EMP_ID.Text.Trim() + "            " + vbCrLf

            strSql = strSql + "-- 변수 선언 끝                               " + vbCrLf
            strSql = strSql + "UPDATE [RF_EMP_INFO_OFFICE]                   " + vbCrLf
            strSql = strSql + "SET                                           " + vbCrLf
            strSql = strSql + "     LOGIN_PASS  =  '" + PasswordHash("1111") + "'  " + vbCrLf
            strSql = strSql + "WHERE                                         " + vbCrLf
            strSql = strSql + "     EMP_ID      =  @EMP_ID                   " + vbCrLf
            strSql = strSql + "    /* --================================================ */       " + vbCrLf
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            Dim lngResult As Integer = modDatabase.RunQryUpdate(strSql)
            If lngResult <> -1 Then
                If lngResult = 0 Then
                    MessageBox.Show("비밀번호 초기화에 성공하였습니다." + vbCrLf + vbCrLf + "초기화된 비밀번호는 1111 입니다." + vbCrLf + vbCrLf + "로그인후 비밀번호 변경을 권장합니다." _
                                    , "비밀번호 초기화 성공" _
                                    , MessageBoxButtons.OK _
                                    , MessageBoxIcon.Information)
                Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
