' The main window of the program. On load it stops if no database connection is open, and
' otherwise points two table adapters at the shared connection string, prepares the help file,
' grids and title, and fills the site grid. It then checks for missing basic settings, items and
' opening stock, and offers to open the matching setup dialog for each one. On closing it asks for
' confirmation, and only on OK does it close the database and clear DbConnectStatus.
' DbConnectStatus, SqlConnectString and Ups_FIRST_PASS_CHANGED are module-level state that this
' form both reads and changes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The help file is expected beside the executable. It is only assigned to
    ''' HelpProvider1.HelpNamespace in Load, so the help menu relies on Load having got past the
    ''' connection check.
    ''' </summary>
    Private strHelpPath As String = IO.Path.Combine(Application.StartupPath, "VMHelp.chm")

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub VM도움말ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VM도움말ToolStripMenuItem.Click

        ' Any exception from ShowHelp, such as one caused by a missing help file, is swallowed,
        ' and the menu click then does nothing visible.
        Try
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnu프로그램정보_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu프로그램정보.Click
        fmAbout.ShowDialog()
    End Sub

    Private Sub mnuDB연결속성_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDB연결속성.Click
        fmChangeDbPath.ShowDialog()
    End Sub

    Private Sub fmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Button2 (Cancel) is the default, so pressing Enter keeps the window open. Cancelling
        ' leaves the connection and DbConnectStatus untouched.
        If MessageBox.Show("프로그램을 종료 하시겠습니까?", "종료 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
            Call funcDatabaseClose()
            DbConnectStatus = False
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub


    Private Sub fmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If DbConnectStatus = False Then

            MessageBox.Show("서버와 접속이 실패하였습니다." & vbCrLf & "통신확인 후 다시 로그인 하세요.", "서버접속 오류알림", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Call Shell(REGKEY_APPPATH & "\" & "SeldarioLauncher.exe", AppWinStyle.NormalFocus)
            ' When no server connection is open, the user is told to log in again, the launcher in
            ' REGKEY_APPPATH is started through Shell, and this window is disposed and loads nothing.
            Me.Dispose()
            ' Without this exit, the adapter and grid setup below would run against the disposed
            ' form.
            Exit Sub
        End If


        '== initDb ==
        Me.사용자별카드발급현황리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        ' With ClearBeforeFill set, each Fill replaces the table's rows instead of appending
        ' copies of them.
        Me.사용자별카드발급현황리스트TableAdapter.ClearBeforeFill = True
        Me.보유카드발급현황리스트TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        Me.보유카드발급현황리스트TableAdapter.ClearBeforeFill = True

        Me.HelpProvider1.HelpNamespace = strHelpPath


        ' This check only warns the user; loading continues whatever they answer.
        If Ups_FIRST_PASS_CHANGED = False Then
            MessageBox.Show("최초 기본 비밀번호가 변경되지 않았습니다." & vbCrLf & vbCrLf & "사용자 보안을 위해 변경을 권장합니다.", "비밀번호 변경 안내", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End If

        Me.Text = Me.Text & "   Ver: " & Application.ProductVersion

        GridColumnStyle(fgrid품목재고현황, "ColumnColor1", Color.Moccasin, Color.Black)


        ' The grids are laid out before any data is loaded. The site grid is then filled, and its
        ' subtotal is computed from the rows that were just loaded.
        InitGrid현장정보()
        InitGrid장비별품목지급집계()
        InitGrid사용자별품목지급집계()
        InitGrid품목재고현황()

        Load현장정보()

        GlobalSubTotalCalc(fgrid현장정보, False)

        ' This runs last in Load, so any setup dialog it opens appears modally before Load
        ' returns.
        Call sub_기초정보입력체크()


    End Sub

    Private Sub sub_기초정보입력체크()

        Dim strMsg As String = ""


        ' Whichever button is pressed, the checks go on to the item check.
        If func_기초설정_IsNull() = True Then

            strMsg = ""

            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "저장된 기초 설정이 없습니다." & vbCrLf
            strMsg = strMsg & "최초 설치후 기초 설정 지정이 되어 있어야" & vbCrLf
            strMsg = strMsg & "사용자 월 배정수량 자동초기화 기능 및 기타" & vbCrLf
            strMsg = strMsg & "자동화 기능이 동작합니다." & vbCrLf
            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "기초 설정은 설정 창을 실해한 후" & vbCrLf
            strMsg = strMsg & "값들을 입력후 저장하면 됩니다." & vbCrLf
            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "기초설정 자료 생성을 위해 설정창을 열겠습니까?" & vbCrLf

            If MessageBox.Show(strMsg, "기초설정 오류알림", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.OK Then
                fm설정.ShowDialog()


            End If


        End If

        ' Pressing Cancel here ends the method and skips the opening-stock check. Pressing OK
        ' continues even if the item dialog saved nothing.
        If func_품목_isNull() = True Then
            strMsg = ""
            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "저장된 품목이 없습니다." & vbCrLf
            strMsg = strMsg & "최초 설치후 기초 품목 입력 되어 있어야" & vbCrLf
            strMsg = strMsg & "전체 시스템 운영 및 자동화기능이 원할하게 됩니다." & vbCrLf
            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "품목등록창을 열겠습니까?" & vbCrLf
            If MessageBox.Show(strMsg, "기초 품목등록 오류알림", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.OK Then

                fm품목등록관리.ShowDialog()
            Else
                Exit Sub
            End If

        End If

        If func_기초재고_IsNull() = True Then

            strMsg = ""

            strMsg = strMsg & "-------------------------------" & vbCrLf
            strMsg = strMsg & "저장된 기초 재고가 없습니다." & vbCrLf
            strMsg = strMsg & "최초 설치후 기초재고 지정이 되어 있어야" & vbCrLf
            strMsg = strMsg & "재고 관련 기능이 동작합니다." & vbCrLf
            strMsg = strMsg & "-------------------------------" & vbCrLf

            ' The message's example: to get opening stock for October, set the closing window to
            ' September and run the total and then the close.
            strMsg = strMsg & "기초재고는  재고 마감 창을 실행한 후" & vbCrLf
            strMsg = strMsg & "만약 현재 월이 10월이면" & vbCrLf
            strMsg = strMsg & "년월을 (지난달) 9월로 변경->집계->마감 순으로" & vbCrLf
            strMsg = strMsg & "현재월(10월)의 기초재고 레코드를 만들수 있습니다." & vbCrLf
            strMsg = strMsg & "-------------------------------" & vbCrLf



            strMsg = strMsg & "기초재고 자료 생성을 위해 재고 마감창을 열겠습니까?" & vbCrLf

            If MessageBox.Show(strMsg, "기초자료 부족알림", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.OK Then
                fm재고마감.ShowDialog()

                ' The check is repeated after the closing dialog. Entry of actual stock is offered
                ' only if that dialog really created opening-stock records.
                If func_기초재고_IsNull() = False Then
                    If MessageBox.Show("현재 보유하고 있는 실제 재고가 있습니까?" & vbCrLf & "지금 실제 보유재고를 입력하시겠습니까?", "기초재고 입력 확인", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.OK Then

                        fm기초재고등록관리.ShowDialog()

                    End If
                End If
            End If

        End If

    End Sub

End Class
