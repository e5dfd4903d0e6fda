Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports vmmanager

' Keys and grid typing as a user does them, and the rows the slip tests start from.
Friend Module SlipKit
    ''' <summary>
    ''' Six hex characters of a GUID in "N" form (32 hex digits, no hyphens), appended to names so
    ''' each run inserts rows that earlier runs did not make.
    ''' </summary>
    Friend Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    Friend Function Insert(sql As String, ParamArray args() As Object) As Integer
        ' The SCOPE_IDENTITY query runs in the same batch, so the value returned is the identity
        ' made by this insert. The sql must be an insert into a table with an identity column.
        Return CInt(Scalar(sql & "; SELECT CAST(SCOPE_IDENTITY() AS INT)", args))
    End Function

    Friend Function NewItem(name As String, size As String) As Integer
        Return Insert("INSERT INTO 품목 (품목명, 규격코드, 생산상태코드) VALUES (@p0, @p1, 1)", name, size)
    End Function

    Friend Sub Press(c As Control, k As Keys)
        ' OnKeyDown is protected, so it is reached by reflection. This raises the control's
        ' KeyDown handlers directly, without the form's key preview or command-key processing.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    ' Focuses a button and presses it, as a mouse click does.
    Friend Sub Push(f As Form, name As String)
        Dim b = CType(f.Controls.Find(name, True)(0), Button)
        b.Focus()
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ' Focuses a text box, types the text and presses Enter.
    Friend Sub EnterText(t As TextBox, text As String)
        t.Focus()
        t.Text = text
        ' Character 13 is the carriage return that Enter produces in KeyPress, so Enter handlers
        ' in KeyPress see the text already set.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ' Starts editing the current cell, types the text and presses Enter.
    Friend Sub TypeHere(g As C1FlexGrid, text As String)
        g.Focus()
        ' Fails the test at once if the current cell cannot be edited, instead of typing into an
        ' editor that is not shown.
        Assert.True(g.StartEditing(g.Row, g.Col))
        g.Editor.Text = text
        Press(g.Editor, Keys.Enter)
    End Sub

    ' Picks the row whose column holds the value in a search form's grid, then presses 선택 (no DoEvents inside the dialog's loop).
    Friend Sub Pick(f As Form, g As C1FlexGrid, col As String, value As String)
        ' Row 0 is the header. When several rows match, the last one wins; when none matches, the
        ' current row is kept and the accept button is still pressed.
        For r = 1 To g.Rows.Count - 1
            If CStr(g(r, col)) = value Then g.Row = r
        Next
        CType(f.AcceptButton, Button).PerformClick()
    End Sub

    ' Types an item name where the cursor is (품목명), picks the item in fm품목검색, then types the quantity where Enter lands.
    Friend Sub AddLine(g As C1FlexGrid, item As String, qty As Integer, qtyCol As String)
        Assert.Equal("품목명", g.Cols(g.Col).Name)
        ' The handler is registered before typing because the item search opens from within
        ' TypeHere and runs its own modal loop.
        OnForm(Of fm품목검색)(Sub(s) Pick(s, s.fgrid품목검색, "품목명", item))
        TypeHere(g, item)
        ' After the pick, Enter must have moved the cursor to the quantity column, such as 입고수량 on
        ' a receipt.
        Assert.Equal(qtyCol, g.Cols(g.Col).Name)
        TypeHere(g, qty.ToString())
    End Sub

    Friend Function Lines(g As C1FlexGrid, qtyCol As String) As String
        ' Joins code:name:quantity for each row after the header. The blank row at the end gives
        ' "::", so two lines read like "12:볼펜ab12cd:20,13:노트ab12cd:7,::".
        Return String.Join(",", Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) $"{g(r, "품목코드")}:{g(r, "품목명")}:{g(r, qtyCol)}"))
    End Function
End Module

