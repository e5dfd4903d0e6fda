' Edits outbound slips (출고전표). The upper area, fGridDayList, lists the slips for the date in
' dtSlipDate. The lower area shows one slip: its header (manager in txtEmpName and lblEmpID, plus
' a memo) and its item lines in fGrid. Any date change, whether from the picker, the day/month
' buttons or the Alt+arrow keys, runs ReloadDailyLIst. That method fills the day list through
' LoadDayList and then loads the first slip through ReloadSlipData. Saving runs InputDataOK and
' then SaveSlip, which builds one T-SQL batch with MakeSqlNew or MakeSqlUpdate and sends it to
' RunQryInsert; deleting builds its batch with MakeSqlDelete and also sends it to RunQryInsert.
' lblSlipCode marks whether an existing slip or a new one is being edited, StartEditValue holds a
' field's value from before editing, and the search dialogs return their results through
' SendValue1 and the ReciveValue globals.
Imports C1.Win.C1FlexGrid
Public Class fm출고전표
    Private tmpGdsKey As String = ""
    ''' <summary>
    ''' Set by fGrid_StartEdit for grid cells and by txtEmpName_Enter for the text boxes.
    ''' txtEmpName_Validating compares against it to skip a search when nothing changed, and
    ''' fGrid_ValidateEdit restores it when an item lookup finds nothing.
    ''' </summary>
    Private StartEditValue As String = "" ' 편집 시작시 편집전 변수 보관
    ''' <summary>
    ''' True while gbDayList is stretched by a double-click. In that state btnExit only shrinks the
    ''' list back instead of closing the form.
    ''' </summary>
    Private DayListHeightIsBig As Boolean = False
    ''' <summary>
    ''' Normal height of gbDayList, captured once in the Load handler. It is restored by both the
    ''' double-click toggle and btnExit.
    ''' </summary>
    Private DayListHeight As Integer
    ''' <summary>
    ''' Holds the most recent non-empty slip number shown in lblSlipCode. Only
    ''' lblSlipCode_TextChanged writes it.
    ''' </summary>
    Private LastSlipNo As String = ""
    ''' <summary>
    ''' Checks the slip before any SQL is built. Returns True only when a manager id is set and at
    ''' least one grid row has a 품목코드. Every row with a 품목코드 must also have a non-zero 출고수량. The
    ''' first failed rule shows its message and returns False, because Exit Function returns the
    ''' default value of OK.
    ''' </summary>
    Function InputDataOK() As Boolean
        Dim OK As Boolean = False
        Dim ProductExists As Boolean = False
        Dim Rowi As Integer
        ' The header text is trimmed in place, so the empty check below and the SQL builders later
        ' both see the trimmed values.
        lblEmpID.Text = Trim(lblEmpID.Text)
        txtSlipMemo1.Text = Trim(txtSlipMemo1.Text)
        ' The manager is checked first, because the item lookup in fGrid_ValidateEdit and both SQL
        ' builders depend on lblEmpID.
        If lblEmpID.Text = "" Then
            MessageBox.Show("장비관리자가 선택되지 않았습니다.")
            txtEmpName.Focus()
            Exit Function
        End If

        ' 전체 내역에서 한개 이상의 품목 존재 체크 확인
        Try
            ' Catches the common blank-slip case: only the header row and the single empty row
            ' that SlipInit leaves. Any error reading the column is swallowed, and the full row
            ' loop below runs anyway.
            If (fGrid.Rows.Count = 2) And IsNothing(fGrid.Item(1, "품목코드")) Then
                MessageBox.Show("거래내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbCrLf & vbCrLf &
                                     "품목을 선택하지 않고 전표를 저장할 수 없습니다.",
                                     "내역 에러",
                                     MessageBoxButtons.OK,
                                     MessageBoxIcon.Error)
                Exit Function
            End If
        Catch ex As Exception
        End Try

        ' 전체 내역에서 한개 이상의 품목 존재 체크 확인
        For Rowi = 1 To fGrid.Rows.Count - 1
            ' A row with no item code is allowed only when its quantity is zero. Such a row is
            ' skipped, so the trailing blank row added by Enter or by ReloadSlipDetail never
            ' blocks a save. An empty quantity cell compares as 0 in this late-bound comparison.
            If IsNothing(fGrid.Item(Rowi, "품목코드")) Then
                If fGrid.Item(Rowi, "출고수량") <> 0 Then
                    MessageBox.Show("거래내역이 없습니다. 품목을 선택하세요." & vbCrLf & vbCrLf &
                                     "품목을 선택하지 않고 수량만 처리 할 수 없습니다.",
                                     "내역 에러",
                                     MessageBoxButtons.OK,
                                     MessageBoxIcon.Error)
                    Exit Function
                End If
                Continue For
            End If
            ' Only a zero quantity is rejected here. For example, rows (item A, 3) and (no item,
            ' 0) pass, with ProductExists set by the first row. Rows (item A, 0) fail at this
            ' check.
            If fGrid.Item(Rowi, "출고수량") = 0 Then
                MessageBox.Show("수량이 지정되지 않았습니다." & vbCrLf & vbCrLf &
                                     "품목 수량 지정없이 전표를 발행 하실 수 없습니다.",
                                     "내역 에러",
                                     MessageBoxButtons.OK,
                                     MessageBoxIcon.Error)
                Exit Function
            End If
            ProductExists = True
        Next

        ' Reached when every row was skipped as blank, for example when several blank rows exist
        ' but none holds an item code.
        If ProductExists = False Then
            MessageBox.Show("거래내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbCrLf & vbCrLf &
                                     "품목을 선택하지 않고 전표를 저장할 수 없습니다.",
                                     "내역 에러",
                                     MessageBoxButtons.OK,
                                     MessageBoxIcon.Error)
        Else
            OK = True
        End If
        Return OK
    End Function
    ''' <summary>
    ''' Deletes the slip shown in lblSlipCode with the batch from MakeSqlDelete. Only a return code
    ''' of 0 from RunQryInsert counts as success. For -1 it returns False without a message of its
    ''' own; any other code shows a generic stop message.
    ''' </summary>
    Function DeleteSlip() As Boolean
        Dim OK As Boolean = False
        Dim SQL As String = ""
        SQL = MakeSqlDelete()
        Try
            ' Return codes are interpreted the same way as in SaveSlip, so btnDelete_Click reports
            ' failure for every non-zero result.
            Select Case RunQryInsert(SQL)
                Case -1
                Case 0
                    OK = True
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return OK
    End Function
    ''' <summary>
    ''' Builds the SQL first and only then asks for confirmation on an update. A cancelled update
    ''' returns False, so btnSave_Click leaves the form as it is. Success requires RunQryInsert to
    ''' return 0.
    ''' </summary>
    Function SaveSlip(ByVal st As EnumSaveType) As Boolean
        Dim OK As Boolean = False
        Dim SQL As String = ""
        Select Case st
            Case EnumSaveType.TypeNewSave
                SQL = MakeSqlNew()
            Case EnumSaveType.TypeUpdateSave
                SQL = MakeSqlUpdate()
            Case Else
        End Select

        ' Only updates are confirmed, with Cancel as the default button. A new slip is saved
        ' without a prompt.
        If st = EnumSaveType.TypeUpdateSave Then
            If MessageBox.Show("현재 전표를 수정 저장하시겠습니까?" & vbCrLf & vbCrLf &
                        "수정사항은 복구되지 않습니다.",
                        "업데이트 확인",
                                            MessageBoxButtons.OKCancel,
                                            MessageBoxIcon.Question,
                                            MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                Exit Function
            End If
        End If

        Try
            ' 0 means success; -1 gives False silently; any other code shows a message. An
            ' exception shows its text and also gives False.
            Select Case RunQryInsert(SQL)
                Case -1
                Case 0
                    OK = True
                Case Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return OK
    End Function
    ''' <summary>
    ''' One handler colours both text boxes on focus through the shared txtBoxGotFocusColor helper.
    ''' txtEmpName_LostFocus reverses it.
    ''' </summary>
    Private Sub txtEmpName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEmpName.GotFocus, txtSlipMemo1.GotFocus
        txtBoxGotFocusColor(sender, e)
    End Sub
    Private Sub txtEmpName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtEmpName.KeyPress, dtSlipDate.KeyPress
        ' Enter is swallowed: from the manager box it jumps to 품목명 in the grid, from the date to the next control.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            ' The branch is chosen by the control's Name string, so renaming txtEmpName in the
            ' designer would send Enter to SelectNextControl instead of the grid.
            If CType(sender, Control).Name = "txtEmpName" Then
                fGrid.Focus()
                fGrid.Col = fGrid.Cols("품목명").Index
            Else
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves right one column. When the column step raises IndexOutOfRangeException past the
    ''' last column, the row is finished. If the row has no item, the cursor goes back to 품목명 in the
    ''' same row. Otherwise it moves down, adding a numbered row when it is already on the last one.
    ''' Delete removes the selected rows after confirmation.
    ''' </summary>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' 엔터가 2번 클릭 되는것 처럼 보이는 경우 사용..
                e.SuppressKeyPress = True

                Try
                    With fGrid
                        .Col += 1
                    End With
                Catch ex As IndexOutOfRangeException
                    ' Stops the user leaving a row without choosing an item, so blank rows do not
                    ' pile up between real ones.
                    If IsNothing(fGrid.Item(fGrid.Row, "품목코드")) Then
                        fGrid.Col = fGrid.Cols("품목명").Index
                    Else
                        Try
                            With fGrid
                                .Row += 1
                            End With
                        Catch ex1 As IndexOutOfRangeException
                            fGrid.Rows.Add()
                            fGrid.Row = fGrid.Rows.Count - 1
                            GridNumbering(fGrid)
                        End Try
                        fGrid.Col = fGrid.Cols("품목명").Index
                    End If
                Catch ex As Exception
                End Try

            Case Keys.Delete
                ' Cancel is the default button, so an accidental Enter on the dialog keeps the
                ' rows.
                If MessageBox.Show("현재 선택된 줄을 삭제 하시겠습니까?",
                       "선택줄 삭제확인",
                                        MessageBoxButtons.OKCancel,
                                        MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button2) = DialogResult.OK Then
                    If fGrid.Selection.r1 = fGrid.Selection.r2 Then
                        fGrid.Rows.Remove(fGrid.Row)
                    Else
                        ' The count covers r1 through r2 inclusive. For example, with r1 = 3 and
                        ' r2 = 5, it is 5 - (3 - 1) = 3, which removes rows 3, 4 and 5.
                        fGrid.Rows.RemoveRange(fGrid.Selection.r1, fGrid.Selection.r2 - (fGrid.Selection.r1 - 1))
                    End If
                    ' The grid must keep the header row plus one editable row. When every line is
                    ' deleted, a fresh row is created and prepared with InitSlipGridRow.
                    If fGrid.Rows.Count < 2 Then
                        fGrid.Rows.Count = 2
                        InitSlipGridRow(fGrid, fGrid.Rows.Count - 1)
                    End If
                    GridNumbering(fGrid)
                    e.Handled = True
                    fGrid.Col = fGrid.Cols("품목명").Index
                    Exit Select
                Else
                    Exit Select
                End If

            ' Any other key turns editing back on, so typing on a cell starts an edit.
            Case Else
                fGrid.AllowEditing = True
        End Select
    End Sub
    ''' <summary>
    ''' Handles Enter while a cell editor is open, but only in the last column; other columns get
    ''' nothing extra here. On the last row it appends and numbers a new row. Otherwise it moves
    ''' down one row. In both cases the target row is scrolled to the top and the cursor lands on
    ''' 품목명.
    ''' </summary>
    Private Sub fGrid_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) _
        Handles fGrid.KeyDownEdit
        Select Case e.KeyCode
            Case Keys.Enter
                If (fGrid.Row = fGrid.Rows.Count - 1) And (fGrid.Col = fGrid.Cols.Count - 1) Then
                    fGrid.Rows.Add()
                    fGrid.Row = fGrid.Rows.Count - 1
                    GridNumbering(fGrid)
                    ' Scrolling the new row to the top keeps the row being entered in view as the
                    ' slip grows.
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품목명").Index
                Else
                    If (fGrid.Row < fGrid.Rows.Count - 1) And (fGrid.Col = fGrid.Cols.Count - 1) Then
                        fGrid.Row += 1
                        fGrid.TopRow = fGrid.Row
                        fGrid.Col = fGrid.Cols("품목명").Index
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs when a 품목명 edit is committed. The typed text is resolved to an item through
    ''' mFindGdsValidateEdit, which receives the pre-edit text and the manager id. Before that, a
    ''' manager must be chosen, so this is refused while lblEmpID is empty.
    ''' </summary>
    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) _
        Handles fGrid.ValidateEdit
        If e.Col = fGrid.Cols("품목명").Index And lblEmpID.Text.Trim = "" Then
            MessageBox.Show("작업할 장비관리자를 먼저 선택하세요.",
                             "장비관리자 선택오류",
                             MessageBoxButtons.OK,
                             MessageBoxIcon.Error)
            ' Cancelling and clearing the editor text throws away what was typed, then focus moves
            ' to the manager box so the user can fill it first.
            e.Cancel = True
            fGrid.Editor.Text = ""
            txtEmpName.Focus()
            Exit Sub
        End If
        If e.Col = fGrid.Cols("품목명").Index Then
            ' If the text is unchanged, no lookup runs, so re-confirming an already loaded item
            ' keeps its row as it is.
            If Not fGrid.Editor.Text.Equals(fGrid.Item(e.Row, e.Col)) Then
                ' The result globals are cleared first, so a stale ReciveValue1 from an earlier
                ' search cannot be read as a hit.
                InitReciveValue()
                mFindGdsValidateEdit(sender,
                            e,
                            fGrid,
                            StartEditValue,
                            lblEmpID.Text)
                ' An empty ReciveValue1 means no item was chosen. The editor gets the pre-edit
                ' text back and the edit is cancelled, so the cell keeps its old item.
                If ReciveValue1 = "" Then
                    fGrid.Editor.Text = StartEditValue
                    e.Cancel = True
                Else
                    ' On a hit, the row is reset through InitSlipGridRow before the new code and
                    ' 규격 are written. The chosen name is then placed in the editor text, which
                    ' becomes the cell value when the edit commits.
                    InitSlipGridRow(fGrid,
                                    e.Row)
                    fGrid.Item(fGrid.Row, "품목코드") = ReciveValue1
                    fGrid.Item(fGrid.Row, "규격") = ReciveValue4
                    fGrid.Editor.Text = Trim(ReciveValue2)
                End If
            End If
        End If
    End Sub
    Private Sub txtEmpName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtSlipMemo1.Enter, txtEmpName.Enter
        ' Records the text on entry, so Validating can tell whether the user changed it.
        StartEditValue = CType(sender, TextBox).Text

    End Sub
    Private Sub fGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.StartEdit
        ' Convert.ToString turns an empty (Nothing) cell into "". That lets ValidateEdit restore a
        ' blank cell as "".
        StartEditValue = Convert.ToString(fGrid(e.Row, e.Col))
    End Sub
    ''' <summary>
    ''' Only txtEmpName is checked; txtSlipMemo1 passes through. Unchanged text does nothing.
    ''' Cleared text resets the whole slip through SlipInit, which also empties the item grid. Other
    ''' text opens the manager search dialog with the typed text as SendValue1 and applies its
    ''' result.
    ''' </summary>
    Private Sub txtEmpName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtSlipMemo1.Validating, txtEmpName.Validating
        Dim ThisTextBoxName As String
        ThisTextBoxName = CType(sender, Control).Name
        Select Case ThisTextBoxName
            Case "txtEmpName"
                If StartEditValue = txtEmpName.Text.Trim Then
                    Exit Sub
                End If
                ' Erasing the manager name discards every unsaved grid row as well as the header
                ' fields, and turns the form into a new slip.
                If txtEmpName.Text.Trim = "" Then
                    ' 장비관리자가 취소된 경우 초기화 처리 
                    SlipInit()
                    Exit Sub
                End If
                InitReciveValue()
                Try
                    SendValue1 = txtEmpName.Text.Trim
                    fm장비관리자검색.ShowDialog()
                    ' If no manager is picked, the text from before the edit is restored. With no
                    ' slip loaded, both name and id are then cleared, so a new slip never keeps a
                    ' name without an id.
                    If ReciveValue1 = "" Then
                        txtEmpName.Text = StartEditValue
                        If lblSlipCode.Text = "" Then
                            '   상품리스트에서 선택되어진것이 아니라면 원상태로 초기화..
                            txtEmpName.Text = ""
                            lblEmpID.Text = ""
                        End If
                    Else
                        ' The dialog returns the id in ReciveValue1 and the display name in
                        ' ReciveValue2.
                        txtEmpName.Text = ReciveValue2
                        lblEmpID.Text = ReciveValue1
                    End If
                Catch ex As Exception
                End Try

            Case Else
                Exit Sub

        End Select
    End Sub
    ''' <summary>
    ''' Form-level shortcuts: F3 starts a new slip; F5 and F9 save and delete only while their
    ''' buttons are enabled; F11 loads the selected day-list row. The Alt+arrow and Alt+Home keys
    ''' move the date, which reloads the list through dtSlipDate_ValueChanged.
    ''' </summary>
    Private Sub fm출고전표_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                btnNew_Click(sender, e)
            Case Keys.F5
                If btnSave.Enabled = True Then
                    btnSave_Click(sender, e)
                End If
            Case Keys.F9
                If btnDelete.Enabled = True Then
                    btnDelete_Click(sender, e)
                End If

            Case Keys.F11
                fGridDayList.Focus()
                fGridDayList_Click(sender, e)

            ' e.Alt converts to -1 while Alt is held, so Keys.Left And e.Alt equals Keys.Left.
            ' Without Alt it evaluates to 0, which a real key code does not match. The same holds
            ' for the next four cases.
            Case Keys.Left And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                btnPrevDay_Click(sender, e)
            Case Keys.Right And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                btnNextDay_Click(sender, e)
            Case Keys.Up And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                btnPrevMonth_Click(sender, e)
            Case Keys.Down And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                btnNextMonth_Click(sender, e)
            Case Keys.Home And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                btnToDay_Click(sender, e)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Clears everything and places the cursor on the manager name, ready for a new slip.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        SlipInit()
        txtEmpName.Focus()
    End Sub
    ''' <summary>
    ''' A non-empty lblSlipCode means a slip loaded from the day list, so it is updated; otherwise a
    ''' new slip is inserted. After a successful save the day list is reloaded first and then
    ''' SlipInit clears the form. The user therefore ends on an empty slip while the list shows the
    ''' saved one.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If InputDataOK() Then
            btnSave.Focus()
            If lblSlipCode.Text.Trim <> "" Then
                If SaveSlip(EnumSaveType.TypeUpdateSave) Then
                    ReloadDailyLIst()
                    SlipInit()
                    txtEmpName.Focus()
                End If
                Exit Sub
            Else
                If SaveSlip(EnumSaveType.TypeNewSave) Then
                    ReloadDailyLIst()
                    SlipInit()
                    txtEmpName.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs a loaded slip. After confirmation, DeleteSlip runs. On success the form is cleared and
    ''' then the day list is reloaded. Because ReloadDailyLIst loads row 1 whenever the list is not
    ''' empty, the first remaining slip of the day ends up displayed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lblSlipCode.Text = "" Then
            MessageBox.Show("삭제할 전표가 선택되지 않았습니다.",
                "전표 선택 오류",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        btnDelete.Focus()
        ' The warning defaults to Cancel because deleted lines cannot be recovered and stock
        ' changes.
        If MessageBox.Show("전표번호 : " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" & vbCrLf & vbCrLf &
                            "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" & vbCrLf & vbCrLf &
                            "주 의 : 삭제시 물품재고의 변동있습니다!!!",
                            "경고: 삭제 확인",
                                MessageBoxButtons.OKCancel,
                                MessageBoxIcon.Exclamation,
                                MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            If DeleteSlip() Then
                SlipInit()
                ReloadDailyLIst()
                txtEmpName.Focus()
                MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.",
                       "오류",
                       MessageBoxButtons.OK,
                       MessageBoxIcon.Error)
            End If
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The first press while the day list is enlarged only shrinks it back to the saved height;
        ' the next press closes the form.
        If DayListHeightIsBig Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            Me.Close()
        End If
        Exit Sub
    End Sub
    Private Sub fm출고전표_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Closing is confirmed with Cancel as the default; answering Cancel keeps the form open.
        ' This also covers closing by btnExit.
        If MessageBox.Show(Me.Text & " 입력창을 닫으시겠습니까?",
                  "창 닫기 확인",
                       MessageBoxButtons.OKCancel,
                       MessageBoxIcon.Question,
                       MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            e.Cancel = False
            MyBase.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub fGridDayList_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles fGridDayList.Click
        ' Row 0 is the header, so only data rows load a slip.
        If fGridDayList.Row >= 1 Then
            ReloadSlipData(fGridDayList.Row)
        End If
    End Sub
    Private Sub dtSlipDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtSlipDate.ValueChanged
        ' Every date change, from the picker, the buttons or the shortcuts, ends here and reloads
        ' the list, which also reloads or clears the slip below it.
        ReloadDailyLIst()
    End Sub
    Private Sub btnPrevMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnPrevMonth.Click
        ' AddMonths keeps the day where possible and clamps it to the end of a shorter month. For
        ' example, the 31st minus one month becomes the 30th, 29th or 28th.
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub
    Private Sub btnPrevDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub
    Private Sub btnToDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnToDay.Click
        ' Now includes the time of day. Only the date part matters, because the list query and
        ' MakeSqlNew format the value down to the date.
        dtSlipDate.Value = Now
    End Sub
    Private Sub btnNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub
    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(1)
    End Sub
    ''' <summary>
    ''' Any cursor move in the day list first clears the slip area. It then loads the newly selected
    ''' row, but only when both the old and new ranges are valid. A column change inside the same
    ''' row also arrives here and reloads that slip, discarding unsaved grid edits.
    ''' </summary>
    Private Sub fGridDayList_AfterRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs) _
        Handles fGridDayList.AfterRowColChange
        Try
            SlipInit()
            If e.OldRange.IsValid Then
                If e.NewRange.IsValid Then
                    ReloadSlipData(e.NewRange.r1)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to the new-slip state. The grid is cut to its header row and given one
    ''' blank, numbered row. The header fields are cleared. An empty lblSlipCode makes the next save
    ''' an insert.
    ''' </summary>
    Private Sub SlipInit()
        fGrid.Rows.Count = 1
        fGrid.Rows.Add()
        GridNumbering(fGrid)
        lblSlipCode.Text = ""
        txtEmpName.Text = ""
        lblEmpID.Text = ""
        txtSlipMemo1.Text = ""
        txtEmpName.Enabled = True
    End Sub
    ''' <summary>
    ''' Fills the day list with the slips whose 출고일 equals sDate (formatted yyyy-MM-dd). The LEFT
    ''' JOIN keeps a slip even when its manager id has no matching row; in that case the name comes
    ''' back as DBNull. The list is emptied first, so old rows do not remain.
    ''' </summary>
    Private Sub LoadDayList(ByVal sDate As String)
        Dim SqlString As String = ""
        SqlString &= "SELECT                                           " & vbCrLf
        SqlString &= "     출고.[전표번호  ]        AS 전표번호        " & vbCrLf
        SqlString &= "    ,출고.[EMP_ID_FIELD]      AS 장비관리자코드  " & vbCrLf
        SqlString &= "    ,장비관리자.[EMP_NAME]    AS 장비관리자명    " & vbCrLf
        SqlString &= "    ,출고.[비고]              AS 비고            " & vbCrLf
        SqlString &= "FROM                                             " & vbCrLf
        SqlString &= "    [출고전표] AS 출고                           " & vbCrLf
        SqlString &= "    LEFT JOIN                                    " & vbCrLf
        SqlString &= "    [RF_EMP_INFO_FIELD]   AS 장비관리자          " & vbCrLf
        SqlString &= "    ON 출고.EMP_ID_FIELD = 장비관리자.EMP_ID     " & vbCrLf
        SqlString &= "WHERE                                            " & vbCrLf
        ' The date text goes into a quoted literal with single quotes doubled by SqlText.
        SqlString &= "    출고.출고일 = '" & SqlText(sDate) & "'                " & vbCrLf
        Try
            ' RunQrySelect returns 1 when the reader has rows and 0 when there are none. Both -1
            ' and any other code are reported as a failed search.
            Select Case RunQrySelect(SqlString, OleRdr)
                Case 0
                    fGridDayList.Rows.Count = 1
                Case 1
                    fGridDayList.Rows.Count = 1
                    Do While OleRdr.Read
                        ' Each record is appended as a new row. Rows.Count - 1 is then that row's
                        ' index, so the four columns are written into it.
                        fGridDayList.Rows.Add()
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "전표번호") = OleRdr.Item("전표번호")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "장비관리자코드") = OleRdr.Item("장비관리자코드")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "장비관리자명") = OleRdr.Item("장비관리자명")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "비고") = OleRdr.Item("비고")
                    Loop

                    GridNumbering(fGridDayList)
                    fGridDayList.AutoSizeCols()
                    ' Selects the first slip row once the list is filled.
                    fGridDayList.Row = 1
                Case -1
                    MessageBox.Show("출고전표 검색이 실패하였습니다.",
                                   "검색 실패",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                Case Else
                    MessageBox.Show("출고전표 검색이 실패하였습니다.",
                               "검색 실패",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            MessageBox.Show("출고전표 검색이 검색이 실패하였습니다.",
                           "검색 실패",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            ' The reader is closed on every path, and errors from closing are ignored. That leaves
            ' OleRdr free for the next query, which ReloadSlipDetail runs right after.
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub
    Private Sub fm출고전표_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                                Handles MyBase.Load
        ' Shows the slips for the picker's initial date and loads the first one.
        ReloadDailyLIst()
        fGridDayList.BringToFront()
        DayListHeightIsBig = False
        ' Saved after load, so later double-clicks and btnExit can restore this height.
        DayListHeight = gbDayList.Height
    End Sub

    ''' <summary>
    ''' Reloads the list for the picker's date. If it holds at least one slip, row 1 is loaded into
    ''' the editor; otherwise the form is cleared to a new slip. Errors are swallowed, so a failure
    ''' leaves whatever state was reached.
    ''' </summary>
    Private Sub ReloadDailyLIst()
        Try
            LoadDayList(Format(dtSlipDate.Value, "yyyy-MM-dd"))
            ' Column widths are refitted after each reload, because the contents change with the
            ' date.
            fGridDayList.AutoResize = True
            fGridDayList.AutoSizeCols()
            If fGridDayList.Rows.Count > 1 Then
                ReloadSlipData(1)
            Else
                SlipInit()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ignores empty text, which SlipInit produces, and repeats of the same number. LastSlipNo
    ''' therefore only changes when a different slip is shown.
    ''' </summary>
    Private Sub lblSlipCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles lblSlipCode.TextChanged
        If lblSlipCode.Text = "" Then Exit Sub
        If LastSlipNo = lblSlipCode.Text Then Exit Sub
        LastSlipNo = lblSlipCode.Text
    End Sub
    ''' <summary>
    ''' Always clears first. The header is then copied from the given day-list row, and the lines
    ''' are queried by that row's slip number. Any error is ignored, leaving a partly filled or
    ''' empty slip.
    ''' </summary>
    Private Sub ReloadSlipData(ByVal RowNum As Integer)
        SlipInit()
        Try
            ReloadSlipHeader(RowNum)
            ReloadSlipDetail(fGridDayList.Item(RowNum, "전표번호"))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the day-list row into the header controls. DBNull becomes "", which matters for the
    ''' manager name when the LEFT JOIN found no manager.
    ''' </summary>
    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)
        Try
            lblSlipCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "전표번호")),
                "",
                fGridDayList.Item(RowNum, "전표번호"))
            txtEmpName.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "장비관리자명")),
                "",
                fGridDayList.Item(RowNum, "장비관리자명"))
            lblEmpID.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "장비관리자코드")),
                "",
                fGridDayList.Item(RowNum, "장비관리자코드"))
            txtSlipMemo1.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "비고")),
                "",
                fGridDayList.Item(RowNum, "비고"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of one slip, ordered by SUBKEY. It expects the grid to hold exactly the one
    ''' blank row that SlipInit leaves, because each record is written into the last row and a fresh
    ''' blank row is then appended.
    ''' </summary>
    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
        Dim SqlString As String = ""
        SqlString &= "Select                                           " & vbCrLf
        SqlString &= "	     출고SUB.[SUBKEY]     As   [SUBKEY]         " & vbCrLf
        SqlString &= "		,출고SUB.[품목코드]   As   [품목코드]       " & vbCrLf
        SqlString &= "		,품목.[품목명]        As   [품목명]         " & vbCrLf
        SqlString &= "		,품목.[규격코드]      As   [규격코드]       " & vbCrLf
        ' 규격코드 L, M and S map to fixed labels. Any other code, including NULL when the item is
        ' missing from 품목, falls to the ELSE label.
        SqlString &= "		,CASE 품목.[규격코드]                       " & vbCrLf
        SqlString &= "	         WHEN 'L' THEN '대형'                   " & vbCrLf
        SqlString &= "	         WHEN 'M' THEN '중형'                   " & vbCrLf
        SqlString &= "	         WHEN 'S' THEN '소형'                   " & vbCrLf
        SqlString &= "	         ELSE          '기타'                   " & vbCrLf
        SqlString &= "	     END                  As   [규격]           " & vbCrLf
        SqlString &= "		,출고SUB.[출고수량]   As   [출고수량]       " & vbCrLf
        SqlString &= "	FROM                                            " & vbCrLf
        SqlString &= "		          출고전표SUB As 출고SUB            " & vbCrLf
        SqlString &= "	    LEFT JOIN 품목        As 품목               " & vbCrLf
        SqlString &= "	    On        출고SUB.품목코드 = 품목.품목코드  " & vbCrLf
        SqlString &= "	WHERE                                           " & vbCrLf
        SqlString &= "		출고SUB.전표번호 = '" & SqlText(SlipNo) & "'         " & vbCrLf
        SqlString &= "		ORDER BY                                    " & vbCrLf
        SqlString &= "		출고SUB.SUBKEY                              " & vbCrLf
        Try
            ' 0 means no lines and -1 means the query failed; both close the reader and leave the
            ' grid blank. Other unexpected codes jump to readerror, which closes it and reports
            ' the failure.
            Select Case RunQrySelect(SqlString, OleRdr)
                Case 0
                    OleRdr.Close()
                    Exit Try
                Case 1
                    GoTo ReadRows
                Case -1
                    OleRdr.Close()
                    MessageBox.Show("출고전표 검색이 실패하였습니다.",
                                           "검색 실패",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Error)
                    Exit Try
                Case Else
                    GoTo readerror
            End Select
ReadRows:
            ' For example, with two lines the grid starts as header plus blank row 1. The first
            ' record fills row 1 and adds row 2; the second fills row 2 and adds row 3. The slip
            ' ends with rows 1 and 2 filled and row 3 blank, ready for input.
            Do While OleRdr.Read
                fGrid.Item(fGrid.Rows.Count - 1, "SUBKEY") = OleRdr.Item("SUBKEY")
                fGrid.Item(fGrid.Rows.Count - 1, "품목코드") = OleRdr.Item("품목코드")
                fGrid.Item(fGrid.Rows.Count - 1, "품목명") = OleRdr.Item("품목명")
                fGrid.Item(fGrid.Rows.Count - 1, "규격") = OleRdr.Item("규격")
                fGrid.Item(fGrid.Rows.Count - 1, "출고수량") = OleRdr.Item("출고수량")
                fGrid.Rows.Add()
            Loop
            GridNumbering(fGrid)
            OleRdr.Close()
            Exit Try
readerror:
            OleRdr.Close()
            MessageBox.Show("출고전표 검색이 실패하였습니다.",
                                   "검색 실패",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("출고전표 검색이 실패하였습니다.",
                           "검색 실패",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one T-SQL batch. The batch computes the next slip number, inserts the header, inserts
    ''' one 출고전표SUB line per grid row that has a 품목코드, and ends with SELECT of the new number. Any
    ''' exception while building, such as non-numeric text reaching SqlNumber, returns "".
    ''' InputDataOK therefore has to pass before this runs.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim SQL As String = ""
        Dim SubSql As String = ""
        Try
            SubSql &= "-- 변수 선언 시작                                                                         " & vbCrLf
            SubSql &= "DECLARE @전표번호        NVARCHAR(10)                                                     " & vbCrLf
            SubSql &= "DECLARE @출고일          NVARCHAR(10)                                                     " & vbCrLf
            SubSql &= "DECLARE @장비관리자코드  INT                                                              " & vbCrLf
            SubSql &= "DECLARE @비고            NVARCHAR(100)                                                    " & vbCrLf
            SubSql &= "DECLARE @품목코드        INT                                                              " & vbCrLf
            SubSql &= "DECLARE @출고수량        INT                                                              " & vbCrLf
            SubSql &= "-- 변수 선언 끝                                                                           " & vbCrLf
            SubSql &= "SELECT                                                                                    " & vbCrLf
            ' The new number is the two-digit year and month of the slip date, followed by the
            ' last four digits of the highest number already used with that prefix, plus one. For
            ' example, prefix yyMM with highest number yyMM0012 concatenates to yyMM0012; adding 1
            ' converts it to a number, which becomes yyMM0013 when stored in the NVARCHAR
            ' variable.
            SubSql &= "    @전표번호 = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번              " & vbCrLf
            SubSql &= "FROM                                                                                      " & vbCrLf
            SubSql &= "(                                                                                        " & vbCrLf
            SubSql &= "	SELECT                                                                                  " & vbCrLf
            ' With no slip yet for that month, MAX returns NULL, ISNULL supplies '0000', and the
            ' first number becomes yyMM0001.
            SubSql &= "		ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번                              " & vbCrLf
            SubSql &= "	FROM                                                                                    " & vbCrLf
            SubSql &= "		(                                                                                   " & vbCrLf
            SubSql &= "		SELECT MAX([전표번호]) 최종전표번호                                                 " & vbCrLf
            SubSql &= "		FROM   [출고전표]                                                                   " & vbCrLf
            ' The range check compares strings, from the prefix followed by 0000 to the prefix
            ' followed by 9999.
            SubSql &= "		WHERE  [전표번호] >= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "0000'" & vbCrLf
            SubSql &= "		       AND                                                                                       " & vbCrLf
            SubSql &= "		       [전표번호] <= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "9999'" & vbCrLf
            SubSql &= "		) AS A                                                                              " & vbCrLf
            SubSql &= ") AS B;                                                                                  " & vbCrLf
            ' 출고일 stores only the date part of the picker value.
            SubSql &= "SET @출고일         = '" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "' -- 출고일         " & vbCrLf
            SubSql &= "SET @장비관리자코드 =  " & SqlNumber(lblEmpID.Text.Trim) & "                      -- 장비관리자     " & vbCrLf
            ' Single quotes in the memo are doubled, so the text stays inside its literal.
            SubSql &= "Set @비고           = '" & Replace(txtSlipMemo1.Text.Trim, "'", "''") & "'                 -- 전표 비고      " & vbCrLf
            SubSql &= " --새 전표 번호 만들기 끝...                                                          " & vbCrLf
            SubSql &= "INSERT INTO [출고전표]                                                                " & vbCrLf
            SubSql &= "(                                                                                     " & vbCrLf
            SubSql &= "	 [전표번호]                                                                          " & vbCrLf
            SubSql &= "	,[출고일]                                                                            " & vbCrLf
            SubSql &= "	,[EMP_ID_FIELD]                                                                      " & vbCrLf
            SubSql &= "	,[비고]                                                                              " & vbCrLf
            SubSql &= ")                                                                                     " & vbCrLf
            SubSql &= "    Values                                                                            " & vbCrLf
            SubSql &= "(                                                                                     " & vbCrLf
            SubSql &= "   @전표번호                                                                          " & vbCrLf
            SubSql &= ",  @출고일                                                                            " & vbCrLf
            SubSql &= ",  @장비관리자코드                                                                    " & vbCrLf
            SubSql &= ",  @비고                                                                              " & vbCrLf
            SubSql &= ");                                                                                    " & vbCrLf
            SubSql &= "    /* --================================================ */       " & vbCrLf

            ' Rows without 품목코드 are skipped, such as the trailing blank row. An empty quantity is
            ' written as 0, although InputDataOK has already rejected item rows with zero
            ' quantity.
            For i = 1 To fGrid.Rows.Count - 1
                If Not IsNothing(fGrid.Item(i, "품목코드")) Then
                    SubSql &= "SET @품목코드        =  " & SqlNumber(fGrid.Item(i, "품목코드")) & ";  " & vbCrLf
                    SubSql &= "SET @출고수량        =  " & SqlNumber(IIf(IsNothing(fGrid.Item(i, "출고수량")), 0, fGrid.Item(i, "출고수량"))) & ";        " & vbCrLf
                    SubSql &= "INSERT INTO [출고전표SUB]                                            " & vbCrLf
                    SubSql &= "    (                                                          " & vbCrLf
                    ' SUBKEY is not listed, so the database assigns it, as the inline comment
                    ' says.
                    SubSql &= "     [전표번호]      -- SUBKEY 는 자동 생성                    " & vbCrLf
                    SubSql &= "    ,[품목코드]                                                " & vbCrLf
                    SubSql &= "    ,[출고수량]                                                " & vbCrLf
                    SubSql &= "    )                                                          " & vbCrLf
                    SubSql &= "    VALUES                                                     " & vbCrLf
                    SubSql &= "    (                                                          " & vbCrLf
                    SubSql &= "        @전표번호                                              " & vbCrLf
                    SubSql &= "     ,  @품목코드                                              " & vbCrLf
                    SubSql &= "     ,  @출고수량                                              " & vbCrLf
                    SubSql &= "    );                                                         " & vbCrLf
                End If
            Next
            ' The final SELECT returns the slip number as the batch's result.
            SubSql &= "SELECT @전표번호;                                           " & vbCrLf
            SQL = SubSql
        Catch ex As Exception
            SQL = ""
        End Try
        Return SQL
    End Function
    ''' <summary>
    ''' Builds a batch that deletes every 출고전표SUB line of the slip one at a time through a cursor
    ''' keyed by 전표번호 and SUBKEY, and then deletes the 출고전표 header. Each row is deleted separately
    ''' so the stock trigger mentioned in the batch fires per line. The batch ends by selecting the
    ''' slip number.
    ''' </summary>
    Private Function MakeSqlDelete() As String
        Dim SQL As String = ""
        Dim SubSql As String = ""
        Try
            SubSql &= "-- 변수 선언 시작                                                                         " & vbCrLf
            SubSql &= "DECLARE @전표번호        nvarchar(10)                                                     " & vbCrLf
            SubSql &= "DECLARE @SUBKEY          int                                                              " & vbCrLf
            SubSql &= "DECLARE @품목코드        NVARCHAR(50)                                                     " & vbCrLf
            SubSql &= "DECLARE @출고수량        INT                                                              " & vbCrLf
            SubSql &= "DECLARE @비고            NVARCHAR(100)                                                    " & vbCrLf
            SubSql &= "-- 변수 선언 끝                                                                           " & vbCrLf
            ' The slip number comes from lblSlipCode. btnDelete_Click refuses to reach this point
            ' while it is empty.
            SubSql &= "SET @전표번호   =   '" & SqlText(lblSlipCode.Text.Trim) & "'                                       " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbCrLf
            SubSql &= "-- 커서 선언 및 사용테이블 정의                                                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "DECLARE Cur CURSOR FOR                                                                    " & vbCrLf
            SubSql &= "SELECT SD.[전표번호] , SD.SUBKEY FROM [출고전표SUB] as SD                                 " & vbCrLf
            SubSql &= "WHERE  SD.[전표번호] = @전표번호;                                                         " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "OPEN Cur;                                       -- 커서 오픈                              " & vbCrLf
            SubSql &= "FETCH NEXT FROM Cur INTO @전표번호, @SUBKEY;    -- 최초 레코드 한개 읽어 오기             " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "WHILE @@FETCH_STATUS = 0                                                                  " & vbCrLf
            SubSql &= "BEGIN                                                                                     " & vbCrLf
            SubSql &= "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbCrLf
            ' Each pass deletes exactly the row just fetched. FETCH writes the same slip number
            ' back into @전표번호, so the later header delete still matches.
            SubSql &= "    DELETE FROM [출고전표SUB]  WHERE [전표번호] = @전표번호 AND [SUBKEY] = @SUBKEY        " & vbCrLf
            SubSql &= "	FETCH NEXT FROM Cur	INTO @전표번호, @SUBKEY;    -- 다음 레코드 한개 읽어 오기            " & vbCrLf
            SubSql &= "END                                                                                       " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "CLOSE Cur;                                                                                " & vbCrLf
            SubSql &= "DEALLOCATE Cur;                                                                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 커서 닫고 메모리 해제                                                                  " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbCrLf
            SubSql &= "-- 매입마스터 테이블에서 삭제 처리 쿼리                                                   " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            ' The header goes last, after all of its lines are gone.
            SubSql &= "DELETE FROM [출고전표]  WHERE [전표번호] = @전표번호                                      " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "PRINT @전표번호 + ' 매입 전표 삭제됨..'                                                     " & vbCrLf
            SubSql &= "---------------삭제 끝 - 삭제 쿼리 끝...     --------------------------                   " & vbCrLf
            SubSql &= "SELECT @전표번호;                                           " & vbCrLf
            SQL = SubSql
        Catch ex As Exception
            SQL = ""
        End Try
        Return SQL
    End Function
    ''' <summary>
    ''' Builds a batch that updates the header's manager and memo and leaves 전표번호 and 출고일 unchanged.
    ''' It then removes all existing lines through the same per-row cursor as MakeSqlDelete and
    ''' reinserts one line for each grid row with a 품목코드. The grid thus becomes the complete new
    ''' line set, and every line gets a new SUBKEY.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim SQL As String = ""
        Dim SubSql As String = ""
        Try
            SubSql = ""
            SubSql &= "-- 변수 선언 시작                                                                         " & vbCrLf
            SubSql &= "DECLARE @전표번호        NVARCHAR(10)                                                  " & vbCrLf
            SubSql &= "DECLARE @품목코드        INT                                                            " & vbCrLf
            SubSql &= "DECLARE @출고수량        INT                                                              " & vbCrLf
            SubSql &= "DECLARE @비고            NVARCHAR(100)                                                    " & vbCrLf
            SubSql &= "DECLARE @SUBKEY     int                                                                   " & vbCrLf
            SubSql &= "-- 변수 선언 끝                                                                           " & vbCrLf

            SubSql &= "SET @전표번호     = '" & SqlText(lblSlipCode.Text.Trim) & "'                                     " & vbCrLf
            SubSql &= "-- 전표 번호 만들기 끝...                                                                 " & vbCrLf
            SubSql &= "UPDATE [출고전표]                                                                         " & vbCrLf
            SubSql &= "SET                                                                                       " & vbCrLf
            ' SqlNumber throws on a non-numeric manager id. The catch then returns "", and
            ' SaveSlip still passes that to RunQryInsert.
            SubSql &= "	 [EMP_ID_FIELD] =  " & SqlNumber(lblEmpID.Text.Trim) & "                         -- 장비관리자코드  " & vbCrLf
            SubSql &= "	,[비고]         = '" & Replace(txtSlipMemo1.Text.Trim, "'", "''") & "'                    -- 전표 비고       " & vbCrLf
            SubSql &= "WHERE                                                                                     " & vbCrLf
            SubSql &= "    [전표번호] = @전표번호                                                                " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 변수 선언 끝                                                                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 커서 선언 및 사용테이블 정의                                                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "DECLARE Cur CURSOR FOR                                                                    " & vbCrLf
            SubSql &= "SELECT SD.[전표번호] , SD.SUBKEY FROM [출고전표SUB] as SD                                 " & vbCrLf
            SubSql &= "WHERE  SD.[전표번호] = @전표번호;                                                         " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "OPEN Cur;                                       -- 커서 오픈                              " & vbCrLf
            SubSql &= "FETCH NEXT FROM Cur INTO @전표번호, @SUBKEY;    -- 최초 레코드 한개 읽어 오기             " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "WHILE @@FETCH_STATUS = 0                                                                  " & vbCrLf
            SubSql &= "BEGIN                                                                                     " & vbCrLf
            SubSql &= "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbCrLf
            SubSql &= "    DELETE FROM [출고전표SUB]  WHERE [전표번호] = @전표번호 AND [SUBKEY] = @SUBKEY        " & vbCrLf
            SubSql &= "	FETCH NEXT FROM Cur	INTO @전표번호, @SUBKEY;   -- 다음 레코드 한개 읽어 오기            " & vbCrLf
            SubSql &= "END                                                                                       " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "CLOSE Cur;                                                                                " & vbCrLf
            SubSql &= "DEALLOCATE Cur;                                                                           " & vbCrLf
            SubSql &= "-----------------------------------------------------------------------                   " & vbCrLf
            SubSql &= "-- 커서 닫고 메모리 해제                                                                  " & vbCrLf
            SubSql &= "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbCrLf

            ' Row selection and the 0 default for an empty quantity match MakeSqlNew, so a new
            ' save and an update write lines the same way.
            For i = 1 To fGrid.Rows.Count - 1
                If Not IsNothing(fGrid.Item(i, "품목코드")) Then
                    SubSql &= "SET @품목코드         =  '" & SqlNumber(fGrid.Item(i, "품목코드")) & "';  " & vbCrLf
                    SubSql &= "SET @출고수량        =  " & SqlNumber(IIf(IsNothing(fGrid.Item(i, "출고수량")), 0, fGrid.Item(i, "출고수량"))) & ";        " & vbCrLf
                    SubSql &= "INSERT INTO [출고전표SUB]                                  " & vbCrLf
                    SubSql &= "    (                                                      " & vbCrLf
                    SubSql &= "     [전표번호]                                           " & vbCrLf
                    SubSql &= "    ,품목코드                                              " & vbCrLf
                    SubSql &= "    ,출고수량                                             " & vbCrLf
                    SubSql &= "    )                                                      " & vbCrLf
                    SubSql &= "    VALUES                                                 " & vbCrLf
                    SubSql &= "    (                                                      " & vbCrLf
                    SubSql &= "        @전표번호                                         " & vbCrLf
                    SubSql &= "     ,  @품목코드                                          " & vbCrLf
                    SubSql &= "     ,  @출고수량                                         " & vbCrLf
                    SubSql &= "    );                                                     " & vbCrLf
                End If
            Next
            ' Returns the unchanged slip number as the batch result, matching what MakeSqlNew
            ' returns.
            SubSql &= "SELECT @전표번호;                                           " & vbCrLf
            SQL = SubSql
        Catch ex As Exception
            SQL = ""
        End Try
        Return SQL
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a T-SQL string literal. For example, a'b
    ''' becomes a''b.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Converts through Decimal and formats with the invariant culture, so the decimal separator is
    ''' always a period. For example, 2.5 becomes "2.5" and "7" becomes "7". Text that is not a
    ''' number, such as "", makes Convert.ToDecimal throw; the SQL builders catch that.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub fGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                   Handles fGrid.Enter
        ' Entering the grid puts the cursor on the first data row, never on the header.
        If fGrid.Row < 1 Then
            fGrid.Row = 1
        End If
        ' Columns left of 품목명 are skipped on entry, so typing starts in the item name.
        If fGrid.Col < fGrid.Cols("품목명").Index Then fGrid.Col = fGrid.Cols("품목명").Index
    End Sub

    Private Sub txtEmpName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtSlipMemo1.LostFocus, txtEmpName.LostFocus
        txtBoxLostFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps the cursor off columns that cannot be edited. Moving right onto a non-editable column
    ''' steps one further right. Moving left to column 1 or lower steps back right. Moving left onto
    ''' a non-editable or hidden column steps one further left. Each assignment moves the cursor
    ''' again, so a run of such columns is passed one column at a time.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As Object,
        ByVal e As RangeEventArgs) Handles fGrid.AfterRowColChange

        If e.NewRange.c1 > e.OldRange.c1 Then
            If Not fGrid.Cols(e.NewRange.c1).AllowEditing Then
                fGrid.Col = e.NewRange.c1 + 1
                Exit Sub
            End If
            Exit Sub
        End If
        If e.NewRange.c1 < e.OldRange.c1 Then
            ' 편집가능하지 않으면 다음칸으로 전진..
            If e.NewRange.c1 <= 1 Then
                fGrid.Col = e.NewRange.c1 + 1
                Exit Sub
            End If
            If (Not fGrid.Cols(e.NewRange.c1).AllowEditing) Or Not fGrid.Cols(e.NewRange.c1).Visible Then
                fGrid.Col = e.NewRange.c1 - 1
                Exit Sub
            End If
        End If
    End Sub

    Private Sub gbDayList_DoubleClick(sender As Object, e As EventArgs) Handles gbDayList.DoubleClick
        If Not DayListHeightIsBig Then
            ' The list grows to 70 percent of the form height. For example, a form 800 pixels high
            ' gives 560. Double-clicking again restores the height saved at load.
            gbDayList.Height = Me.Height * 0.7
            DayListHeightIsBig = True
        Else
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        End If

    End Sub

    Private Sub fGrid_EnterCell(sender As Object, e As EventArgs) Handles fGrid.EnterCell
        ' Each cell entry switches input to Hangul, so typing an item name needs no manual IME
        ' toggle.
        If fGrid.ImeMode <> Windows.Forms.ImeMode.Hangul Then fGrid.ImeMode = Windows.Forms.ImeMode.Hangul
    End Sub

    ''' <summary>
    ''' Opens the manager search dialog with the current text. On a hit it sets lblEmpID, and it
    ''' rewrites the name only when it differs. An empty result leaves both fields unchanged, unlike
    ''' txtEmpName_Validating, which restores or clears them.
    ''' </summary>
    Private Sub lbl장비관리자검색_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl장비관리자검색.Click
        ' Both the outgoing and incoming globals are reset, so neither an earlier search term nor
        ' an earlier result leaks into this dialog call.
        InitSendValue()
        InitReciveValue()
        Try
            SendValue1 = txtEmpName.Text.Trim
            fm장비관리자검색.ShowDialog()
            If ReciveValue1 <> "" Then
                lblEmpID.Text = ReciveValue1
                If txtEmpName.Text = ReciveValue2 Then
                    ' 인풋박스와 검색결과가 같다면 다시 검색해도 결과는 같기때문에 재검색 할 필요 없음.
                    Exit Try
                End If
                txtEmpName.Text = ReciveValue2
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
