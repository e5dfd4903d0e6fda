' Edits stock-receipt slips: a header (supplier code and name, memo, slip date) and a C1FlexGrid
' of item lines, next to a second grid listing the slips for the chosen date. Changing the date
' reloads that list and loads its first slip into the editor; moving in the list loads the header
' from the list row and the lines from the database. Saving checks the input with InputDataOK,
' then builds one T-SQL batch and runs it. An insert or an update is chosen by whether lblSlipCode
' holds a slip number. Deleting builds a batch that removes each line and then the header.
' Supplier and item lookups exchange data through the shared SendValue1 and ReciveValue fields,
' which are cleared before each lookup and read after it.
Imports C1.Win.C1FlexGrid

Public Class fm입고전표

    Private tmpGdsKey As String = ""
    ''' <summary>
    ''' Text of the cell or textbox when editing began. It is shared by the grid and both textboxes,
    ''' so the Enter or StartEdit that ran last decides what ValidateEdit restores and what
    ''' Validating compares against.
    ''' </summary>
    Private StartEditValue As String = ""

    ''' <summary>
    ''' True while the day list is expanded by a double-click. DayListHeight keeps the normal height
    ''' captured at Load, so both the double-click toggle and btnExit can restore it.
    ''' </summary>
    Private DayListHeightIsBig As Boolean = False
    Private DayListHeight As Integer

    ''' <summary>
    ''' Returns True only when a supplier code is set, no row has a quantity without an item, no
    ''' item row has a zero quantity, and at least one row is complete. Each Exit Function leaves
    ''' the result at the Boolean default of False, so every failed check blocks the save after
    ''' showing its message.
    ''' </summary>
    Private Function InputDataOK() As Boolean
        Dim DetailBuyDataOK As Boolean = False
        Dim tmpRetBool As Boolean = False
        Dim i As Integer

        ' The trimmed values are written back to the controls, so a code made only of spaces
        ' counts as empty here. The SQL builders see the same values.
        lblClientCode.Text = Trim(lblClientCode.Text)
        txtSlipMemo1.Text = Trim(txtSlipMemo1.Text)

        If lblClientCode.Text = "" Then
            MessageBox.Show("거래처가 선택되지 않았습니다.")
            txtClientName.Focus()
            Exit Function
        End If

        Try
            ' Two rows means the header plus the single blank row that SlipInit leaves. If that
            ' row has no item, the slip is empty. The surrounding Try swallows indexing errors,
            ' and the loop below still catches an empty grid.
            If fGrid.Rows.Count = 2 And IsNothing(fGrid(1, "품목코드")) = True Then
                MessageBox.Show("거래내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbNewLine & vbNewLine &
                                "품목을 선택하지 않고 전표를 저장할 수 없습니다.",
                                "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
        Catch ex As Exception

        End Try


        ' Starts at 1 because row 0 is the header row.
        For i = 1 To fGrid.Rows.Count - 1
            With fGrid
                If IsNothing(.Item(i, "품목코드")) = True Then
                    ' The cell is an Object, so this is a late-bound comparison in which an empty
                    ' cell counts as zero. A row therefore fails here only if it has a real
                    ' non-zero quantity but no item code.
                    If .Item(i, "입고수량") <> 0 Then
                        MessageBox.Show("거래내역이 없습니다. 품목을 선택하세요." & vbNewLine & vbNewLine &
                                        "품목을 선택하지 않고 수량만 처리 할 수 없습니다.",
                                        "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    Else
                        ' Fully blank rows, such as the trailing row added by Enter navigation,
                        ' are ignored rather than rejected.
                        Continue For
                    End If
                End If
                ' An item row whose quantity is empty or 0 blocks the whole save. Lines with no
                ' quantity are never written.
                If .Item(i, "입고수량") = 0 Then
                    MessageBox.Show("수량이 지정되지 않았습니다." & vbNewLine & vbNewLine &
                                    "품목 수량 지정없이 전표를 발행 하실 수 없습니다.",
                                    "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
                ' Set only after a row passes both checks, so it records that at least one
                ' complete line exists.
                tmpRetBool = True

            End With
        Next
        'Checking Error
        If tmpRetBool = False Then
            ' Reached when every row was skipped as blank, for example when items were removed but
            ' the extra empty rows stayed.
            MessageBox.Show("거래내역이 없습니다. 최소 한개 이상의 품목을 선택하세요." & vbNewLine & vbNewLine &
                            "품목을 선택하지 않고 전표를 저장할 수 없습니다.",
                            "내역 에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        Else
            DetailBuyDataOK = True
        End If

        InputDataOK = DetailBuyDataOK
    End Function

    ''' <summary>
    ''' Runs the MakeSqlDelete batch through RunQryInsert. A return of 0 means success. -1 gives
    ''' False with no message here, any other value shows a generic stop message, and an exception
    ''' shows its text. Each failure path returns False.
    ''' </summary>
    Private Function DeleteSlip() As Boolean
        Dim SqlStr As String = ""
        Dim bRet As Boolean = False
        Dim Ret As Integer
        SqlStr = MakeSqlDelete()

        Try
            Ret = RunQryInsert(SqlStr)
            If Ret <> -1 Then
                If Ret = 0 Then
                    bRet = True
                Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        DeleteSlip = bRet
    End Function

    ''' <summary>
    ''' Picks the SQL builder from the save type and runs the batch, reading the return code the
    ''' same way as DeleteSlip. With no Case Else, any other enum value leaves SqlStr empty.
    ''' </summary>
    Private Function SaveSlip(ByVal st As EnumSaveType) As Boolean
        Dim SqlStr As String = ""
        Dim Ret As Integer
        Dim bRet As Boolean = False

        Select Case st
            Case EnumSaveType.TypeNewSave
                SqlStr = MakeSqlNew()

            Case EnumSaveType.TypeUpdateSave

                SqlStr = MakeSqlUpdate()
        End Select

        ' The batch is already built before the prompt, so cancelling simply discards it and
        ' returns False. The caller then keeps the form as it is.
        If st = EnumSaveType.TypeUpdateSave Then
            ' Button2 (Cancel) is the default, so pressing Enter on the prompt does not overwrite
            ' a stored slip.
            If MessageBox.Show("현재 전표를 수정 저장하시겠습니까?" & vbNewLine & vbNewLine & "수정사항은 복구되지 않습니다." _
                               , "업데이트 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Function
            End If
        End If
        Try
            Ret = RunQryInsert(SqlStr)
            If Ret <> -1 Then
                If Ret = 0 Then
                    bRet = True
                Else
                    MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        SaveSlip = bRet
        Exit Function
    End Function

    ''' <summary>
    ''' One handler serves both textboxes and passes the sender to the shared focus-colour helper.
    ''' The LostFocus handler below does the reverse.
    ''' </summary>
    Private Sub txtClientName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientName.GotFocus, txtSlipMemo1.GotFocus
        txtBoxGotFocusColor(sender, e)
    End Sub

    Private Sub txtClientName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                       Handles txtClientName.KeyPress, dtSlipDate.KeyPress
        ' Enter is consumed with e.Handled so it inserts nothing. From the supplier name it jumps
        ' straight to the item-name column of the grid; from the date picker it moves to the next
        ' control in tab order.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            ' The controls are told apart by their Name string, so renaming txtClientName would
            ' send it down the tab-order branch instead.
            If CType(sender, System.Windows.Forms.Control).Name = "txtClientName" Then
                fGrid.Focus()
                fGrid.Col = fGrid.Cols("품목명").Index
            Else
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Grid keyboard handling outside the cell editor. Enter moves right, wraps to the next row or
    ''' adds one, and Delete removes the selected rows after a confirmation. Any other key turns
    ''' editing back on.
    ''' </summary>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fGrid.KeyDown
        Dim iResult As Integer

        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Try
                    ' The Enter logic relies on the grid throwing IndexOutOfRangeException when
                    ' Col goes past the last column. That exception is the signal to wrap to the
                    ' next line.
                    fGrid.Col = fGrid.Col + 1
                Catch ex As IndexOutOfRangeException
                    ' A row without an item code does not advance. The cursor returns to that
                    ' row's item-name column so the line is finished before a new one starts.
                    If IsNothing(fGrid.Item(fGrid.Row, "품목코드")) = True Then
                        fGrid.Col = fGrid.Cols("품목명").Index
                        Exit Sub
                    Else
                        Try
                            fGrid.Row = fGrid.Row + 1
                        Catch einner As IndexOutOfRangeException
                            ' Moving below the last row throws too, and that becomes the cue to
                            ' append a fresh row and renumber the grid.
                            fGrid.Rows.Add()
                            fGrid.Row = fGrid.Rows.Count - 1

                            GridNumbering(fGrid)
                        End Try

                        fGrid.Col = fGrid.Cols("품목명").Index
                    End If
                Catch ex As Exception

                End Try
            Case Keys.Delete
                ' Cancel is the default button, so a stray Delete followed by Enter removes
                ' nothing.
                iResult = MessageBox.Show("현재 선택된 줄을 삭제 하시겠습니까?", "선택줄 삭제확인", _
                                                MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If iResult = Windows.Forms.DialogResult.OK Then
                    If fGrid.Selection.r1 = fGrid.Selection.r2 Then
                        fGrid.Rows.Remove(fGrid.Row)
                    Else
                        ' The count is r2 - r1 + 1. For example, with r1 = 2 and r2 = 4 this gives
                        ' 4 - (2 - 1) = 3 rows removed.
                        fGrid.Rows.RemoveRange(fGrid.Selection.r1, fGrid.Selection.r2 - (fGrid.Selection.r1 - 1))
                    End If
                    ' Deleting every data row would leave only the header. The grid is put back to
                    ' header plus one initialized row, which InputDataOK and SlipInit both expect.
                    If fGrid.Rows.Count < 2 Then
                        fGrid.Rows.Count = 2
                        InitSlipGridRow(fGrid, fGrid.Rows.Count - 1)

                    End If

                    GridNumbering(fGrid)
                    e.Handled = True
                    fGrid.Col = fGrid.Cols("품목명").Index
                    Exit Sub
                End If
            Case Else
                ' Any other key turns editing back on, so typing starts a cell edit.
                fGrid.AllowEditing = True
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Enter while the cell editor is open. On the last column it either appends a row (when on the
    ''' last row) or moves down one row, then returns to the item-name column. Enter on other
    ''' columns is left to the grid.
    ''' </summary>
    Private Sub fGrid_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fGrid.KeyDownEdit

        Select Case e.KeyCode
            Case Keys.Enter
                If fGrid.Row = fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    fGrid.Rows.Add()
                    fGrid.Row = fGrid.Rows.Count - 1
                    GridNumbering(fGrid)
                    ' Scrolls so the new current row sits at the top of the visible area.
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품목명").Index
                    Exit Sub
                ElseIf fGrid.Row < fGrid.Rows.Count - 1 And fGrid.Col = fGrid.Cols.Count - 1 Then
                    fGrid.Row = fGrid.Row + 1
                    fGrid.TopRow = fGrid.Row
                    fGrid.Col = fGrid.Cols("품목명").Index
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Only the item-name column is validated. The typed text is resolved to an item through a
    ''' lookup, and the code, spec and name are written into the row. A cancelled lookup restores
    ''' the previous text.
    ''' </summary>
    Private Sub fGrid_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fGrid.ValidateEdit

        ' A supplier must be chosen first because its code is passed to the item lookup. The edit
        ' is cancelled, the editor is blanked, and focus goes to the supplier box.
        If e.Col = fGrid.Cols("품목명").Index And lblClientCode.Text.Trim = "" Then
            MessageBox.Show("작업할 거래처를 먼저 선택하세요.", "거래처 선택오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            fGrid.Editor.Text = ""
            txtClientName.Focus()
            Exit Sub
        End If

        If e.Col = fGrid.Cols("품목명").Index Then
            ' If the text is unchanged, no lookup runs, so leaving an untouched cell does not
            ' reopen the search.
            If fGrid.Editor.Text.Equals(fGrid.Item(e.Row, e.Col)) Then
                Exit Sub
            End If


            ' Clears the shared result fields so a result left over from an earlier lookup is not
            ' mistaken for a match.
            InitReciveValue()

            ' The helper gets the starting text and the supplier code. Its result is read back
            ' from ReciveValue1 (item code), ReciveValue2 (name) and ReciveValue4 (spec).
            Call mFindGdsValidateEdit(sender, e, fGrid, StartEditValue, lblClientCode.Text)

            ' An empty item code means nothing was chosen. The editor goes back to the text from
            ' StartEdit and the edit is cancelled, so the row keeps its old item.
            If ReciveValue1 = "" Then
                fGrid.Editor.Text = StartEditValue
                e.Cancel = True
                Exit Sub
            End If
            ' The row is reset before the new item is written, so values from a previously chosen
            ' item do not carry over to the new one.
            InitSlipGridRow(fGrid, e.Row)

            fGrid.Item(fGrid.Row, "품목코드") = ReciveValue1
            fGrid.Item(fGrid.Row, "규격") = ReciveValue4
            ' The name goes into the editor rather than the cell, because the grid writes the
            ' editor text into the cell once validation ends. A direct write to the cell would be
            ' replaced.
            fGrid.Editor.Text = Trim(ReciveValue2)
        End If

    End Sub

    ''' <summary>
    ''' Records the text on entry so Validating can tell whether the supplier name actually changed.
    ''' </summary>
    Private Sub txtClientName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.Enter, txtSlipMemo1.Enter
        StartEditValue = CType(sender, System.Windows.Forms.TextBox).Text
    End Sub
    Private Sub fGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fGrid.StartEdit
        ' Convert.ToString turns an empty cell into "", so the later string comparisons and the
        ' restore in ValidateEdit never deal with Nothing.
        StartEditValue = Convert.ToString(fGrid(e.Row, e.Col))
    End Sub

    ''' <summary>
    ''' Acts only for the supplier box and only when its text differs from the text at entry.
    ''' Clearing the name resets the whole slip. Otherwise the supplier search dialog opens, seeded
    ''' with the typed text.
    ''' </summary>
    Private Sub txtClientName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientName.Validating, txtSlipMemo1.Validating
        Dim objName As String = ""

        objName = CType(sender, System.Windows.Forms.Control).Name

        If objName = "txtClientName" Then

            If StartEditValue <> txtClientName.Text.Trim Then
                If txtClientName.Text.Trim = "" Then

                    ' SlipInit clears the grid lines and the slip number too, so blanking the
                    ' supplier name starts a new slip.
                    SlipInit()
                Else
                    InitReciveValue()

                    Try
                        SendValue1 = txtClientName.Text.Trim
                        fm매입처검색.ShowDialog()

                        ' The dialog was closed without a pick. The old name comes back. On a new
                        ' slip, one with no slip number yet, the name and code are both cleared so
                        ' they cannot disagree.
                        If ReciveValue1 = "" Then
                            txtClientName.Text = StartEditValue
                            If lblSlipCode.Text = "" Then
                                txtClientName.Text = ""
                                lblClientCode.Text = ""
                            End If
                        Else
                            txtClientName.Text = ReciveValue2
                            lblClientCode.Text = ReciveValue1
                        End If

                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Form-level shortcuts: F3 new, F5 save and F9 delete (each only while its button is enabled),
    ''' F11 to load the selected day-list row, and Alt with arrows or Home to move the slip date.
    ''' </summary>
    Private Sub fm입고전표_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                btnNew_Click(sender, e)
            Case Keys.F5
                If btnSave.Enabled Then
                    btnSave_Click(sender, e)
                End If
            Case Keys.F9
                If btnDelete.Enabled Then
                    btnDelete_Click(sender, e)
                End If
            Case Keys.F11
                fGridDayList.Focus()
                fGridDayList_Click(sender, e)
            ' True converts to -1, a mask of all bits, so Keys.Left And e.Alt equals Keys.Left
            ' only while Alt is held. Otherwise it equals Keys.None, and a plain Left arrow falls
            ' through to Case Else.
            Case Keys.Left And e.Alt
                e.Handled = True
                fGridDayList.Focus()
                ' Focus moves to the day list first, so any pending edit in the grid or textboxes
                ' is validated before the date change reloads the form.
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
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Clears the slip to an empty new one and puts the cursor on the supplier name.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        SlipInit()
        txtClientName.Focus()
    End Sub

    ''' <summary>
    ''' Validates, then saves as an update when a slip number is loaded or as an insert when there
    ''' is none. After a successful save the day list is reloaded and the editor is cleared for the
    ''' next slip.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If Not InputDataOK() Then
            Exit Sub
        End If
        btnSave.Focus()

        If lblSlipCode.Text.Trim <> "" Then
            If SaveSlip(EnumSaveType.TypeUpdateSave) Then
                ReloadDailyLIst()
                ' ReloadDailyLIst has just loaded the day's first slip. SlipInit then clears it,
                ' so after a save the form is ready for a new entry rather than showing a stored
                ' slip.
                SlipInit()
                txtClientName.Focus()
            End If
        Else
            If SaveSlip(EnumSaveType.TypeNewSave) Then
                ReloadDailyLIst()
                SlipInit()
                txtClientName.Focus()
            End If
        End If

        Exit Sub
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only a slip loaded from the day list has a slip number. A new slip that has not been
        ' saved yet cannot be deleted.
        If lblSlipCode.Text = "" Then
            MessageBox.Show("삭제할 전표가 선택되지 않았습니다.", "전표 선택 오류",
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        btnDelete.Focus()
        ' Cancel is the default button, and the message warns that deletion cannot be undone and
        ' changes stock.
        If MessageBox.Show("전표번호 : " & lblSlipCode.Text & " 를 삭제 하시겠습니까?" & vbNewLine & vbNewLine &
                           "주 의 : 삭제 후에는 복구 되지 않습니다.!!!" & vbNewLine & vbNewLine &
                           "주 의 : 삭제시 물품재고의 변동있습니다!!!",
                           "경고: 삭제 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            If DeleteSlip() Then
                ' Here the order is clear first, then reload, so after a delete the form shows the
                ' day's first remaining slip, or a blank slip if none remain.
                SlipInit()
                ReloadDailyLIst()
                txtClientName.Focus()
                MessageBox.Show("삭제가 성공하였습니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("삭제가 실패하였습니다. 관리자에게 문의하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
    End Sub

    ''' <summary>
    ''' While the day list is expanded, the first press only shrinks it back. The next press closes
    ''' the form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        If DayListHeightIsBig Then
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        Else
            Me.Close()
        End If

        Exit Sub
    End Sub

    Private Sub fm입고전표_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel is the default button. Choosing OK lets the close continue; Cancel sets e.Cancel
        ' and keeps the form open.
        If MessageBox.Show(Me.Text & " 입력창을 닫으시겠습니까?", "창 닫기 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            e.Cancel = False
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub fGridDayList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fGridDayList.Click
        ' Row is below 1 for a click on the header or when no row is selected. Nothing is loaded
        ' then.
        If fGridDayList.Row < 1 Then
            Exit Sub
        End If
        ReloadSlipData(fGridDayList.Row)
    End Sub

    ''' <summary>
    ''' Every date change reloads the list, including changes from the navigation buttons and Alt
    ''' shortcuts, and that reload replaces whatever slip was being edited.
    ''' </summary>
    Private Sub dtSlipDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSlipDate.ValueChanged
        ReloadDailyLIst()
    End Sub

    Private Sub btnPrevMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevMonth.Click
        ' AddMonths clamps the day. For example, the 31st moved back one month into a 30-day month
        ' becomes the 30th.
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(-1)
    End Sub

    Private Sub btnPrevDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(-1)
    End Sub

    Private Sub btnToDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToDay.Click
        ' Now() also carries the current time. The list query uses only the date part, through the
        ' yyyy-MM-dd format.
        dtSlipDate.Value = Now()
    End Sub

    Private Sub btnNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDay.Click
        dtSlipDate.Value = dtSlipDate.Value.AddDays(1)
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        dtSlipDate.Value = dtSlipDate.Value.AddMonths(1)
    End Sub

    ''' <summary>
    ''' Any row change in the day list clears the editor. A slip is loaded only when both the old
    ''' and the new range are valid, so the first selection after a refill loads nothing. Errors are
    ''' swallowed and leave the editor blank.
    ''' </summary>
    Private Sub fGridDayList_AfterRowColChange(ByVal sender As Object, _
                                                ByVal e As RangeEventArgs) Handles fGridDayList.AfterRowColChange
        Try
            SlipInit()

            If Not e.OldRange.IsValid Then
            ElseIf Not e.NewRange.IsValid Then
            Else
                ReloadSlipData(e.NewRange.r1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets the editor to a new, unsaved slip. The grid keeps only its header, one blank row is
    ''' added and numbered, and the header fields are cleared. The slip date is left as it is.
    ''' </summary>
    Private Sub SlipInit()
        'TextBox(s)
        fGrid.Rows.Count = 1
        fGrid.Rows.Add()
        GridNumbering(fGrid)
        lblSlipCode.Text = ""

        txtClientName.Text = ""
        lblClientCode.Text = ""
        txtSlipMemo1.Text = ""
        txtClientName.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the day list with the slips whose receipt date equals sDate, which is given in
    ''' yyyy-MM-dd form. The LEFT JOIN keeps slips whose supplier code matches no supplier; their
    ''' name arrives as DBNull.
    ''' </summary>
    Private Sub LoadDayList(ByVal sDate As String)
        Dim SqlStr As String = ""

        SqlStr += "SELECT                                           " & vbNewLine
        SqlStr += "     입고.[전표번호  ]        AS 전표번호          " & vbNewLine
        SqlStr += "    ,입고.[매입처코드]        AS 매입처코드        " & vbNewLine
        SqlStr += "    ,매입처.[매입처명]        AS 매입처명          " & vbNewLine
        SqlStr += "    ,입고.[비고]              AS 비고              " & vbNewLine
        SqlStr += "FROM                                             " & vbNewLine
        SqlStr += "    [입고전표] AS 입고                           " & vbNewLine
        SqlStr += "    LEFT JOIN                                    " & vbNewLine
        SqlStr += "    [매입처]   AS 매입처                         " & vbNewLine
        SqlStr += "    ON 입고.매입처코드 = 매입처.매입처코드       " & vbNewLine
        SqlStr += "WHERE                                             " & vbNewLine
        SqlStr += "    입고.입고일 = '" & sDate & "'                 " & vbNewLine
        Dim RetLoadGrid As Integer

        Try

            RetLoadGrid = RunQrySelect(SqlStr, OleRdr)
            ' RunQrySelect returns 0 when there are no rows, 1 when the shared reader OleRdr holds
            ' rows, and -1 or another value on failure.
            Select Case RetLoadGrid
                Case 0
                    ' Dropping back to the header row clears the previous date's slips, so an
                    ' empty date shows an empty list.
                    fGridDayList.Rows.Count = 1
                    Exit Sub
                Case 1
                    fGridDayList.Rows.Count = 1
                    While OleRdr.Read
                        fGridDayList.Rows.Add()
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "전표번호") = OleRdr("전표번호")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "매입처코드") = OleRdr("매입처코드")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "매입처명") = OleRdr("매입처명")
                        fGridDayList.Item(fGridDayList.Rows.Count - 1, "비고") = OleRdr("비고")
                    End While

                    GridNumbering(fGridDayList)
                    fGridDayList.AutoSizeCols()
                    ' Selecting row 1 can raise the list's AfterRowColChange handler.
                    ' ReloadDailyLIst also loads row 1 explicitly afterwards.
                    fGridDayList.Row = 1

                Case -1
                    MessageBox.Show("입고전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Case Else
                    MessageBox.Show("입고전표 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select

        Catch ex As Exception
            MessageBox.Show("입고전표 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        Finally
            ' OleRdr is shared and may be unopened after a failed query, so the close gets its own
            ' Try to keep the Finally from throwing.
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try

        End Try

    End Sub

    Private Sub fm입고전표_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Loads the list for the picker's starting date before the normal height is recorded for
        ' the expand toggle.
        ReloadDailyLIst()

        Me.fGridDayList.BringToFront()
        DayListHeightIsBig = False
        DayListHeight = gbDayList.Height

    End Sub

    ''' <summary>
    ''' Reloads the list for the picker's date, then loads the first slip, or clears the editor when
    ''' the day has no slips. The yyyy-MM-dd text matches the string comparison on the receipt-date
    ''' column in LoadDayList.
    ''' </summary>
    Private Sub ReloadDailyLIst()
        Try
            LoadDayList(Format(Me.dtSlipDate.Value, "yyyy-MM-dd"))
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
    ''' Last non-empty slip number shown in lblSlipCode. It is written only by the TextChanged
    ''' handler below.
    ''' </summary>
    Private LastSlipNo As String = ""
    ''' <summary>
    ''' Records only non-empty slip numbers, so clearing the label through SlipInit keeps the
    ''' previous value in LastSlipNo.
    ''' </summary>
    Private Sub lblSlipCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSlipCode.TextChanged
        Dim strSearch As String = ""
        If lblSlipCode.Text <> "" Then
            strSearch = lblSlipCode.Text
        Else
            strSearch = ""
        End If

        If strSearch <> "" Then
            If LastSlipNo <> lblSlipCode.Text Then
                LastSlipNo = lblSlipCode.Text

            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the slip in the given day-list row. SlipInit runs first so the detail rows are written
    ''' into a grid that holds just one blank row. Errors leave the editor cleared.
    ''' </summary>
    Private Sub ReloadSlipData(ByVal RowNum As Integer)
        SlipInit()

        Try
            ReloadSlipHeader(RowNum)
            ReloadSlipDetail(fGridDayList.Item(RowNum, "전표번호"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ReloadSlipHeader(ByVal RowNum As Integer)

        Try
            ' A DBNull in the list, for example the supplier name from the LEFT JOIN, is shown as
            ' an empty string. IIf evaluates both branches, which is harmless here because both
            ' only read the cell.
            lblSlipCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "전표번호")), "", fGridDayList.Item(RowNum, "전표번호"))
            txtClientName.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "매입처명")), "", fGridDayList.Item(RowNum, "매입처명"))
            lblClientCode.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "매입처코드")), "", fGridDayList.Item(RowNum, "매입처코드"))
            txtSlipMemo1.Text = IIf(IsDBNull(fGridDayList.Item(RowNum, "비고")), "", fGridDayList.Item(RowNum, "비고"))
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads the item lines of one slip from the database in SUBKEY order. The spec code L, M or S
    ''' is turned into a label, and any other code, including none, becomes the fallback label.
    ''' </summary>
    Private Sub ReloadSlipDetail(ByVal SlipNo As String)
        Dim SqlStr As String = ""
        Dim RecordCount As Integer


        SqlStr += "Select                                           " & vbNewLine
        SqlStr += "	     입고SUB.[SUBKEY]     As   [SUBKEY]         " & vbNewLine
        SqlStr += "		,입고SUB.[품목코드]   As   [품목코드]       " & vbNewLine
        SqlStr += "		,품목.[품목명]        As   [품목명]         " & vbNewLine
        SqlStr += "		,품목.[규격코드]      As   [규격코드]       " & vbNewLine
        SqlStr += "		,CASE 품목.[규격코드]                       " & vbNewLine
        SqlStr += "	         WHEN 'L' THEN '대형'                   " & vbNewLine
        SqlStr += "	         WHEN 'M' THEN '중형'                   " & vbNewLine
        SqlStr += "	         WHEN 'S' THEN '소형'                   " & vbNewLine
        SqlStr += "	         ELSE          '기타'                   " & vbNewLine
        SqlStr += "	     END                  As   [규격]           " & vbNewLine
        SqlStr += "		,입고SUB.[입고수량]   As   [입고수량]       " & vbNewLine
        SqlStr += "	FROM                                            " & vbNewLine
        SqlStr += "		          입고전표SUB As 입고SUB            " & vbNewLine
        SqlStr += "	    LEFT JOIN 품목        As 품목               " & vbNewLine
        SqlStr += "	    On        입고SUB.품목코드 = 품목.품목코드  " & vbNewLine
        SqlStr += "	WHERE                                           " & vbNewLine
        ' Single quotes are doubled so a quote inside the slip number stays inside the SQL string
        ' literal.
        SqlStr += "		입고SUB.전표번호 = '" & Replace(SlipNo, "'", "''") & "'         " & vbNewLine
        SqlStr += "		ORDER BY                                    " & vbNewLine
        SqlStr += "		입고SUB.SUBKEY                              " & vbNewLine

        Try
            RecordCount = RunQrySelect(SqlStr, OleRdr)
            Select Case RecordCount
                Case 0
                    OleRdr.Close()
                    Exit Sub
                Case 1
                    While OleRdr.Read
                        ' Each record fills the current last row and then a blank row is appended.
                        ' For example, 3 records fill rows 1 to 3 and leave a blank row 4, so
                        ' Rows.Count is 5. This relies on SlipInit having left exactly one blank
                        ' row.
                        fGrid.Item(fGrid.Rows.Count - 1, "SUBKEY") = OleRdr("SUBKEY")
                        fGrid.Item(fGrid.Rows.Count - 1, "품목코드") = OleRdr("품목코드")
                        fGrid.Item(fGrid.Rows.Count - 1, "품목명") = OleRdr("품목명")
                        fGrid.Item(fGrid.Rows.Count - 1, "규격") = OleRdr("규격")
                        fGrid.Item(fGrid.Rows.Count - 1, "입고수량") = OleRdr("입고수량")
                        fGrid.Rows.Add()
                    End While

                    GridNumbering(fGrid)
                    OleRdr.Close()
                    Exit Sub
                Case -1
                    OleRdr.Close()
                    MessageBox.Show("매입전표(구매) 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Case Else
                    OleRdr.Close()
                    MessageBox.Show("매입전표(구매) 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select
        Catch ex As Exception
            MessageBox.Show("매입전표(구매) 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one batch that works out the next slip number for the slip date's month, inserts the
    ''' header, inserts one line per grid row that has an item code, and ends by selecting the new
    ''' slip number. On any exception it returns an empty string.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim SqlStr As String = ""

        SqlStr = ""
        Try
            SqlStr += "-- 변수 선언 시작                                                                         " & vbNewLine
            SqlStr += "DECLARE @전표번호        NVARCHAR(10)                                                     " & vbNewLine
            SqlStr += "DECLARE @입고일          NVARCHAR(10)                                                     " & vbNewLine
            SqlStr += "DECLARE @매입처코드      INT                                                              " & vbNewLine
            SqlStr += "DECLARE @비고            NVARCHAR(100)                                                    " & vbNewLine
            SqlStr += "DECLARE @품목코드        INT                                                              " & vbNewLine
            SqlStr += "DECLARE @입고수량        INT                                                              " & vbNewLine
            SqlStr += "-- 변수 선언 끝                                                                           " & vbNewLine
            SqlStr += "SELECT                                                                                    " & vbNewLine
            ' String concatenation happens first and + 1 is then applied numerically to the
            ' combined digits. A month prefix followed by 0041 therefore becomes the same prefix
            ' followed by 0042, and with no slips yet, '0000' gives the prefix followed by 0001.
            SqlStr += "    @전표번호 = '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번              " & vbNewLine
            SqlStr += "FROM                                                                                      " & vbNewLine
            SqlStr += "(                                                                                        " & vbNewLine
            SqlStr += "	SELECT                                                                                  " & vbNewLine
            SqlStr += "		ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번                              " & vbNewLine
            SqlStr += "	FROM                                                                                    " & vbNewLine
            SqlStr += "		(                                                                                   " & vbNewLine
            SqlStr += "		SELECT MAX([전표번호]) 최종전표번호                                                 " & vbNewLine
            SqlStr += "		FROM   [입고전표]                                                                   " & vbNewLine
            ' The range from the yyMM prefix with 0000 to the same prefix with 9999 holds only
            ' that month's numbers, so MAX finds the month's last slip and RIGHT(…,4) takes its
            ' four-digit sequence.
            SqlStr += "		WHERE  [전표번호] >= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "0000'" & vbNewLine
            SqlStr += "		       AND                                                                                       " & vbNewLine
            SqlStr += "		       [전표번호] <= '" & Format(dtSlipDate.Value, "yy") & Format(dtSlipDate.Value, "MM") & "9999'" & vbNewLine

            SqlStr += "		) AS A                                                                              " & vbNewLine
            SqlStr += ") AS B;                                                                                  " & vbNewLine
            SqlStr += "SET @입고일     = '" & Format(dtSlipDate.Value, "yyyy-MM-dd") & "'    -- 입고일          " & vbNewLine
            SqlStr += "SET @매입처코드 = '" & Replace(lblClientCode.Text.Trim, "'", "''") & "'                   -- 매입처          " & vbNewLine
            SqlStr += "Set @비고       = '" & Replace(txtSlipMemo1.Text.Trim, "'", "''") & "'                    -- 전표 비고       " & vbNewLine
            SqlStr += " --새 전표 번호 만들기 끝...                                                             " & vbNewLine

            SqlStr += "INSERT INTO [입고전표]                                                                   " & vbNewLine
            SqlStr += "(                                                                                        " & vbNewLine
            SqlStr += "	 [전표번호]                                                                            " & vbNewLine
            SqlStr += "	,[입고일]                                                                               " & vbNewLine
            SqlStr += "	,[매입처코드]                                                                           " & vbNewLine
            SqlStr += "	,[비고]                                                                                 " & vbNewLine
            SqlStr += ")                                                                                        " & vbNewLine
            SqlStr += "    Values                                                                               " & vbNewLine
            SqlStr += "(                                                                                        " & vbNewLine
            SqlStr += "   @전표번호                                                                          " & vbNewLine
            SqlStr += ",  @입고일                                                                            " & vbNewLine
            SqlStr += ",  @매입처코드                                                                        " & vbNewLine
            SqlStr += ",  @비고                                                                              " & vbNewLine
            SqlStr += ");                                                                                    " & vbNewLine

            SqlStr += "    /* --================================================ */       " & vbNewLine

            ' Only rows with an item code become line inserts. Blank rows, such as the trailing
            ' one, are skipped, and an empty quantity would be sent as 0.
            With fGrid
                For i As Integer = 1 To .Rows.Count - 1
                    If IsNothing(.Item(i, "품목코드")) = False Then
                        ' SqlNumber writes the value in invariant culture, so the decimal
                        ' separator is always a dot whatever the machine's locale is.
                        SqlStr += "SET @품목코드        =  " & SqlNumber(.Item(i, "품목코드")) & ";  " & vbNewLine
                        SqlStr += "SET @입고수량        =  " & SqlNumber(IIf(IsNothing(.Item(i, "입고수량")), 0, .Item(i, "입고수량"))) & ";        " & vbNewLine
                        SqlStr += "INSERT INTO [입고전표SUB]                                            " & vbNewLine
                        SqlStr += "    (                                                          " & vbNewLine
                        SqlStr += "     [전표번호]      -- SUBKEY 는 자동 생성                    " & vbNewLine
                        SqlStr += "    ,[품목코드]                                                " & vbNewLine
                        SqlStr += "    ,[입고수량]                                                " & vbNewLine
                        SqlStr += "    )                                                          " & vbNewLine
                        SqlStr += "    VALUES                                                     " & vbNewLine
                        SqlStr += "    (                                                          " & vbNewLine
                        SqlStr += "        @전표번호                                              " & vbNewLine
                        SqlStr += "     ,  @품목코드                                              " & vbNewLine
                        SqlStr += "     ,  @입고수량                                              " & vbNewLine
                        SqlStr += "    );                                                         " & vbNewLine
                    End If
                Next
            End With
            ' Ends the batch by selecting the new slip number.
            SqlStr += "SELECT @전표번호;                                           " & vbNewLine
            MakeSqlNew = SqlStr
        Catch ex As Exception
            MakeSqlNew = ""
        End Try

    End Function

    ''' <summary>
    ''' Builds a batch that walks the slip's lines with a cursor, deleting them one by one by slip
    ''' number and SUBKEY, then deletes the header and selects the slip number. On any exception it
    ''' returns an empty string.
    ''' </summary>
    Private Function MakeSqlDelete() As String
        Dim SqlStr As String = ""

        SqlStr = ""
        Try
            SqlStr += "-- 변수 선언 시작                                                                         " & vbNewLine
            SqlStr += "DECLARE @전표번호        nvarchar(10)                                                     " & vbNewLine
            SqlStr += "DECLARE @SUBKEY          int                                                              " & vbNewLine
            SqlStr += "DECLARE @품목코드        NVARCHAR(50)                                                     " & vbNewLine
            SqlStr += "DECLARE @입고수량        INT                                                              " & vbNewLine
            SqlStr += "DECLARE @비고            NVARCHAR(100)                                                    " & vbNewLine
            SqlStr += "-- 변수 선언 끝                                                                           " & vbNewLine
            ' The slip number comes from the loaded label, with its quotes doubled. With no slip
            ' loaded, btnDelete stops before this point.
            SqlStr += "SET @전표번호   =   '" & Replace(lblSlipCode.Text.Trim, "'", "''") & "'                                       " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbNewLine
            SqlStr += "-- 커서 선언 및 사용테이블 정의                                                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "DECLARE Cur CURSOR FOR                                                                    " & vbNewLine
            SqlStr += "SELECT SD.[전표번호] , SD.SUBKEY FROM [입고전표SUB] as SD                                 " & vbNewLine
            SqlStr += "WHERE  SD.[전표번호] = @전표번호;                                                         " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "OPEN Cur;                                       -- 커서 오픈                              " & vbNewLine
            SqlStr += "FETCH NEXT FROM Cur INTO @전표번호, @SUBKEY;    -- 최초 레코드 한개 읽어 오기             " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "WHILE @@FETCH_STATUS = 0                                                                  " & vbNewLine
            SqlStr += "BEGIN                                                                                     " & vbNewLine
            SqlStr += "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbNewLine
            SqlStr += "    DELETE FROM [입고전표SUB]  WHERE [전표번호] = @전표번호 AND [SUBKEY] = @SUBKEY        " & vbNewLine
            SqlStr += "	FETCH NEXT FROM Cur	INTO @전표번호, @SUBKEY;    -- 다음 레코드 한개 읽어 오기            " & vbNewLine
            SqlStr += "END                                                                                       " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "CLOSE Cur;                                                                                " & vbNewLine
            SqlStr += "DEALLOCATE Cur;                                                                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 커서 닫고 메모리 해제                                                                  " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbNewLine
            SqlStr += "-- 매입마스터 테이블에서 삭제 처리 쿼리                                                   " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            ' The header is deleted only after its lines. Each FETCH rewrote @전표번호 with the same
            ' slip number, so it still identifies the header.
            SqlStr += "DELETE FROM [입고전표]  WHERE [전표번호] = @전표번호                                      " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "PRINT @전표번호 + ' 매입 전표 삭제됨..'                                                     " & vbNewLine
            SqlStr += "---------------삭제 끝 - 삭제 쿼리 끝...     --------------------------                   " & vbNewLine
            SqlStr += "SELECT @전표번호;                                           " & vbNewLine
            MakeSqlDelete = SqlStr
        Catch ex As Exception
            MakeSqlDelete = ""
        End Try
    End Function

    ''' <summary>
    ''' Builds an update batch. It rewrites the header's supplier and memo, deletes all existing
    ''' lines with the same cursor as MakeSqlDelete, and re-inserts every grid row that has an item
    ''' code. The lines are replaced as a whole, and the receipt date is left unchanged.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim SqlStr As String = ""

        SqlStr = ""
        Try
            SqlStr = ""
            SqlStr += "-- 변수 선언 시작                                                                         " & vbNewLine
            SqlStr += "DECLARE @전표번호        NVARCHAR(10)                                                  " & vbNewLine
            SqlStr += "DECLARE @품목코드        INT                                                            " & vbNewLine
            SqlStr += "DECLARE @입고수량        INT                                                              " & vbNewLine
            SqlStr += "DECLARE @비고            NVARCHAR(100)                                                    " & vbNewLine
            SqlStr += "DECLARE @SUBKEY     int                                                                   " & vbNewLine
            SqlStr += "-- 변수 선언 끝                                                                           " & vbNewLine
            SqlStr += "SET @전표번호     = '" & Replace(lblSlipCode.Text.Trim, "'", "''") & "'                                     " & vbNewLine
            SqlStr += "-- 전표 번호 만들기 끝...                                                                 " & vbNewLine

            SqlStr += "UPDATE [입고전표]                                                                              " & vbNewLine
            SqlStr += "SET                                                                                       " & vbNewLine
            SqlStr += "	 [매입처코드] ='" & Replace(lblClientCode.Text.Trim, "'", "''") & "'                   -- 구입처             " & vbNewLine
            SqlStr += "	,[비고]       ='" & Replace(txtSlipMemo1.Text.Trim, "'", "''") & "'                    -- 전표 비고          " & vbNewLine
            SqlStr += "WHERE                                                                                     " & vbNewLine
            SqlStr += "    [전표번호] = @전표번호                                                        " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 매입디테일 테이블에서 전표의 상세 리스트 개별 삭제 처리 쿼리                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 변수 선언 끝                                                                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 커서 선언 및 사용테이블 정의                                                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "DECLARE Cur CURSOR FOR                                                                    " & vbNewLine
            SqlStr += "SELECT SD.[전표번호] , SD.SUBKEY FROM [입고전표SUB] as SD                                 " & vbNewLine
            SqlStr += "WHERE  SD.[전표번호] = @전표번호;                                                         " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "OPEN Cur;                                       -- 커서 오픈                              " & vbNewLine
            SqlStr += "FETCH NEXT FROM Cur INTO @전표번호, @SUBKEY;    -- 최초 레코드 한개 읽어 오기             " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "WHILE @@FETCH_STATUS = 0                                                                  " & vbNewLine
            SqlStr += "BEGIN                                                                                     " & vbNewLine
            SqlStr += "    -- 삭제성공이면 트리거 동작하여 재고 변경됨.                                          " & vbNewLine
            SqlStr += "    DELETE FROM [입고전표SUB]  WHERE [전표번호] = @전표번호 AND [SUBKEY] = @SUBKEY        " & vbNewLine
            SqlStr += "	FETCH NEXT FROM Cur	INTO @전표번호, @SUBKEY;   -- 다음 레코드 한개 읽어 오기            " & vbNewLine
            SqlStr += "END                                                                                       " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "CLOSE Cur;                                                                                " & vbNewLine
            SqlStr += "DEALLOCATE Cur;                                                                           " & vbNewLine
            SqlStr += "-----------------------------------------------------------------------                   " & vbNewLine
            SqlStr += "-- 커서 닫고 메모리 해제                                                                  " & vbNewLine
            SqlStr += "-- 위에서 사용한 지역변수는 아직 살아 있음 , GO 명령을 사용하면 변수들을 사용할 수 없음   " & vbNewLine
            ' The grid rows are inserted after the cursor has removed the old lines, so a line
            ' edited, deleted or kept in the grid ends up exactly as it appears there.
            With fGrid
                For i As Integer = 1 To .Rows.Count - 1
                    If IsNothing(.Item(i, "품목코드")) = False Then
                        SqlStr += "SET @품목코드         =  '" & SqlNumber(.Item(i, "품목코드")) & "';  " & vbNewLine
                        SqlStr += "SET @입고수량        =  " & SqlNumber(IIf(IsNothing(.Item(i, "입고수량")), 0, .Item(i, "입고수량"))) & ";        " & vbNewLine
                        SqlStr += "INSERT INTO [입고전표SUB]                                  " & vbNewLine
                        SqlStr += "    (                                                      " & vbNewLine
                        SqlStr += "     [전표번호]                                           " & vbNewLine
                        SqlStr += "    ,품목코드                                              " & vbNewLine
                        SqlStr += "    ,입고수량                                             " & vbNewLine
                        SqlStr += "    )                                                      " & vbNewLine
                        SqlStr += "    VALUES                                                 " & vbNewLine
                        SqlStr += "    (                                                      " & vbNewLine
                        SqlStr += "        @전표번호                                         " & vbNewLine
                        SqlStr += "     ,  @품목코드                                          " & vbNewLine
                        SqlStr += "     ,  @입고수량                                         " & vbNewLine
                        SqlStr += "    );                                                     " & vbNewLine
                    End If
                Next
            End With
            SqlStr += "SELECT @전표번호;                                           " & vbNewLine
            MakeSqlUpdate = SqlStr
        Catch ex As Exception
            MakeSqlUpdate = ""
        End Try

    End Function

    ''' <summary>
    ''' Converts a cell value to Decimal and formats it in invariant culture. For example, 1234.5
    ''' becomes "1234.5" even where a comma is the local decimal separator. A non-numeric value
    ''' throws, and the builder's Try then returns an empty batch.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return CDec(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Entering the grid puts the cursor on data row 1 at least, and on the item-name column or to
    ''' its right. The row and code columns to its left are skipped.
    ''' </summary>
    Private Sub fGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fGrid.Enter
        If fGrid.Row < 1 Then
            fGrid.Row = 1
        End If
        If fGrid.Col < fGrid.Cols("품목명").Index Then
            fGrid.Col = fGrid.Cols("품목명").Index

        End If
    End Sub
    Private Sub txtClientName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.LostFocus, txtSlipMemo1.LostFocus
        txtBoxLostFocusColor(sender, e)
    End Sub

    ''' <summary>
    ''' Makes horizontal moves hop over locked columns. Moving right onto a non-editable column goes
    ''' one further right. Moving left to column 1 or less bounces back right, and moving left onto
    ''' a non-editable or hidden column goes one further left. Each Col assignment raises this event
    ''' again, so a run of locked columns is crossed one hop at a time.
    ''' </summary>
    Private Sub fGrid_AfterRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) _
                                        Handles fGrid.AfterRowColChange
        If e.NewRange.c1 > e.OldRange.c1 Then
            If Not fGrid.Cols(e.NewRange.c1).AllowEditing Then
                fGrid.Col = e.NewRange.c1 + 1
            End If
        ElseIf e.NewRange.c1 < e.OldRange.c1 Then
            If e.NewRange.c1 <= 1 Then
                fGrid.Col = e.NewRange.c1 + 1
            ElseIf Not fGrid.Cols(e.NewRange.c1).AllowEditing Or Not fGrid.Cols(e.NewRange.c1).Visible Then
                fGrid.Col = e.NewRange.c1 - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the day list between 70% of the form height and the saved normal height. For
    ''' example, an 800-pixel form gives 560.
    ''' </summary>
    Private Sub gbDayList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbDayList.DoubleClick
        If Not DayListHeightIsBig Then
            gbDayList.Height = CInt(Me.Height * 0.7)
            DayListHeightIsBig = True
        Else
            gbDayList.Height = DayListHeight
            DayListHeightIsBig = False
        End If
        Exit Sub
    End Sub

    Private Sub fGrid_EnterCell(ByVal sender As Object, ByVal e As EventArgs) Handles fGrid.EnterCell
        ' Switches the grid to Hangul input on every cell entry, so Korean item names can be typed
        ' without changing the input mode by hand.
        If fGrid.ImeMode <> Windows.Forms.ImeMode.Hangul Then
            fGrid.ImeMode = Windows.Forms.ImeMode.Hangul

        End If
    End Sub

    ''' <summary>
    ''' Opens the supplier search seeded with the current name. Unlike the Validating path, a
    ''' cancelled search leaves the name and code untouched. A pick sets both, and the name text is
    ''' rewritten only when it differs.
    ''' </summary>
    Private Sub lbl매입처검색_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl매입처검색.Click

        InitSendValue()
        InitReciveValue()

        Try
            SendValue1 = txtClientName.Text.Trim
            fm매입처검색.ShowDialog()

            If ReciveValue1 <> "" Then
                If txtClientName.Text <> ReciveValue2 Then
                    txtClientName.Text = ReciveValue2
                End If
                lblClientCode.Text = ReciveValue1
            End If

        Catch ex As Exception

        End Try

    End Sub
End Class
