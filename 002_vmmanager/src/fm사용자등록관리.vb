Imports C1.Win.C1FlexGrid
Public Class fm사용자등록관리
    ''' <summary>
    ''' Disposing the form closes it and releases its controls, so the grid and any loaded rows are
    ''' discarded with it.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Lays out the grid as seven named columns. ResetRows True empties it down to the header row,
    ''' as before a load. False keeps the rows that LoadXls just filled and only reapplies the
    ''' layout. The string indexers used later, such as g(row, "학년"), depend on the names set here.
    ''' </summary>
    Private Sub InitGrid사용자등록관리(ByVal ResetRows As Boolean)
        Try
            fgrid사용자등록관리.DataSource = Nothing '선 데이타 소스를 끊어야 다음문이 살아난다.  그리드의 모든 속성을 다시 계산한다.
            If ResetRows Then
                ' A row count of 1 leaves only the fixed header row, so rows from an earlier load
                ' are dropped.
                fgrid사용자등록관리.Rows.Count = 1
                fgrid사용자등록관리.Cols.Count = 7
                fgrid사용자등록관리.Rows.Fixed = 1
                fgrid사용자등록관리.Cols.Fixed = 1
            Else
                ' Forcing seven columns here ensures that the 진행상태 column exists after a load;
                ' dbfunc_RegUser writes each row's result into it.
                fgrid사용자등록관리.Cols.Count = 7
                fgrid사용자등록관리.Rows.Fixed = 1
                fgrid사용자등록관리.Cols.Fixed = 1
            End If
            ' Names are assigned by position, so the loaded sheet must keep the order 순번, 학년, 반,
            ' 번호, 성명, 전화. Otherwise validation and the insert read the wrong cells.
            fgrid사용자등록관리.Cols(0).Name = "순번"
            fgrid사용자등록관리.Cols(1).Name = "학년"
            fgrid사용자등록관리.Cols(2).Name = "반"
            fgrid사용자등록관리.Cols(3).Name = "번호"
            fgrid사용자등록관리.Cols(4).Name = "성명"
            fgrid사용자등록관리.Cols(5).Name = "전화"
            fgrid사용자등록관리.Cols(6).Name = "진행상태"

            fgrid사용자등록관리.Cols(0).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(3).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(4).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(5).TextAlignFixed = TextAlignEnum.CenterCenter
            fgrid사용자등록관리.Cols(6).TextAlignFixed = TextAlignEnum.CenterCenter

            ' Every column is read-only, so the grid changes only by reloading a sheet or through
            ' the status that the insert writes.
            fgrid사용자등록관리.Cols(0).AllowEditing = False
            fgrid사용자등록관리.Cols(1).AllowEditing = False
            fgrid사용자등록관리.Cols(2).AllowEditing = False
            fgrid사용자등록관리.Cols(3).AllowEditing = False
            fgrid사용자등록관리.Cols(4).AllowEditing = False
            fgrid사용자등록관리.Cols(5).AllowEditing = False
            fgrid사용자등록관리.Cols(6).AllowEditing = False

            ' Header captions go into fixed row 0. Column 0's header cell is not written here.
            fgrid사용자등록관리(0, "학년") = "학년"
            fgrid사용자등록관리(0, "반") = "반"
            fgrid사용자등록관리(0, "번호") = "번호"
            fgrid사용자등록관리(0, "성명") = "성명"
            fgrid사용자등록관리(0, "전화") = "전화"
            fgrid사용자등록관리(0, "진행상태") = "진행상태"

            fgrid사용자등록관리.SelectionMode = SelectionModeEnum.Cell
            fgrid사용자등록관리.Font = New System.Drawing.Font("굴림체", 12, FontStyle.Bold)
            ' Column widths are recalculated after the font change so that they fit the bold
            ' 12-point text.
            fgrid사용자등록관리.AutoSizeCols()
        Catch ex As System.Exception
            MessageBox.Show("InitGrid사용자등록관리 오류", "오류정보", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The grid is reset first so that rows and status values from an earlier run cannot mix with
    ''' the new load. The sheet must be named 카드사용자등록, the same name CreateExcelSheet gives the
    ''' template.
    ''' </summary>
    Private Sub btnLoadXls_Click(sender As Object, e As EventArgs) Handles btnLoadXls.Click
        InitGrid사용자등록관리(True)

        If modGlobalFunction.LoadXls(fgrid사용자등록관리, "카드사용자등록") Then
            StripStatusLbl.Text = "읽기 성공"
            ' On success the rows just loaded are kept while names, captions and the seventh
            ' column are reapplied.
            InitGrid사용자등록관리(False)
        Else
            StripStatusLbl.Text = "읽기 실패:Sheet이름에 '카드사용자등록'이 있어야합니다."
        End If
    End Sub

    Private Sub fm사용자등록관리_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitGrid사용자등록관리(True)
    End Sub
    Private Sub btnSaveXls_Click(sender As Object, e As EventArgs) Handles btnSaveXls.Click
        ' A site name is required because it becomes part of the template's file name.
        If txt현장명.Text.Trim = "" Then
            MessageBox.Show("현장명을 먼저 검색하세요.", "현장 지정 확인", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try

            ' CreateExcelFile returns an empty string when no file name is chosen or when saving
            ' fails.
            Dim xlsFilename As String = CreateExcelFile()
            If xlsFilename <> "" Then
                StripStatusLbl.Text = "양식파일 내려받기 성공"
                ' The default button is Cancel (Button2), so pressing Enter does not open the
                ' file.
                If MessageBox.Show("생성된 파일을 열어보시겠습니까?", "파일열기 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    modGlobalFunction.ExecuteFileName(xlsFilename)
                End If
            Else
                StripStatusLbl.Text = "양식파일 내려받기 실패"
            End If
        Catch ex As System.Exception
            StripStatusLbl.Text = "양식파일 내려받기 실패"
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the one-sheet template in xlBook and saves it. Clearing the book and its sheets first
    ''' means only the template sheet is written, even if xlBook was used before. For site 본관, the
    ''' name passed to GetXlsFilename is 카드사용자등록(본관).xls. An exception from Save is swallowed, so
    ''' the caller just gets an empty string.
    ''' </summary>
    Private Function CreateExcelFile() As String
        CreateExcelFile = ""
        xlBook.Clear()
        xlBook.Sheets.Clear()
        xlBook.DefaultFont = New System.Drawing.Font("굴림체", 12)

        CreateExcelSheet("카드사용자등록")

        Dim xlFilename As String = modGlobalFunction.GetXlsFilename("카드사용자등록(" & txt현장명.Text.Trim & ").xls")
        If xlFilename <> "" Then
            Try
                xlBook.Save(xlFilename)
                Return xlFilename

            Catch ex As System.Exception
            End Try

        End If

    End Function
    ''' <summary>
    ''' Writes the six header cells in row 0 and styles six columns. There is no 진행상태 column,
    ''' because the grid adds that itself after loading.
    ''' </summary>
    Private Sub CreateExcelSheet(sheetname As String)
        Dim sheet As C1.C1Excel.XLSheet = xlBook.Sheets.Add(sheetname)
        Dim row_num As Integer = 0

        sheet(row_num, 0).Value = "순번"
        sheet(row_num, 1).Value = "학년"
        sheet(row_num, 2).Value = "반"
        sheet(row_num, 3).Value = "번호"
        sheet(row_num, 4).Value = "성명"
        sheet(row_num, 5).Value = "전화"


        Dim styleText As New C1.C1Excel.XLStyle(xlBook)
        ' The "@" format marks the columns as text in Excel, so entries like phone numbers keep
        ' their leading zeros instead of being turned into numbers.
        styleText.Format = C1.C1Excel.XLStyle.FormatDotNetToXL("@")

        styleText.AlignHorz = C1.C1Excel.XLAlignHorzEnum.Center
        styleText.AlignVert = C1.C1Excel.XLAlignVertEnum.Center


        sheet.Columns(0).Style = styleText
        sheet.Columns(1).Style = styleText
        sheet.Columns(2).Style = styleText
        sheet.Columns(3).Style = styleText
        sheet.Columns(4).Style = styleText
        sheet.Columns(5).Style = styleText

        ' All six columns get the same fixed width.
        sheet.Columns(0).Width = 2000
        sheet.Columns(1).Width = 2000
        sheet.Columns(2).Width = 2000
        sheet.Columns(3).Width = 2000
        sheet.Columns(4).Width = 2000
        sheet.Columns(5).Width = 2000

    End Sub

    ''' <summary>
    ''' Scans the data rows top to bottom. At the first row with any of the six input cells missing,
    ''' it shows a message, selects that row's 순번 cell and returns False. Only Nothing counts as
    ''' missing, so a cell holding an empty string passes. 진행상태 is not checked because it is empty
    ''' until registration.
    ''' </summary>
    Private Function Chk사용자등록번호검증(ByRef g As C1FlexGrid) As Boolean
        Chk사용자등록번호검증 = False

        For row As Integer = 1 To g.Rows.Count - 1
            If IsNothing(g(row, "순번")) OrElse IsNothing(g(row, "학년")) OrElse IsNothing(g(row, "반")) OrElse IsNothing(g(row, "번호")) _
                OrElse IsNothing(g(row, "성명")) OrElse IsNothing(g(row, "전화")) Then
                MessageBox.Show("빈자리가 있으면 안됩니다. 필요없는 줄은 삭제해주세요.", "형식오류", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g.Select(row, g.Cols("순번").Index)
                Exit Function
            End If
        Next
        Chk사용자등록번호검증 = True
    End Function

    ''' <summary>
    ''' Checks run in a fixed order: a site is selected, rows are loaded, the rows validate, and
    ''' only then are inserts sent.
    ''' </summary>
    Private Sub btn등록시작_Click(sender As Object, e As EventArgs) Handles btn등록시작.Click

        If lbl현장코드.Text.Trim = "" Then
            MessageBox.Show("사용자들이 소속된 현장을 선택하세요." & vbNewLine & vbNewLine & "검색된 현장명이 없다면" & vbNewLine & vbNewLine & "현장등록을 먼저하세요.")
            txt현장명.Focus()
            Exit Sub
        End If

        ' A count of 1 means only the header row exists, so there is nothing to register.
        If fgrid사용자등록관리.Rows.Count <= 1 Then
            MessageBox.Show("카드 사용자등록 파일을 불러오세요.")
            Exit Sub
        End If

        If Not Chk사용자등록번호검증(fgrid사용자등록관리) Then
            StripStatusLbl.Text = "파일포맷 검증 실패.."
            Exit Sub
        End If
        StripStatusLbl.Text = "파일포맷 검증 성공.."

        Me.Cursor = Cursors.WaitCursor
        ' Both buttons are disabled while inserting because DoEvents in the insert loop still
        ' processes clicks. A reload mid-run would replace the rows being read.
        btnLoadXls.Enabled = False
        btn등록시작.Enabled = False

        If Not dbfunc_RegUser(fgrid사용자등록관리) Then
            StripStatusLbl.Text = "사용자등록 DB작업 실패.."
        Else
            StripStatusLbl.Text = "사용자등록 DB작업 성공.."
        End If

        ' The buttons and the cursor are restored whether the insert succeeded or failed.
        btnLoadXls.Enabled = True
        btn등록시작.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string. Doubling single quotes keeps a value
    ''' like O'Neil inside the quoted SQL literal as O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    ''' <summary>
    ''' Sends one INSERT batch per grid row in order and records each outcome in 진행상태. It stops at
    ''' the first failure, and rows inserted before that stay inserted because each batch runs on
    ''' its own. It returns True only when every row returns 0.
    ''' </summary>
    Private Function dbfunc_RegUser(ByRef g As C1FlexGrid) As Boolean
        dbfunc_RegUser = False

        Try
            Dim sql As String

            For row As Integer = 1 To g.Rows.Count - 1
                sql = ""
                sql += "DECLARE @SITE_ID               INT           " & vbNewLine
                sql += "DECLARE @USER_SITE_INFO        NVARCHAR(50)  " & vbNewLine
                sql += "DECLARE @구분1                 NVARCHAR(10)  " & vbNewLine
                sql += "DECLARE @구분2                 NVARCHAR(10)  " & vbNewLine
                sql += "DECLARE @구분3                 NVARCHAR(10)  " & vbNewLine
                sql += "DECLARE @USER_NAME             NVARCHAR(50)  " & vbNewLine
                sql += "DECLARE @USER_TEL              NVARCHAR(50)  " & vbNewLine
                sql += "DECLARE @USER_REGISTED_DATE    NVARCHAR(50)  " & vbNewLine

                ' The site code is placed unquoted because @SITE_ID is declared INT.
                sql += "SET  @SITE_ID            = " & lbl현장코드.Text & "       " & vbNewLine
                ' Row values 학년 3, 반 2, 번호 15 produce the text '3학년2반15번'.
                sql += "SET  @USER_SITE_INFO     ='" & SqlText(g(row, "학년")) & "학년" & SqlText(g(row, "반")) & "반" & SqlText(g(row, "번호")) & "번'" & vbNewLine
                sql += "SET  @구분1              ='" & SqlText(g(row, "학년")) & "'" & vbNewLine
                sql += "SET  @구분2              ='" & SqlText(g(row, "반")) & "'  " & vbNewLine
                sql += "SET  @구분3              ='" & SqlText(g(row, "번호")) & "'" & vbNewLine
                sql += "SET  @USER_NAME          ='" & SqlText(g(row, "성명")) & "'" & vbNewLine
                sql += "SET  @USER_TEL           ='" & SqlText(g(row, "전화")) & "'" & vbNewLine
                ' The server's current time is assigned to an NVARCHAR variable, so it is stored
                ' as text.
                sql += "SET  @USER_REGISTED_DATE = GETDATE()                   " & vbNewLine

                sql += "INSERT INTO [RF_USER_INFO]            " & vbNewLine
                sql += "          (                           " & vbNewLine
                sql += "            [SITE_ID]                 " & vbNewLine
                sql += "           ,[USER_SITE_INFO]          " & vbNewLine
                sql += "           ,[구분1]                   " & vbNewLine
                sql += "           ,[구분2]                   " & vbNewLine
                sql += "           ,[구분3]                   " & vbNewLine
                sql += "           ,[USER_NAME]               " & vbNewLine
                sql += "           ,[USER_TEL]                " & vbNewLine
                sql += "           ,[USER_REGISTED_DATE]      " & vbNewLine
                sql += "           )                          " & vbNewLine
                sql += "     VALUES                           " & vbNewLine
                sql += "           (                          " & vbNewLine
                sql += "            @SITE_ID                  " & vbNewLine
                sql += "           ,@USER_SITE_INFO           " & vbNewLine
                sql += "           ,@구분1                    " & vbNewLine
                sql += "           ,@구분2                    " & vbNewLine
                sql += "           ,@구분3                    " & vbNewLine
                sql += "           ,@USER_NAME                " & vbNewLine
                sql += "           ,@USER_TEL                 " & vbNewLine
                sql += "           ,@USER_REGISTED_DATE       " & vbNewLine
                sql += "           )                          " & vbNewLine

                Try

                    ' The row is selected before its insert so the user can see which row is being
                    ' processed.
                    g.Select(row, g.Cols("순번").Index)
                    ' Judging by the status texts, 0 means success, 1 a duplicate, 2 an input
                    ' length problem, and -1, 3 or any other value another database error. Every
                    ' nonzero value ends the run at this row.
                    Select Case RunQryInsert(sql)
                        Case -1
                            StripStatusLbl.Text = "카드사용자 등록 INSERT 오류"
                            g(row, "진행상태") = "저장실패"
                            Exit Function
                        Case 0
                            StripStatusLbl.Text = "카드사용자 등록 INSERT 성공"
                            g(row, "진행상태") = "저장성공"
                        Case 1
                            StripStatusLbl.Text = "카드사용자 등록 INSERT 오류(중복)"
                            g(row, "진행상태") = "저장실패"
                            Exit Function
                        Case 2
                            StripStatusLbl.Text = "카드사용자 등록 INSERT 오류(입력데이타 길이)"
                            g(row, "진행상태") = "저장실패"
                            Exit Function
                        Case 3
                            StripStatusLbl.Text = "카드사용자 등록 INSERT  - 기타 DB오류"
                            g(row, "진행상태") = "저장실패"
                            Exit Function
                        Case Else
                            StripStatusLbl.Text = "카드사용자 등록 INSERT  - 기타 DB오류"
                            g(row, "진행상태") = "저장실패"
                            Exit Function
                    End Select

                Catch ex As System.Exception
                    ' OleRdr is closed in its own Try so that a failure to close does not hide the
                    ' row failure. The status label is not updated on this path.
                    Try
                        OleRdr.Close()
                    Catch e As System.Exception
                    End Try
                    g(row, "진행상태") = "저장실패"
                    Exit Function
                End Try
                ' DoEvents lets the grid repaint each row's selection and status during a long
                ' run.
                Application.DoEvents()
            Next
            ' Reached only after the loop finished with every row returning 0.
            dbfunc_RegUser = True
            Exit Function
        Catch ex As System.Exception
            StripStatusLbl.Text = "카드사용자 등록 INSERT를 하였으나 에러발생"
        Finally
            Try
                OleRdr.Close()
            Catch ex As System.Exception
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Both a click on the name box and a click on the label open the site search. If ReciveValue1
    ''' comes back empty, the current site code and name stay unchanged.
    ''' </summary>
    Private Sub lblFind현장_Click(sender As Object, e As EventArgs) Handles txt현장명.Click, lblFind현장.Click
        modGlobalFunction.InitSendValue()
        fm현장검색.ShowDialog()
        If modGlobalVal.ReciveValue1 <> "" Then
            ' ReciveValue1 supplies the site code that dbfunc_RegUser places into @SITE_ID, and
            ' ReciveValue2 supplies the displayed name used in the template file name.
            lbl현장코드.Text = modGlobalVal.ReciveValue1
            txt현장명.Text = modGlobalVal.ReciveValue2
        End If
    End Sub
End Class
