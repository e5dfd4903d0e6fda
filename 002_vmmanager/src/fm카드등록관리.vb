' Builds a blank card-registration Excel template, loads a filled-in copy back into the grid,
' validates each row and inserts the rows one by one into RF_CARD_INFO. The template numbers
' continue from the last registered card number shown in lbl최종등록카드번호, which is set when the form
' loads. That same label is the lower bound that validation enforces. Registration stops at the
' first row that fails, and each row's outcome is written to its 진행상태 cell.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Public Class fm카드등록관리

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets up the five-column layout, with header row 0 and column 0 fixed. With ResetRows False,
    ''' the loaded data rows are kept and only the column names, header text, alignment and
    ''' read-only setting are applied again. Later code finds cells by these column names, so the
    ''' names must match the template headers.
    ''' </summary>
    Private Sub InitGrid카드파일(ResetRows As Boolean)
        Try
            fgrid카드파일.DataSource = Nothing
            If (ResetRows = True) Then
                ' Leaves only the fixed header row, so the grid is empty before a file is loaded.
                fgrid카드파일.Rows.Count = 1
            End If

            fgrid카드파일.Cols.Count = 5
            fgrid카드파일.Rows.Fixed = 1
            fgrid카드파일.Cols.Fixed = 1
            fgrid카드파일.Cols(0).Name = "순번"
            fgrid카드파일.Cols(1).Name = "PRINTED_NUM1"
            fgrid카드파일.Cols(2).Name = "PRINTED_NUM2"
            fgrid카드파일.Cols(3).Name = "RFID_KEY"
            fgrid카드파일.Cols(4).Name = "진행상태"
            fgrid카드파일.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid카드파일.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid카드파일.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid카드파일.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid카드파일.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter

            fgrid카드파일.Cols(0).AllowEditing = False
            fgrid카드파일.Cols(1).AllowEditing = False
            fgrid카드파일.Cols(2).AllowEditing = False
            fgrid카드파일.Cols(3).AllowEditing = False
            fgrid카드파일.Cols(4).AllowEditing = False

            fgrid카드파일(0, "PRINTED_NUM1") = "PRINTED_NUM1"
            fgrid카드파일(0, "PRINTED_NUM2") = "PRINTED_NUM2"
            fgrid카드파일(0, "RFID_KEY") = "RFID_KEY"
            fgrid카드파일(0, "진행상태") = "진행상태"

            fgrid카드파일.SelectionMode = SelectionModeEnum.Cell
            fgrid카드파일.Font = New Font("굴림체", 12, FontStyle.Bold)
            fgrid카드파일.AutoSizeCols()
        Catch ex As Exception
            MessageBox.Show("InitGrid카드파일 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The grid is emptied before loading. After a successful load, the layout is applied again
    ''' without clearing rows, which restores the named columns over the loaded data.
    ''' </summary>
    Private Sub btnLoadXls_Click(sender As Object, e As EventArgs) Handles btnLoadXls.Click
        InitGrid카드파일(True)
        If (LoadXls(fgrid카드파일, "카드등록") = True) Then
            StripStatusLbl.Text = "읽기 성공"
            InitGrid카드파일(False)
        Else
            StripStatusLbl.Text = "읽기 실패:Sheet이름에 '카드등록'이 있어야합니다."
        End If
    End Sub

    Private Sub fm카드등록관리_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitGrid카드파일(True)
        ' This value is the starting point for the template numbers and the lower bound checked
        ' before registration.
        lbl최종등록카드번호.Text = dbfunc_LastRFNumber12()
    End Sub

    Private Sub btnSaveXls_Click(sender As Object, e As EventArgs) Handles btnSaveXls.Click

        Try
            Dim FileName As String
            ' Returns an empty string when no file name is chosen or the save fails. A non-numeric
            ' label makes CreateExcelSheet throw, and the Catch below reports that error.
            FileName = CreateExcelFile()
            If (FileName <> "") Then
                StripStatusLbl.Text = "양식파일 내려받기 성공"
                If MessageBox.Show("생성된 파일을 열어보시겠습니까?", "파일열기 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    ExecuteFileName(FileName)
                End If

            Else
                StripStatusLbl.Text = "양식파일 내려받기 실패"
            End If
        Catch ex As Exception
            StripStatusLbl.Text = "양식파일 내려받기 실패"
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function CreateExcelFile() As String
        CreateExcelFile = ""
        ' The shared workbook is cleared so that sheets from an earlier export do not build up.
        xlBook.Clear()
        xlBook.Sheets.Clear()   '모든 시트 제거
        xlBook.DefaultFont = New System.Drawing.Font("굴림체", 12)


        Call CreateExcelSheet("카드등록")   '시트 생성

        Dim xlsFile As String
        xlsFile = GetXlsFilename("카드등록.xls")
        If (xlsFile <> "") Then

            Try
                xlBook.Save(xlsFile)
                CreateExcelFile = xlsFile
            Catch ex As Exception

            End Try
        End If

    End Function

    ''' <summary>
    ''' Writes the header row and then 1000 rows of consecutive numbers after the last registered
    ''' number. The RFID_KEY and 진행상태 cells are left blank for the user to fill in. The text format
    ''' "@" on every column keeps the split numbers, such as "0001", as text.
    ''' </summary>
    Private Sub CreateExcelSheet(sheetname As String)

        Dim xl As XLSheet = xlBook.Sheets.Add(sheetname)

        Dim i As Integer = 0

        xl(i, 0).Value = "순번"
        xl(i, 1).Value = "PRINTED_NUM1"
        xl(i, 2).Value = "PRINTED_NUM2"
        xl(i, 3).Value = "RFID_KEY"
        xl(i, 4).Value = "진행상태"


        Dim stOrders As New XLStyle(xlBook)
        stOrders.Format = XLStyle.FormatDotNetToXL("@")
        stOrders.AlignHorz = XLAlignHorzEnum.Center
        stOrders.AlignVert = XLAlignVertEnum.Center
        xl.Columns(0).Style = stOrders
        xl.Columns(1).Style = stOrders
        xl.Columns(2).Style = stOrders
        xl.Columns(3).Style = stOrders
        xl.Columns(4).Style = stOrders

        xl.Columns(0).Width = 2000
        xl.Columns(1).Width = 2000
        xl.Columns(2).Width = 2000
        xl.Columns(3).Width = 2000
        xl.Columns(4).Width = 2000

        For i = 1 To 1000
            ' For example, if the label is 1000000, row 1 gets 1000001.
            xl(i, 0).Value = CInt(lbl최종등록카드번호.Text) + i
            ' The first four digits become PRINTED_NUM1 and the last four become PRINTED_NUM2, so
            ' 1000001 becomes "1000" and "0001". A seven-digit number therefore shares its middle
            ' digit between the two parts.
            xl(i, 1).Value = Microsoft.VisualBasic.Left(xl(i, 0).Value, 4)
            xl(i, 2).Value = Microsoft.VisualBasic.Right(xl(i, 0).Value, 4)
            xl(i, 3).Value = ""
            xl(i, 4).Value = ""

        Next


    End Sub

    ''' <summary>
    ''' Checks the rows from top to bottom. At the first bad row it shows a message, selects that
    ''' row and returns False, so nothing is inserted unless every row passes.
    ''' </summary>
    Private Function Chk카드등록번호검증(ByRef g As C1FlexGrid, LastRegistedNum As String) As Boolean
        Chk카드등록번호검증 = False

        For i As Integer = 1 To g.Rows.Count - 1
            If (IsNothing(g.Item(i, "순번")) = True OrElse IsNothing(g.Item(i, "PRINTED_NUM1")) = True OrElse _
                IsNothing(g.Item(i, "PRINTED_NUM2")) = True OrElse IsNothing(g.Item(i, "RFID_KEY")) = True) Then
                MessageBox.Show("빈자리가 있으면 안됩니다. 필요없는 줄은 삭제해주세요.", "형식오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g.Select(i, g.Cols("순번").Index)
                Exit Function
            End If
            ' The 순번 text must equal PRINTED_NUM1 followed by PRINTED_NUM2, for example "1000" &
            ' "0001" = "1000001". Rows edited out of that pattern are rejected.
            If (g.Item(i, 0).ToString <> g.Item(i, 1).ToString + g.Item(i, 2).ToString) Then
                MessageBox.Show("순번과 인쇄번이 다릅니다." & vbCrLf & "1000001 ->  1000  0001 형식입니다.", "형식오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g.Select(i, g.Cols("순번").Index)
                Exit Function
            End If

            ' RFID_KEY must be exactly 8 characters long. Its content is not checked.
            If (Len(g.Item(i, "RFID_KEY").ToString) <> 8) Then
                MessageBox.Show("RFID_KEY의 길이는 8자리입니다.", "형식오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g.Select(i, g.Cols("RFID_KEY").Index)
                Exit Function
            End If

            ' Rejects any row whose 순번 is not after the last registered number, so numbers that
            ' were already issued are not reused.
            If (LastRegistedNum >= g.Item(i, "순번")) Then
                MessageBox.Show("카드등록은 최종등록번호 이후 부터 시작되어야 합니다.", "형식오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g.Select(i, g.Cols("순번").Index)
                Exit Function
            End If
        Next

        Chk카드등록번호검증 = True

    End Function

    Private Sub btn등록시작_Click(sender As Object, e As EventArgs) Handles btn등록시작.Click
        ' Only the header row is present, so no file has been loaded.
        If (fgrid카드파일.Rows.Count <= 1) Then
            MessageBox.Show("RF카드 파일을 불러오세요.")
            Exit Sub
        End If

        If (Chk카드등록번호검증(fgrid카드파일, lbl최종등록카드번호.Text.Trim) = False) Then
            StripStatusLbl.Text = "파일포맷 검증 실패.."
            Exit Sub
        End If

        StripStatusLbl.Text = "파일포맷 검증 성공.."

        Me.Cursor = Cursors.WaitCursor
        ' Both buttons stay disabled during the inserts. DoEvents in dbfunc_RegCard processes UI
        ' messages, so without this the user could reload the grid or start a second run mid-loop.
        btnLoadXls.Enabled = False
        btn등록시작.Enabled = False
        If (dbfunc_RegCard(fgrid카드파일) = False) Then
            StripStatusLbl.Text = "카드등록 DB작업 실패.."
            btnLoadXls.Enabled = True
            btn등록시작.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        btnLoadXls.Enabled = True
        btn등록시작.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends one INSERT per grid row, storing RFID_KEY as a quoted string with single quotes
    ''' doubled and 순번 as a number in PRINTED_NUM. Each insert is sent on its own, so rows before a
    ''' failure stay inserted and are marked 저장성공. The failing row is marked 저장실패 and later rows
    ''' keep an empty status.
    ''' </summary>
    Private Function dbfunc_RegCard(ByRef g As C1FlexGrid) As Boolean
        dbfunc_RegCard = False

        Dim strQuery As String

        Try
            For i As Integer = 1 To g.Rows.Count - 1
                strQuery = ""
                strQuery += "INSERT INTO [RF_CARD_INFO]                    " & vbCrLf
                strQuery += "(                                             " & vbCrLf
                strQuery += "            [RFID_KEY]                        " & vbCrLf
                strQuery += "           ,[PRINTED_NUM]                     " & vbCrLf
                strQuery += "           )                                  " & vbCrLf
                strQuery += "     VALUES                                   " & vbCrLf
                strQuery += "           (                                  " & vbCrLf
                strQuery = strQuery & "            '" & Replace(CStr(g.Item(i, "RFID_KEY")), "'", "''") & "' " & vbCrLf
                strQuery = strQuery & "           , " & CLng(g.Item(i, "순번")) & "      " & vbCrLf
                strQuery += "           )                                  " & vbCrLf

                Try
                    ' Selecting the row being processed shows the user the current progress.
                    g.Select(i, g.Cols("순번").Index)

                    ' 0 means success. 1 is reported as a duplicate card number and 2 as a
                    ' data-length error. -1, 3 and any other code are shown as errors. Every
                    ' non-zero code ends the run with False.
                    Select Case RunQryInsert(strQuery)
                        Case -1
                            StripStatusLbl.Text = "카드번호 생성 INSERT 오류"
                            g(i, "진행상태") = "저장실패"
                            Exit Function
                        Case 0
                            StripStatusLbl.Text = "카드번호 생성 INSERT 성공"
                            g(i, "진행상태") = "저장성공"
                        Case 1
                            StripStatusLbl.Text = "카드번호 생성 INSERT 오류(카드번호 중복)"
                            g(i, "진행상태") = "저장실패"
                            Exit Function
                        Case 2
                            StripStatusLbl.Text = "카드번호 생성 INSERT 오류(입력데이타 길이)"
                            g(i, "진행상태") = "저장실패"
                            Exit Function
                        Case 3
                            StripStatusLbl.Text = "카드번호 생성 INSERT  - 기타 DB오류"
                            g(i, "진행상태") = "저장실패"
                            Exit Function
                        Case Else
                            StripStatusLbl.Text = "카드번호 생성 INSERT  - 기타 DB오류"
                            g(i, "진행상태") = "저장실패"
                            Exit Function
                    End Select
                Catch ex As Exception
                    Try
                        ' OleRdr may have been left open when the insert threw, so closing it is
                        ' attempted here. Any error from the close is ignored.
                        OleRdr.Close()
                    Catch ex2 As Exception

                    End Try
                    g(i, "진행상태") = "저장실패"
                    Exit Function
                End Try
                ' Lets the grid repaint the status and selection between inserts.
                Application.DoEvents()
            Next
            dbfunc_RegCard = True

        Catch ex As Exception
            StripStatusLbl.Text = "카드번호 생성 INSERT를 하였으나 에러발생"
        Finally
            Try
                ' Runs on every exit path, including the early Exit Function inside the loop, so
                ' the reader is always closed. An error from the close is ignored.
                OleRdr.Close()
            Catch ex As Exception

            End Try

        End Try
    End Function
End Class
