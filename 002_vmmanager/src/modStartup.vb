''' <summary>
''' Entry point that refuses to start unless given /autorun, then makes sure a database location is
''' stored in the registry and connects. It runs the login form and, only after both a successful
''' connection and a successful login, the main form. Each Application.Run blocks until its form
''' closes, so the flags set during login decide what happens next.
''' </summary>
Module modStartup


    '프로그램 시작 
    Public Sub main(ByVal cmdArgs() As String)

        'Launch 프로그램에서 실행 ..
        '직접 실행 체크 
        Dim LaunchCheck As Boolean = False
        ' Any argument equal to /autorun, ignoring case and in any position, passes. With no
        ' arguments UBound is -1, so the loop is skipped and the check fails.
        For i = 0 To UBound(cmdArgs)
            If UCase(cmdArgs(i).ToString) = UCase("/autorun") Then
                LaunchCheck = True
            End If
        Next
        If LaunchCheck = False Then
            MessageBox.Show("직접 실행되지 않습니다...!!" & vbCrLf & vbCrLf & _
            "Launch 프로그램을 통해 실행됩니다.", _
            "직접실행 제한", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        initRegInfo()

        ' The "None" default marks a missing DATABASEPATH value; the dialog below is this
        ' routine's only way to get a path stored.
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "None") = "None" Then
            '프로그램 DB 경로 설정 
            MsgStr = ""
            MsgStr += "-------------------------------------------------" & vbCrLf
            MsgStr += "데이타베이스 서버의 위치가 지정되지 않았습니다.      " & vbCrLf
            MsgStr += "관리자에게 문의하여 위치를 지정하세요.              " & vbCrLf
            MsgStr += "-------------------------------------------------" & vbCrLf
            MsgStr += "서버위치는 IP를 입력하세요. 예) 192.168.0.200" & vbCrLf
            MsgStr += "-------------------------------------------------" & vbCrLf
            MsgStr += "서버 PORT는 49512입니다." & vbCrLf
            MsgStr += "-------------------------------------------------" & vbCrLf
            MsgStr += "최초 로그인 ID는 user , PASS는 1111 입니다.      " & vbCrLf
            MsgStr += "-------------------------------------------------" & vbCrLf & vbCrLf
            MsgStr += "                       * 주 의 *" & vbCrLf & vbCrLf
            MsgStr += "      데이타베이스 서버가 연결된 인터넷 공유기를" & vbCrLf & vbCrLf
            MsgStr += "      교체 하였을 경우 프로그램 연결이" & vbCrLf & vbCrLf
            MsgStr += "      되지 않을수 있습니다.           " & vbCrLf & vbCrLf
            MsgStr += "      공유기 설정이 필요할 수 있습니다." & vbCrLf & vbCrLf
            MsgStr += "-------------------------------------------------" & vbCrLf
            MessageBox.Show(MsgStr, _
            "DB위치 지정에러", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)

            Call fmChangeDbPath.ShowDialog()

        End If

        ' The value is read again to see whether the dialog stored a path; if it did not, the
        ' program stops before any connection attempt.
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "None") = "None" Then

            MsgStr = "데이타베이스 서버의 위치를 지정하지 않아" & vbCrLf
            MsgStr += "프로그램을 종료 합니다."

            MessageBox.Show(MsgStr, _
            "DB위치 지정에러", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        '데이타베이스 연결 
        If DbConnectStatus = False Then
            ' A failed connection does not stop startup. The login form still runs, and the flag
            ' check afterward keeps the main form from opening.
            If funcDataBaseConnect() = True Then
                DbConnectStatus = True
            Else
                DbConnectStatus = False
            End If
        End If

        Application.EnableVisualStyles()

        '로그인폼 실행 
        Application.Run(fmLogin)

        If DbConnectStatus = True And LoginTryResult = True Then

            '업체, 관리정보 불러오기 
            LoadCompanyInfo()

            '메인화면 실행 
            Application.Run(fmMain)


        Else
            ' After the database is closed, End terminates the process at once.
            funcDatabaseClose()
            End
        End If

    End Sub

End Module
