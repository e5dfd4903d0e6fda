' A settings form that reads the single program-settings row from RF_PROGRAM_INFO into its
' controls and writes the edited values back. The hidden label lblServerDataState acts as a flag
' that Load설정 and Save설정 share: "0" means no row was read, so saving builds an INSERT, and "1"
' means a row exists, so saving builds an UPDATE. The Load handler sets the flag to "0" before
' Load설정 runs, so the flag reflects that query's result. A successful save sets the flag to "1",
' so later saves in the same session update instead of inserting again.
Imports vmmanager.modPublicEnum

Public Class fm설정

#Region "Form Event 영역"

    ''' <summary>
    ''' Resets the flag and combo before loading, so if the query fails the form keeps these
    ''' defaults and a later save inserts a new row.
    ''' </summary>
    Private Sub fm설정_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        '디버그용 라이브 초기화 간격 컨트롤은 웬만해서는 보이지말자
        panDebug1.Visible = False
        panDebug2.Visible = False

        lblServerDataState.Text = "0"
        ' Index 1 matches the value MakeSqlNew and MakeSqlUpdate write for INIT_TYPE, which is 2
        ' and maps back to index 1 on load.
        cb자동초기화간격.SelectedIndex = 1 '임시 1-매월초기화

        Load설정()

    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

#End Region

#Region "변수 지정 영역"

#End Region