Public Class SlipTests
    Private Function NewReceipt(day As Date, supplier As String) As fm입고전표
        Dim f = Open(New fm입고전표)
        f.dtSlipDate.Value = day
        OnForm(Of fm매입처검색)(Sub(s) Pick(s, s.fgrid매입처검색, "매입처명", supplier))
        ' Types only the first five characters, "매입처" plus two of the tag, so the full name must
        ' come from the search pick. The name has nine characters, so Substring stays in range.
        EnterText(f.txtClientName, supplier.Substring(0, 5))
        Return f
    End Function

    <Fact>
    Public Sub ReceiptSlipIsSavedReopenedUpdatedAndDeleted()
        Connect()
        Dim t = Tag(), sup = "매입처" & t, a = "볼펜" & t, b = "노트" & t
        Dim code = Insert("INSERT INTO 매입처 (매입처명) VALUES (@p0)", sup), ia = NewItem(a, "L"), ib = NewItem(b, "M")
        Using f = NewReceipt(#2041-01-15#, sup)
            Assert.Equal(code.ToString(), f.lblClientCode.Text)
            AddLine(f.fGrid, a, 20, "입고수량")
            AddLine(f.fGrid, b, 7, "입고수량")
            ' The first line was added with 규격코드 "L", which the grid is expected to show as "대형".
            Assert.Equal("대형", f.fGrid(1, "규격"))
            ' One assertion covers three rules: SUBKEY is hidden, and neither 품목코드 nor 규격 can be
            ' edited.
            Assert.False(f.fGrid.Cols("SUBKEY").Visible OrElse f.fGrid.Cols("품목코드").AllowEditing OrElse f.fGrid.Cols("규격").AllowEditing)
            Push(f, "btnSave")
            Dim no = CStr(Scalar("SELECT 전표번호 FROM 입고전표 WHERE 매입처코드 = @p0", code))
            ' 2041-01-15 with no other slip that month gives the two-digit year, the month, then
            ' serial 0001.
            Assert.Equal("41010001", no)

            Push(f, "btnNextDay")
            ' Only the header row remains, so the next day holds no slips.
            Assert.Equal(1, f.fGridDayList.Rows.Count)
            Push(f, "btnPrevDay")
            Assert.Equal(no, f.lblSlipCode.Text)
            Assert.Equal(sup, f.txtClientName.Text)
            Assert.Equal($"{ia}:{a}:20,{ib}:{b}:7,::", Lines(f.fGrid, "입고수량"))

            f.fGrid.Select(1, f.fGrid.Cols("입고수량").Index)
            ' Row 1 goes from 20 to 25. With row 2 at 7, the saved sum is 25 + 7 = 32, and the
            ' line count stays 2, so saving again adds no lines.
            TypeHere(f.fGrid, "25")
            Push(f, "btnSave")
            Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM 입고전표SUB WHERE 전표번호 = @p0", no)))
            Assert.Equal(32, CInt(Scalar("SELECT SUM(입고수량) FROM 입고전표SUB WHERE 전표번호 = @p0", no)))

            Press(f, Keys.F11)
            Push(f, "btnDelete")
            Assert.Equal("삭제가 성공하였습니다.", LastMessage())
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM 입고전표 WHERE 전표번호 = @p0", no)))
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM 입고전표SUB WHERE 전표번호 = @p0", no)))
        End Using
    End Sub

    <Fact>
    Public Sub IssueSlipIsSavedReopenedUpdatedAndDeleted()
        Connect()
        Dim t = Tag(), emp = "관리자" & t, a = "장갑" & t, b = "마스크" & t
        Dim id = Insert("INSERT INTO RF_EMP_INFO_FIELD (EMP_NAME, EMP_STATUS) VALUES (@p0, 1)", emp), ia = NewItem(a, "S"), ib = NewItem(b, "L")
        Using f = Open(New fm출고전표)
            f.dtSlipDate.Value = #2042-02-10#
            OnForm(Of fm장비관리자검색)(Sub(s) Pick(s, s.fgrid장비관리자검색, "장비관리자명", emp))
            EnterText(f.txtEmpName, emp)
            Assert.Equal(id.ToString(), f.lblEmpID.Text)
            ' After the employee is chosen the grid must have focus, so AddLine can start typing
            ' the item name.
            Assert.Same(f.fGrid, f.ActiveControl)
            AddLine(f.fGrid, a, 3, "출고수량")
            AddLine(f.fGrid, b, 4, "출고수량")
            Push(f, "btnSave")
            Dim no = CStr(Scalar("SELECT 전표번호 FROM 출고전표 WHERE EMP_ID_FIELD = @p0", id))
            Assert.Equal("42020001", no)

            ' The assertions after F11 expect the saved slip to be shown again with its employee
            ' and lines.
            Press(f, Keys.F11)
            Assert.Equal(emp, f.txtEmpName.Text)
            Assert.Equal($"{ia}:{a}:3,{ib}:{b}:4,::", Lines(f.fGrid, "출고수량"))
            f.fGrid.Select(2, f.fGrid.Cols("출고수량").Index)
            ' Row 2 goes from 4 to 9, so the stored total becomes 3 + 9 = 12.
            TypeHere(f.fGrid, "9")
            Push(f, "btnSave")
            Assert.Equal(12, CInt(Scalar("SELECT SUM(출고수량) FROM 출고전표SUB WHERE 전표번호 = @p0", no)))

            Press(f, Keys.F11)
            Push(f, "btnDelete")
            Assert.Equal("삭제가 성공하였습니다.", LastMessage())
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM 출고전표SUB WHERE 전표번호 = @p0", no)))
        End Using
    End Sub

    <Fact>
    Public Sub SecondSlipOfAMonthTakesTheNextNumberOfThatMonth()
        Connect()
        Dim t = Tag(), sup = "매입처" & t, a = "볼펜" & t
        Insert("INSERT INTO 매입처 (매입처명) VALUES (@p0)", sup) : NewItem(a, "L")
        ' Seeds March's slip 0001 and an April slip 0007; Scalar only runs the batch here.
        Scalar("INSERT INTO 입고전표 (전표번호, 입고일) VALUES ('43030001', '2043-03-02'), ('43040007', '2043-04-02')")
        Using f = NewReceipt(#2043-03-20#, sup)
            AddLine(f.fGrid, a, 1, "입고수량")
            Push(f, "btnSave")
            ' A slip dated 2043-03-20 takes 0002 after March's 0001, unaffected by the April
            ' number 43040007.
            Assert.Equal("43030002", f.fGridDayList(1, "전표번호"))
        End Using
    End Sub

    <Fact>
    Public Sub ItemIsRefusedAndSlipNotSavedWithoutASupplier()
        Connect()
        Using f = Open(New fm입고전표)
            f.dtSlipDate.Value = #2044-05-05#
            f.fGrid.Select(1, f.fGrid.Cols("품목명").Index)
            ' No supplier was picked, so the item is refused with a message and 품목코드 stays empty.
            TypeHere(f.fGrid, "볼펜")
            Assert.Equal("작업할 거래처를 먼저 선택하세요.", LastMessage())
            Assert.Null(f.fGrid(1, "품목코드"))
            Push(f, "btnSave")
            Assert.Equal("거래처가 선택되지 않았습니다.", LastMessage())
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM 입고전표 WHERE 입고일 = '2044-05-05'")))
        End Using
    End Sub

    <Fact>
    Public Sub CancelledItemSearchKeepsTheLine()
        Connect()
        Dim t = Tag(), a = "볼펜" & t, ia = NewItem(a, "L")
        Dim code = Insert("INSERT INTO 매입처 (매입처명) VALUES (@p0)", "매입처" & t)
        ' Seeds a saved slip on 2045-06-01 with one line of item a and quantity 5, so choosing
        ' that date shows it in the grid.
        Scalar("INSERT INTO 입고전표 (전표번호, 입고일, 매입처코드) VALUES ('45060001', '2045-06-01', @p0); INSERT INTO 입고전표SUB (전표번호, 품목코드, 입고수량) VALUES ('45060001', @p1, 5)", code, ia)
        Using f = Open(New fm입고전표)
            f.dtSlipDate.Value = #2045-06-01#
            f.fGrid.Select(1, f.fGrid.Cols("품목명").Index)
            OnForm(Of fm품목검색)(Sub(s) s.btnExit.PerformClick())
            TypeHere(f.fGrid, "없는품목" & t)
            ' After the search is closed with its exit button, the editor stays open with the
            ' line's earlier name, not the text typed.
            Assert.True(f.fGrid.Editor.Visible)
            Assert.Equal(a, f.fGrid.Editor.Text)
            Press(f.fGrid.Editor, Keys.Enter)
            Assert.Equal($"{ia}:{a}:5,::", Lines(f.fGrid, "입고수량"))
        End Using
    End Sub

    <Fact>
    Public Sub SpaceInANewLineSearchesWithTheShortenedNameAbove()
        Connect()
        Dim t = Tag(), sup = "매입처" & t, a = "가나다라마" & t, b = "가나다 " & t, ib = NewItem(b, "M")
        Insert("INSERT INTO 매입처 (매입처명) VALUES (@p0)", sup) : NewItem(a, "L")
        Using f = NewReceipt(#2046-07-07#, sup)
            AddLine(f.fGrid, a, 1, "입고수량")
            Dim sent = ""
            OnForm(Of fm품목검색)(Sub(s)
                                   ' SendValue1 is read while the search form is open, capturing
                                   ' the text handed to it.
                                   sent = SendValue1
                                   Pick(s, s.fgrid품목검색, "품목명", b)
                               End Sub)
            TypeHere(f.fGrid, " ")
            ' A single space in the new line searches with "가나다", the first three characters of
            ' the item name on the line above. Item b, which starts with "가나다" and a space, then
            ' fills row 2.
            Assert.Equal("가나다", sent)
            Assert.Equal(ib, CInt(f.fGrid(2, "품목코드")))
        End Using
    End Sub
End Class
