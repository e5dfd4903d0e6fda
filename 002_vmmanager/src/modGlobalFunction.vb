' Shared helpers used by many forms: C1FlexGrid utilities for subtotals, number formats, row
' numbering, named cell styles and Excel load and save through file dialogs, plus textbox focus
' colouring and clearing, resets of the shared send, receive and permission values, a ten-digit
' check-digit test, and the application name and version. Grid helpers change the grid passed in
' rather than returning a new one. GlobalSubTotalCalc calls GridNumbering2 after the total rows
' are added, so the numbering matches where the total sits. Named styles must be registered with
' GridStyleEnable before GridStyleSetName's names can be looked up in the grid's styles. Most
' helpers catch and ignore exceptions, so callers see a failure only as an empty string, zero or
' False. Option Strict Off below allows the late-bound sender calls and the implicit
' string-to-Integer conversions.
Option Explicit On
Option Strict Off
Module modGlobalFunction
    ''' <summary>
    ''' Each member name equals one of the first four style names that GridStyleEnable adds, and
    ''' GridStyleSetName turns a member into that name.
    ''' </summary>
    Public Enum GridStyleNames
        긍정_전경강조
        부정_전경강조
        부정_배경강조
        부정_진한배경강조
    End Enum
    ''' <summary>
    ''' Selects the first visible row below header row 0. sColName goes through CInt, so it must
    ''' hold a column number written as digits; an empty string selects column 1, and non-numeric
    ''' text throws inside the Try, leaving the selection as it was.
    ''' </summary>
    Public Sub GoFirstRowVisible(ByRef r As C1.Win.C1FlexGrid.C1FlexGrid, sColName As String)
        Try
            ' With only the header row there is nothing to select.
            If r.Rows.Count <= 1 Then Exit Sub
            For i As Integer = 1 To r.Rows.Count - 1
                If r.Rows(i).IsVisible = True Then
                    If sColName = "" Then
                        r.Select(i, 1)
                    Else
                        r.Select(i, CInt(sColName))
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds sum rows labelled "소계" for every column whose name matches, sets where those rows go,
    ''' freezes the top total row when it is above the data, and then renumbers column 0 so the
    ''' numbering skips that row.
    ''' </summary>
    Public Sub GlobalSubTotalCalc(ByRef grdResult As C1.Win.C1FlexGrid.C1FlexGrid, TotPosAbove As Boolean)
        If TotPosAbove Then
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.AboveData
        Else
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        End If
        For Each col As C1.Win.C1FlexGrid.Column In grdResult.Cols
            Try
                ' The test is a case-insensitive substring match, so a column named "월합계" matches
                ' on "합계". A failure for one column is ignored and the loop moves on to the next
                ' column.
                If InStr(col.Name, "수량", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "의뢰량", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "생산량", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "합계", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "대형", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "중형", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "소형", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "소계", CompareMethod.Text) <> 0 OrElse InStr(col.Name, "지급소계", CompareMethod.Text) <> 0 Then
                    ' A groupOn of -1 sums over the whole grid instead of over groups, which gives
                    ' a grand total rather than per-group subtotals.
                    grdResult.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, col.Index, "소계")
                End If
            Catch ex As Exception
            End Try
        Next
        ' With totals above, the total lands in row 1; freezing one row keeps it on screen while
        ' the data scrolls.
        If TotPosAbove Then
            grdResult.Rows.Frozen = 1
        Else
            grdResult.Rows.Frozen = 0
        End If
        ' Above: numbering starts at row 2, so data rows get 1, 2, 3 and the total row keeps its
        ' label. Below: numbering starts at row 1 and runs to the last row.
        If grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.AboveData Then
            '맨위로
            GridNumbering2(grdResult, 2)
        Else
            GridNumbering2(grdResult, 1)
        End If
    End Sub
    ''' <summary>
    ''' Sets display formats from column names: N3 shows three decimals and N0 shows whole numbers.
    ''' Columns whose names match none of the words keep their current format.
    ''' </summary>
    Public Sub GlobalSetDecFormat(ByRef grdResult As C1.Win.C1FlexGrid.C1FlexGrid, ByVal BillType As String)
        For Each col As C1.Win.C1FlexGrid.Column In grdResult.Cols
            Try
                Select Case BillType
                    Case "매입"
                        If (InStr(col.Name, "단가", CompareMethod.Text) <> 0 Or InStr(col.Name, "합계", CompareMethod.Text) <> 0) Then
                            col.Format = "N3"
                        ElseIf InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                            col.Format = "N0"
                        End If
                    Case Else
                        If (InStr(col.Name, "단가", CompareMethod.Text) <> 0 Or InStr(col.Name, "합계", CompareMethod.Text) <> 0) Then
                            col.Format = "N3"
                        ElseIf InStr(col.Name, "수량", CompareMethod.Text) <> 0 Then
                            col.Format = "N0"
                        End If
                        If InStr(col.Name, "의뢰량", CompareMethod.Text) <> 0 Or InStr(col.Name, "생산량", CompareMethod.Text) <> 0 Or InStr(col.Name, "수량", CompareMethod.Text) <> 0 Or InStr(col.Name, "금액", CompareMethod.Text) <> 0 Or InStr(col.Name, "단가", CompareMethod.Text) <> 0 Or InStr(col.Name, "합계", CompareMethod.Text) <> 0 Then
                            col.Format = "N0"
                        End If
                End Select
            Catch ex As Exception
            End Try
        Next

    End Sub
    ''' <summary>
    ''' pattern is a regular expression, not literal text. For example, InStringCount("a.b.c", ".")
    ''' returns 5 because "." matches any character. An invalid pattern or a Nothing argument
    ''' throws, and the result stays 0.
    ''' </summary>
    Public Function InStringCount(ByVal str As String, ByVal pattern As String) As Integer
        Dim res = 0
        Try
            res = System.Text.RegularExpressions.Regex.Matches(str, pattern).Count
        Catch ex As Exception
        End Try
        Return res
    End Function
    Public Function GetProgramName() As String
        Dim res As String = ""
        Try
            ' Reads the product name from the assembly attributes; an empty string is returned if
            ' the lookup fails.
            res = My.Application.Info.ProductName
        Catch ex As Exception
        End Try
        Return (res)
    End Function
    Public Function GetProgramVersion() As String
        Dim res As String = ""
        Try
            res = " Ver " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        Catch ex As Exception
        End Try
        Return (res)
    End Function
    ''' <summary>
    ''' UseShellExecute makes the operating system open the file with the program registered for its
    ''' type, so a saved .xls opens in the spreadsheet application. Any start failure shows one
    ''' generic error message.
    ''' </summary>
    Public Sub ExecuteFileName(ByVal fnm As String)
        Dim ProcHtml As New Process
        Try
            ProcHtml.StartInfo.FileName = fnm
            ProcHtml.StartInfo.UseShellExecute = True
            ProcHtml.Start()
        Catch ex As Exception
            MessageBox.Show("외부 파일을 실행하는중 오류가 발생했습니다", "외부 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the user picks a file, the file has a sheet whose name equals shtName
    ''' exactly, and the load succeeds. Cancel, a missing sheet or an exception all return False
    ''' with no message.
    ''' </summary>
    Public Function LoadXls(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, shtName As String) As Boolean
        Dim res As Boolean = False
        Dim openFile As OpenFileDialog = New OpenFileDialog()
        Dim sName As String
        Try
            openFile.Filter = "엑셀 파일 (*.xls)|*.xls"
            If openFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim s As String() = fg.LoadExcelSheetNames(openFile.FileName)
                Dim chkres As Boolean = False
                For Each sName In s
                    If sName = shtName Then
                        chkres = True
                        Exit For
                    End If
                Next
                ' Exit Function returns the function's default value, False, and leaves the grid
                ' unchanged.
                If Not chkres Then Exit Function '엑셀파일 시트에 해당 시트가 없다.
                ' IncludeFixedCells loads the sheet's first row into the grid's fixed header row
                ' as well as the data rows.
                fg.LoadExcel(openFile.FileName, shtName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                res = True
            End If
        Catch ex As Exception
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Saves the whole grid, header included, to a user-chosen .xls file and offers to open it.
    ''' True is returned only when the save works and the user answers Yes; a successful save
    ''' followed by No returns False.
    ''' </summary>
    Public Function SaveGridToXls(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, SaveFileName As String) As Boolean
        Dim res As Boolean = False
        Dim saveFile As SaveFileDialog = New SaveFileDialog()

        Try
            ' A grid holding only the header row counts as empty; Exit Function returns False
            ' here.
            If fg.Rows.Count <= 1 Then
                MessageBox.Show("저장할 자료가 없습니다.", "내용부족", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            saveFile.Filter = "엑셀파일 (*.xls)|*.xls"
            saveFile.RestoreDirectory = True
            ' Without a suggested name the dialog proposes "문서".
            If SaveFileName.ToString = "" Then
                saveFile.FileName = "문서"
            Else
                saveFile.FileName = SaveFileName.ToString
            End If
        Catch ex As Exception
        End Try

        ' The dialog is shown outside the first Try, so it still opens if the setup above failed
        ' partway.
        If saveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                fg.SaveExcel(saveFile.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.SaveMergedRanges Or C1.Win.C1FlexGrid.FileFlags.LoadMergedRanges)

                If MessageBox.Show("파일 생성 위치는 " & vbCrLf & vbCrLf & saveFile.FileName & " 입니다." & vbCrLf & vbCrLf & "저장된 파일을 지금 열어보시겠습니까?", "저장 성공", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    res = True
                    ExecuteFileName(saveFile.FileName)
                End If
            Catch ex As Exception
                ' Any save failure ends up here, most often when the target file is still open in
                ' another program.
                MessageBox.Show("파일을 생성하지 못했습니다." & vbCrLf & vbCrLf & "혹시 같은 이름의 파일을 열어서 작업중인지 확인하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        Return res
    End Function
    ''' <summary>
    ''' Uses the same dialog setup as SaveGridToXls but only returns the chosen path, or an empty
    ''' string when the user cancels; nothing is written to disk.
    ''' </summary>
    Public Function GetXlsFilename(ByVal SaveFileName As String) As String
        Dim res As String = ""
        Dim saveFile As SaveFileDialog = New SaveFileDialog()
        Try

            saveFile.Filter = "엑셀파일 (*.xls)|*.xls"
            saveFile.RestoreDirectory = True
            If SaveFileName.ToString = "" Then
                saveFile.FileName = "xls 문서"
            Else
                saveFile.FileName = SaveFileName.ToString
            End If
        Catch ex As Exception
        End Try

        If saveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                res = saveFile.FileName
            Catch ex As Exception
                MessageBox.Show("파일을 생성하지 못했습니다." & vbCrLf & vbCrLf & "혹시 같은 이름의 파일을 열어서 작업중인지 확인하세요.", "오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        Return res
    End Function
    ''' <summary>
    ''' Meant as a GotFocus handler, paired with txtBoxLostFocusColor. sender is late-bound, so any
    ''' control with a BackColor property works; a sender without one throws, because nothing here
    ''' catches the error.
    ''' </summary>
    Public Sub txtBoxGotFocusColor(ByVal sender As Object, ByVal e As EventArgs)
        '파라메타로 받아온 해당 sender object의 배경색을 변경한다.
        sender.BackColor = System.Drawing.Color.LightSkyBlue
        '텍스트박스에서 포커스가 들어오면 안의 내용을 전체 선택
        If TypeOf sender Is TextBox Then
            ' Selecting the whole text lets typing replace the old value at once.
            sender.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Restores the default window background set aside by txtBoxGotFocusColor.
    ''' </summary>
    Public Sub txtBoxLostFocusColor(ByVal sender As Object, ByVal e As EventArgs)
        '파라메타로 받아온 해당 sender object의 배경색을 변경한다.
        sender.BackColor = System.Drawing.SystemColors.Window
    End Sub
    ''' <summary>
    ''' Writes the row index into column 0 of every row below the header, subtotal rows included;
    ''' for example, rows 1 to 3 get 1, 2 and 3.
    ''' </summary>
    Public Sub GridNumbering(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid)
        If fg.Rows.Count > 1 Then
            For i As Integer = 1 To fg.Rows.Count - 1
                Try
                    fg.SetData(i, 0, i)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' The counter runs separately from the row index. For example, with five rows and
    ''' StartRowNumber 2, rows 2, 3 and 4 get 1, 2 and 3, and row 1 is left untouched.
    ''' </summary>
    Public Sub GridNumbering2(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, StartRowNumber As Integer)
        Dim i As Integer
        Dim intCnt As Integer = 1
        If fg.Rows.Count > 1 Then
            Try
                For i = StartRowNumber To fg.Rows.Count - 1
                    Try
                        fg.SetData(i, 0, intCnt)
                        intCnt = intCnt + 1
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Resets the fifteen ReciveValue fields, 1 to 9 and A to F, to empty so nothing left from an
    ''' earlier use is read afterwards.
    ''' </summary>
    Public Sub InitReciveValue()
        ReciveValue1 = ""
        ReciveValue2 = ""
        ReciveValue3 = ""
        ReciveValue4 = ""
        ReciveValue5 = ""
        ReciveValue6 = ""
        ReciveValue7 = ""
        ReciveValue8 = ""
        ReciveValue9 = ""
        ReciveValueA = ""
        ReciveValueB = ""
        ReciveValueC = ""
        ReciveValueD = ""
        ReciveValueE = ""
        ReciveValueF = ""
    End Sub
    ''' <summary>
    ''' Does the same for the fifteen SendValue fields.
    ''' </summary>
    Public Sub InitSendValue()
        SendValue1 = ""
        SendValue2 = ""
        SendValue3 = ""
        SendValue4 = ""
        SendValue5 = ""
        SendValue6 = ""
        SendValue7 = ""
        SendValue8 = ""
        SendValue9 = ""
        SendValueA = ""
        SendValueB = ""
        SendValueC = ""
        SendValueD = ""
        SendValueE = ""
        SendValueF = ""
    End Sub
    ''' <summary>
    ''' Weighted check-digit test on a ten-digit number, hyphens allowed. The first eight digits are
    ''' multiplied by 1, 3, 7, 1, 3, 7, 1, 3 and only the last digit of each product is kept. The
    ''' ninth digit is multiplied by 5 and its digits are added separately. The tenth digit is added
    ''' as it is. The number is valid when the sum is a multiple of 10. For example, "123-45-67891"
    ''' gives 30 + 9 + 1 = 40, so it passes.
    ''' </summary>
    Public Function ChkCompanyNumber(ByVal tVal1 As String) As Boolean
        Dim res As Boolean = False
        Dim Val1 As String

        Val1 = Replace(tVal1, "-", "")
        ' Any other length, after the hyphens are removed, returns False without further checks.
        If Len(Val1.ToString) = 10 Then
            Dim n1, n2, n3, n4, n5, n6, n7, n8, n9, n10 As String
            n1 = Mid(Val1, 1, 1)
            n2 = Mid(Val1, 2, 1)
            n3 = Mid(Val1, 3, 1)
            n4 = Mid(Val1, 4, 1)
            n5 = Mid(Val1, 5, 1)
            n6 = Mid(Val1, 6, 1)
            n7 = Mid(Val1, 7, 1)
            n8 = Mid(Val1, 8, 1)
            n9 = Mid(Val1, 9, 1)
            n10 = Mid(Val1, 10, 1)
            If IsNumeric(n1) AndAlso IsNumeric(n2) AndAlso IsNumeric(n3) AndAlso IsNumeric(n4) AndAlso IsNumeric(n5) AndAlso IsNumeric(n6) AndAlso IsNumeric(n7) AndAlso IsNumeric(n8) AndAlso IsNumeric(n9) AndAlso IsNumeric(n10) Then
                Try
                    ' Right(..., 1) keeps the ones digit, so 7 × 7 = 49 contributes 9. Option
                    ' Strict Off lets that one-character string become an Integer implicitly.
                    Dim x2 As Integer = Right(CStr(CDbl(n1) * 1), 1)
                    Dim x3 As Integer = Right(CStr(CDbl(n2) * 3), 1)
                    Dim x4 As Integer = Right(CStr(CDbl(n3) * 7), 1)
                    Dim x5 As Integer = Right(CStr(CDbl(n4) * 1), 1)
                    Dim x6 As Integer = Right(CStr(CDbl(n5) * 3), 1)
                    Dim x7 As Integer = Right(CStr(CDbl(n6) * 7), 1)
                    Dim x8 As Integer = Right(CStr(CDbl(n7) * 1), 1)
                    Dim x9 As Integer = Right(CStr(CDbl(n8) * 3), 1)
                    ' Unlike the lines above, the whole product is kept here, for example 9 × 5 =
                    ' 45, so that the branch below can split it into digits.
                    Dim x10 As Integer = CDbl(n9) * 5
                    Dim xresult As Integer
                    If x10 >= 10 Then
                        'mod issue : 9*5의 값이 "10" 이상 두자리로 나올 때 사업자번호 check 처리가 안되는 것을 수정하기 위해
                        '10 이상일때 10의 자리 값 + 1의 자리 값 + 10-1의 자리값
                        xresult = x2 + x3 + x4 + x5 + x6 + x7 + x8 + x9 + CDbl(Left(x10, 1)) + CDbl(Right(x10, 1)) + CDbl(n10)
                    Else
                        '10보다 작을 때
                        xresult = x2 + x3 + x4 + x5 + x6 + x7 + x8 + x9 + x10 + CDbl(n10)
                    End If

                    ' For example, a sum of 40 passes, while 41 fails.
                    If xresult Mod 10 = 0 Then
                        res = True
                    Else
                        res = False
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
        Return res
    End Function
    Public Sub LoadCompanyInfo()
    End Sub
    ''' <summary>
    ''' Each call names one setting under REGKEY_APPNAME and passes a fallback value as its last
    ''' argument. Nothing returned is kept here, so any effect comes from the calls themselves.
    ''' </summary>
    Public Sub initRegInfo()
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "NONE")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "VIEW_TOOLBAR", "FALSE")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "NOAUTOVIEW_UPDATE_HISTORY", "0")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "PRINT_SELECT", "FALSE")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "REPORT_PAPER_TYPE", "0")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PAPER_TYPE", "0")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "STARTUP_CLIENTLISTTYPE", "0")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "STARTUP_CLIENTLISTVIEW", "1")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID_KEEP", "False")
        Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "LAST_USERID", "")
    End Sub
    ''' <summary>
    ''' Sets every listed permission flag to False: VIEW, ADD, MOD and DEL for each slip type, plus
    ''' the base-info, report, import and export flags. After this call every check of these flags
    ''' denies.
    ''' </summary>
    Public Sub InitUserPermission()
        UserPermission.P_ADMIN = False
        UserPermission.P_SLIP_매출_VIEW = False
        UserPermission.P_SLIP_매출_ADD = False
        UserPermission.P_SLIP_매출_MOD = False
        UserPermission.P_SLIP_매출_DEL = False
        UserPermission.P_SLIP_매입_VIEW = False
        UserPermission.P_SLIP_매입_ADD = False
        UserPermission.P_SLIP_매입_MOD = False
        UserPermission.P_SLIP_매입_DEL = False
        UserPermission.P_SLIP_구매발주_VIEW = False
        UserPermission.P_SLIP_구매발주_ADD = False
        UserPermission.P_SLIP_구매발주_MOD = False
        UserPermission.P_SLIP_구매발주_DEL = False
        UserPermission.P_SLIP_생산의뢰_VIEW = False
        UserPermission.P_SLIP_생산의뢰_ADD = False
        UserPermission.P_SLIP_생산의뢰_MOD = False
        UserPermission.P_SLIP_생산의뢰_DEL = False
        UserPermission.P_SLIP_생산완료_VIEW = False
        UserPermission.P_SLIP_생산완료_ADD = False
        UserPermission.P_SLIP_생산완료_MOD = False
        UserPermission.P_SLIP_생산완료_DEL = False
        UserPermission.P_SLIP_반품_VIEW = False
        UserPermission.P_SLIP_반품_ADD = False
        UserPermission.P_SLIP_반품_MOD = False
        UserPermission.P_SLIP_반품_DEL = False
        UserPermission.P_SLIP_출고_VIEW = False
        UserPermission.P_SLIP_출고_ADD = False
        UserPermission.P_SLIP_출고_MOD = False
        UserPermission.P_SLIP_출고_DEL = False
        UserPermission.P_SLIP_입금_VIEW = False
        UserPermission.P_SLIP_입금_ADD = False
        UserPermission.P_SLIP_입금_MOD = False
        UserPermission.P_SLIP_입금_DEL = False
        UserPermission.P_SLIP_출금_VIEW = False
        UserPermission.P_SLIP_출금_ADD = False
        UserPermission.P_SLIP_출금_MOD = False
        UserPermission.P_SLIP_출금_DEL = False
        UserPermission.P_SLIP_QCAS_VIEW = False
        UserPermission.P_SLIP_QCAS_ADD = False
        UserPermission.P_SLIP_QCAS_MOD = False
        UserPermission.P_SLIP_QCAS_DEL = False
        UserPermission.P_BASE_INFO_VIEW = False
        UserPermission.P_BASE_INFO_ADD = False
        UserPermission.P_BASE_INFO_GDS_ADD = False
        UserPermission.P_REPORTVIEW = False
        UserPermission.P_REPORTPRINT = False
        UserPermission.P_IMPORT = False
        UserPermission.P_EXPORT = False
    End Sub
    ''' <summary>
    ''' Adds one grand-total sum for totalcolindex at the bottom and labels it "합계" in
    ''' titlecolindex. With ClearTotal set, existing subtotal rows are removed before the new total
    ''' is added.
    ''' </summary>
    Public Sub TotalUpdate(ByRef _grd As C1.Win.C1FlexGrid.C1FlexGrid, totalcolindex As Integer, titlecolindex As Integer, ClearTotal As Boolean)
        If _grd.Rows.Count > 1 Then
            _grd.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
            If ClearTotal Then
                _grd.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
            End If
            _grd.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, totalcolindex)
            '소계를 합계로
            _grd(_grd.Rows.Count - 1, titlecolindex) = "합계"
        End If
    End Sub
    ''' <summary>
    ''' Sums rows 1 to the end in ColIndex, subtotal rows included. The late-bound + converts
    ''' numeric text in cells, and each cell that fails to convert shows its own message box.
    ''' </summary>
    Public Function CalcColSum(ByRef grd As C1.Win.C1FlexGrid.C1FlexGrid, ColIndex As Integer) As Decimal
        Dim Temp As Decimal = 0
        Dim Ref As Decimal = 0

        If grd.Cols.Count > 1 Then
            For i As Integer = 1 To grd.Rows.Count - 1
                Try
                    Temp = Temp + grd(i, ColIndex)
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show("-------------------" & vbCrLf & "    오류 발생     " & vbCrLf & "-------------------" & vbCrLf & "발생함수 : CalcCol" & vbCrLf & "---------------------------------" & vbCrLf & ex.Message)
                    ' A failing cell adds nothing; the running sum is kept and the loop goes on.
                End Try
            Next
            ' Ref stays 0 when the grid has only one column, because the loop never runs then.
            Ref = Temp
        End If

        Return Ref
    End Function
    ''' <summary>
    ''' Normal draw mode stops the custom cell drawing that GridStyleEnable and GridColumnStyle turn
    ''' on.
    ''' </summary>
    Public Sub GridStyleDisable(ByRef fGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        fGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
    End Sub
    ''' <summary>
    ''' Returns the member name as text, for example "부정_배경강조", which is the key GridStyleEnable
    ''' used, so callers can look the style up in the grid's Styles.
    ''' </summary>
    Public Function GridStyleSetName(ByVal sty As GridStyleNames) As String
        Return [Enum].GetName(GetType(GridStyleNames), sty)
    End Function
    ''' <summary>
    ''' Registers the named highlight styles on this grid, then switches to OwnerDraw so the grid
    ''' raises its owner-draw event and form code can apply these styles cell by cell. The three
    ''' CRITICAL styles are identical.
    ''' </summary>
    Public Sub GridStyleEnable(ByRef fGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim cellStyle1 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("긍정_전경강조")
        cellStyle1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        cellStyle1.ForeColor = System.Drawing.Color.Black

        Dim cellstyle2 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("부정_전경강조")
        cellstyle2.BackColor = System.Drawing.SystemColors.Info
        cellstyle2.ForeColor = System.Drawing.Color.Red

        Dim cellstyle3 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("부정_배경강조")
        cellstyle3.BackColor = System.Drawing.Color.IndianRed
        cellstyle3.ForeColor = System.Drawing.Color.LightYellow

        Dim cellstyle4 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("부정_진한배경강조")
        cellstyle4.BackColor = System.Drawing.Color.DarkRed
        cellstyle4.ForeColor = System.Drawing.Color.LightYellow

        Dim cellstyle9 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("CRITICAL")
        cellstyle9.BackColor = System.Drawing.Color.Red
        cellstyle9.ForeColor = System.Drawing.Color.Yellow
        ' The bold font copies the grid's current font, so it follows any font set before this
        ' call.
        cellstyle9.Font = New Font(fGrid.Font, FontStyle.Bold)

        Dim cellstyle10 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("CRITICAL1")
        cellstyle10.BackColor = System.Drawing.Color.Red
        cellstyle10.ForeColor = System.Drawing.Color.Yellow
        cellstyle10.Font = New Font(fGrid.Font, FontStyle.Bold)

        Dim cellstyle11 As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add("CRITICAL2")
        cellstyle11.BackColor = System.Drawing.Color.Red
        cellstyle11.ForeColor = System.Drawing.Color.Yellow
        cellstyle11.Font = New Font(fGrid.Font, FontStyle.Bold)

        fGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
    End Sub
 
    ''' <summary>
    ''' Only registers one named style with the given colours and turns on OwnerDraw; nothing here
    ''' attaches the style to a column or cell.
    ''' </summary>
    Public Sub GridColumnStyle(ByRef fGrid As C1.Win.C1FlexGrid.C1FlexGrid, styName As String, bc As Color, fc As Color)
        Dim cellstyle As C1.Win.C1FlexGrid.CellStyle = fGrid.Styles.Add(styName)
        cellstyle.BackColor = bc
        cellstyle.ForeColor = fc
        fGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
    End Sub
    ''' <summary>
    ''' Saves only the visible rows and columns, header included, to a user-chosen file.
    ''' AddExtension with DefaultExt appends ".xls" when the user types no extension.
    ''' </summary>
    Public Sub ExportXLS(ByVal formobj As System.Windows.Forms.Form, ByRef fGrid As C1.Win.C1FlexGrid.C1FlexGrid, fname As String)
        Dim FileDialogBox As New SaveFileDialog
        With FileDialogBox
            .AddExtension = True
            .DefaultExt = "xls"                 '엑셀파일
            .Filter = "xls files (*.xls)|"         ' 저장파일형식
            .FilterIndex = 1
            .RestoreDirectory = True
            .FileName = fname
        End With
        If FileDialogBox.ShowDialog = DialogResult.OK Then
            Try
                ' The form is disabled and shows a wait cursor during the save; the Finally block
                ' restores both, even when SaveExcel throws.
                formobj.Enabled = False
                formobj.Cursor = Cursors.WaitCursor
                fGrid.SaveExcel(FileDialogBox.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.VisibleOnly)

                MessageBox.Show(FileDialogBox.FileName & " 파일 저장성공...", "저장성공", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("파일저장실패 : " & ex.Message)
            Finally
                formobj.Enabled = True
                formobj.Cursor = Cursors.Default
                FileDialogBox = Nothing

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Walks the control tree recursively, so textboxes inside panels or group boxes at any depth
    ''' are cleared too. Other control types are left unchanged.
    ''' </summary>
    Public Sub ClearAllTextbox(ByVal frm As Windows.Forms.Control)
        For Each ctl As Windows.Forms.Control In frm.Controls
            If TypeOf ctl Is Windows.Forms.TextBox Then
                TryCast(ctl, Windows.Forms.TextBox).Clear()
            End If

            If ctl.Controls.Count > 0 Then
                ClearAllTextbox(ctl)
            End If
        Next
    End Sub
    Public Sub InitSlipGridRow(ByRef grd As C1.Win.C1FlexGrid.C1FlexGrid, r As Integer)
        ' Row 0 is the header, so it and negative indexes are never cleared.
        If r <= 0 Then Exit Sub
        ' ClearFlags.All clears every kind of setting that flag covers for that row, not only its
        ' data.
        grd.Rows(r).Clear(C1.Win.C1FlexGrid.ClearFlags.All)
    End Sub
End Module