#Region "Sub or Function 영역"

    ''' <summary>
    ''' Returns True only when RunQrySelect reports exactly one row and every control was filled
    ''' from it. Any other count, or any exception, leaves the controls at their defaults and the
    ''' flag at "0".
    ''' </summary>
    Private Function Load설정() As Boolean

        Dim OK As Boolean = False


        '-------------------------------------------------------------------------------------------------------
        '-----------------------------서버에서 해당 프로그램 설정 값을 불러온다---------------------------------
        '-------------------------------------------------------------------------------------------------------

        Dim idxResult As Integer = 0
        Dim strQry As String = ""

        strQry += "SELECT                                            " & vbCrLf
        strQry += "     [SW_USING_SITE_NAME]                         " & vbCrLf
        strQry += "    ,[INIT_TYPE]                                  " & vbCrLf
        strQry += "    ,[INIT_GDS_CNT]                               " & vbCrLf
        strQry += "    ,[AUTO_INIT_GDS]                              " & vbCrLf
        strQry += "    ,[AUTO_CARRIED]                               " & vbCrLf
        strQry += "    ,[VM_LIVE_INIT_TIME]                          " & vbCrLf
        strQry += "FROM                                              " & vbCrLf
        strQry += "     [RF_PROGRAM_INFO]                            " & vbCrLf

        Try

            ' OleRdr is a shared reader that this form does not declare. The Finally block below
            ' closes it whether the read worked or not.
            idxResult = RunQrySelect(strQry, OleRdr)

            If idxResult = 1 Then

                '정상적으로 하나의 설정 값을 읽었다.

                OleRdr.Read()

                ' INIT_TYPE is stored as a 1-based number and the combo index is 0-based. A stored
                ' 2 gives index 1, and a NULL is treated as 2, which also gives index 1.
                cb자동초기화간격.SelectedIndex = IIf(IsDBNull(OleRdr("INIT_TYPE")), 2, OleRdr("INIT_TYPE")) - 1  '값-1로 인덱스에 맞춰줌 0 1 2 3
                txt사용업체명.Text = IIf(IsDBNull(OleRdr("SW_USING_SITE_NAME")), "", OleRdr("SW_USING_SITE_NAME")) 'String
                ' When a column is NULL, the quantity and the live-signal interval both fall back
                ' to 10.
                nu자동초기화수량.Value = IIf(IsDBNull(OleRdr("INIT_GDS_CNT")), 10, OleRdr("INIT_GDS_CNT"))
                ' The stored integer is converted to Boolean, so 0 or NULL leaves the box
                ' unchecked and any non-zero value checks it.
                chk자동초기화함.Checked = IIf(IsDBNull(OleRdr("AUTO_INIT_GDS")), 0, OleRdr("AUTO_INIT_GDS"))
                chk자동재고이월함.Checked = IIf(IsDBNull(OleRdr("AUTO_CARRIED")), 0, OleRdr("AUTO_CARRIED"))
                nu장비라이브신호초기화간격.Value = IIf(IsDBNull(OleRdr("VM_LIVE_INIT_TIME")), 10, OleRdr("VM_LIVE_INIT_TIME"))

                OK = True

                ' Marks that a server row exists, so the next save builds an UPDATE instead of an
                ' INSERT.
                lblServerDataState.Text = "1"

            Else

                MessageBox.Show("설정 검색이 실패하였습니다." & vbCrLf &
                                "시스템 설정을 저장하세요.",
                                "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Stop)

            End If

        Catch ex As Exception
            MessageBox.Show("설정 검색이 검색이 실패하였습니다.", "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            MessageBox.Show(ex.Message)

        Finally

            Try
                ' The inner Try swallows a failed Close, for example when the query threw before
                ' the reader was opened, so the reader's state cannot hide the real error.
                OleRdr.Close()
            Catch ex As Exception

            End Try

        End Try

        Return OK

    End Function

#End Region

#Region "Button Event 영역"

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        ' Taking focus away from the input controls before validating makes any value still being
        ' typed into a NumericUpDown commit to its Value.
        btnSave.Focus()

        '입력 체크

        If txt사용업체명.Text.Trim = "" Then
            MessageBox.Show("시스템 사용업체명을 지정하세요.", "입력값 체크", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only the company name is checked here. The numeric limits come from the NumericUpDown
        ' controls themselves.
        If Save설정(EnumSaveType.TypeNewSave) = True Then
            MessageBox.Show("설정 저장이 성공 하였습니다.", "저장 성공", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("설정 저장이 실패 하였습니다.", "저장 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Picks the SQL from the flag, asks for confirmation, and runs the statement. It returns True
    ''' only when RunQryInsert returns 0.
    ''' </summary>
    Private Function Save설정(ByVal st As EnumSaveType) As Boolean

        Dim OK As Boolean = False
        Dim strQry As String = ""

        ' If the label holds anything other than "0" or "1", strQry stays empty.
        If lblServerDataState.Text = "0" Then
            strQry = MakeSqlNew()

        ElseIf lblServerDataState.Text = "1" Then
            strQry = MakeSqlUpdate()

        End If

        ' Button2 (Cancel) is the default button, so pressing Enter does not save by accident.
        Dim dr As DialogResult =
            MessageBox.Show("저장사항은 복구되지 않습니다." & vbCrLf & vbCrLf &
                            "설정값들을 정확하게 확인하세요." & vbCrLf & vbCrLf &
                            "현재 시스템 정보를 저장 하시겠습니까?",
                            "설정 저장 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        Dim idxResult As Integer
        If dr = Windows.Forms.DialogResult.Cancel Then
            ' Exiting here returns the function's default value, False, so the caller shows the
            ' failure message after a cancel.
            Exit Function
        Else
            Try

                idxResult = RunQryInsert(strQry)

                ' -1 is an error result. In that case OK stays False and no message appears here
                ' beyond the caller's failure notice.
                If Not idxResult = -1 Then '-1 에러

                    If idxResult = 0 Then
                        OK = True

                        ' After the first successful INSERT the flag flips, so pressing Save again
                        ' updates that row instead of inserting a duplicate.
                        lblServerDataState.Text = "1"

                    Else
                        MessageBox.Show("오류에 의해 처리가 중지되었습니다.")
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try

        End If

        Return OK

    End Function

#End Region

#Region "Query 생성 영역"

    ''' <summary>
    ''' Builds a T-SQL batch that first sets local variables from the controls and then inserts one
    ''' row from them.
    ''' </summary>
    Private Function MakeSqlNew() As String

        Dim strResult As String
        Dim Sql As String = ""

        strResult = ""

        Try

            Sql += " -- 변수 선언 시작                                 " & vbCrLf
            Sql += "DECLARE @SW_USING_SITE_NAME          NVARCHAR(50)  " & vbCrLf
            Sql += "DECLARE @INIT_TYPE                   INT           " & vbCrLf
            Sql += "DECLARE @INIT_GDS_CNT                INT           " & vbCrLf
            Sql += "DECLARE @AUTO_INIT_GDS               INT           " & vbCrLf
            Sql += "DECLARE @AUTO_CARRIED                INT           " & vbCrLf
            Sql += "DECLARE @VM_LIVE_INIT_TIME           INT           " & vbCrLf
            ' Doubling single quotes keeps a name such as O'Neil inside the string literal. SQL
            ' Server silently truncates anything beyond NVARCHAR(50) when assigning it to the
            ' variable.
            Sql += "SET @SW_USING_SITE_NAME          =   '" & txt사용업체명.Text.Trim.Replace("'", "''") & "'             " & vbCrLf
            ' INIT_TYPE is always written as 2, whatever the combo shows. On the next load this
            ' reappears as index 1.
            Sql += "SET @INIT_TYPE                   =   2" & "                                             " & vbCrLf
            Sql += "SET @INIT_GDS_CNT                =   " & nu자동초기화수량.Value & "                " & vbCrLf
            ' The checkbox states are written as 1 or 0, the same values Load설정 converts back into
            ' Checked.
            Sql += "SET @AUTO_INIT_GDS               =   " & IIf(chk자동초기화함.Checked, 1, 0) & "  " & vbCrLf
            Sql += "Set @AUTO_CARRIED                =   " & IIf(chk자동재고이월함.Checked, 1, 0) & "  " & vbCrLf
            Sql += "Set @VM_LIVE_INIT_TIME           =   " & nu장비라이브신호초기화간격.Value & "      " & vbCrLf
            Sql += "-- 변수 선언 끝                   " & vbCrLf

            Sql += "INSERT INTO [RF_PROGRAM_INFO]     " & vbCrLf
            Sql += "(                                 " & vbCrLf
            Sql += "     SW_USING_SITE_NAME           " & vbCrLf
            Sql += "     ,INIT_TYPE                   " & vbCrLf
            Sql += "     ,INIT_GDS_CNT                " & vbCrLf
            Sql += "     ,AUTO_INIT_GDS               " & vbCrLf
            Sql += "     ,AUTO_CARRIED                " & vbCrLf
            Sql += "     ,VM_LIVE_INIT_TIME           " & vbCrLf
            Sql += "    )                             " & vbCrLf
            Sql += "     VALUES                       " & vbCrLf
            Sql += "    (                             " & vbCrLf
            Sql += "      @SW_USING_SITE_NAME         " & vbCrLf
            Sql += "     ,@INIT_TYPE                  " & vbCrLf
            Sql += "     ,@INIT_GDS_CNT               " & vbCrLf
            Sql += "     ,@AUTO_INIT_GDS              " & vbCrLf
            Sql += "     ,@AUTO_CARRIED               " & vbCrLf
            Sql += "     ,@VM_LIVE_INIT_TIME          " & vbCrLf
            Sql += ");                                " & vbCrLf

            strResult = Sql

        Catch ex As Exception

            ' If building the string throws, an empty string is returned and then passed to
            ' RunQryInsert.
            strResult = ""

        End Try

        Return strResult

    End Function

    ''' <summary>
    ''' Uses the same variable block as MakeSqlNew, but sets the columns with an UPDATE instead of
    ''' inserting a row.
    ''' </summary>
    Private Function MakeSqlUpdate() As String

        Dim strResult As String
        Dim Sql As String = ""

        strResult = ""

        Try

            Sql += " -- 변수 선언 시작                                 " & vbCrLf
            Sql += "DECLARE @SW_USING_SITE_NAME          NVARCHAR(50)  " & vbCrLf
            Sql += "DECLARE @INIT_TYPE                   INT           " & vbCrLf
            Sql += "DECLARE @INIT_GDS_CNT                INT           " & vbCrLf
            Sql += "DECLARE @AUTO_INIT_GDS               INT           " & vbCrLf
            Sql += "DECLARE @AUTO_CARRIED                INT           " & vbCrLf
            Sql += "DECLARE @VM_LIVE_INIT_TIME           INT           " & vbCrLf
            Sql += "SET @SW_USING_SITE_NAME          =   '" & txt사용업체명.Text.Trim.Replace("'", "''") & "'             " & vbCrLf
            Sql += "SET @INIT_TYPE                   =   2" & "                                             " & vbCrLf
            Sql += "SET @INIT_GDS_CNT                =   " & nu자동초기화수량.Value & "                " & vbCrLf
            Sql += "SET @AUTO_INIT_GDS               =   " & IIf(chk자동초기화함.Checked, 1, 0) & "  " & vbCrLf
            Sql += "Set @AUTO_CARRIED                =   " & IIf(chk자동재고이월함.Checked, 1, 0) & "  " & vbCrLf
            Sql += "Set @VM_LIVE_INIT_TIME           =   " & nu장비라이브신호초기화간격.Value & "      " & vbCrLf
            Sql += "-- 변수 선언 끝                               " & vbCrLf

            ' The statement has no WHERE clause, so it overwrites every row in RF_PROGRAM_INFO.
            ' This matches Load설정, which accepts only a single-row result.
            Sql += "UPDATE [RF_PROGRAM_INFO]                    " & vbCrLf
            Sql += "SET                                           " & vbCrLf
            Sql += "     SW_USING_SITE_NAME   =    @SW_USING_SITE_NAME         " & vbCrLf
            Sql += "     ,INIT_TYPE           =    @INIT_TYPE                  " & vbCrLf
            Sql += "     ,INIT_GDS_CNT        =    @INIT_GDS_CNT               " & vbCrLf
            Sql += "     ,AUTO_INIT_GDS       =    @AUTO_INIT_GDS              " & vbCrLf
            Sql += "     ,AUTO_CARRIED        =    @AUTO_CARRIED               " & vbCrLf
            Sql += "     ,VM_LIVE_INIT_TIME   =    @VM_LIVE_INIT_TIME          " & vbCrLf
            Sql += "    /* --================================================ */       " & vbCrLf

            strResult = Sql

        Catch ex As Exception

            strResult = ""

        End Try

        Return strResult

    End Function

#End Region

End Class
