Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports vmmanager

''' <summary>
''' Each test drives the program's module-level query runners, readers and forms against a live SQL
''' Server catalog and checks the result codes and rows they leave behind.
''' </summary>
Public Class DatabaseTests
    ''' <summary>
    ''' "DBT" plus the first 8 hex digits of a new GUID, made once per run. Rows, login ids,
    ''' passwords, procedure names and the card catalog carry it, so one run's data cannot collide
    ''' with a previous run's leftovers.
    ''' </summary>
    Private Shared ReadOnly Tag As String = "DBT" & Guid.NewGuid().ToString("N").Substring(0, 8)

    <Fact>
    Public Sub QueriesGiveTheCodesTheScreensReadForRowsNoRowsDuplicatesNullsAndTooLongValues()
        ' Other tests switch catalogs or close the connection, so each test reconnects first.
        Connect()
        ' The batch ends in a SELECT whose single value the test expects to find in ReciveValue1
        ' once the insert succeeds.
        Dim ins = "INSERT INTO RF_VM_INFO (VM_SERIAL, VM_INSTALL_PLACE) VALUES (970001, N'창고') SELECT N'저장'"
        ' 51 characters, long enough that the test expects the column to refuse it.
        Dim tooLong = New String("가"c, 51)
        ' A first insert succeeds with 0; running the same insert again is the duplicate case and
        ' is expected to return 1.
        Assert.Equal(0, RunQryInsert(ins))
        Assert.Equal("저장", ReciveValue1)
        Assert.Equal(1, RunQryInsert(ins))
        ' The over-long value and the NULL key are both expected to return 2 from RunQryInsert,
        ' while an over-long UPDATE returns 3.
        Assert.Equal(2, RunQryInsert("INSERT INTO RF_VM_INFO (VM_SERIAL, VM_INSTALL_PLACE) VALUES (970002, N'" & tooLong & "')"))
        Assert.Equal(2, RunQryInsert("INSERT INTO RF_VM_INFO (VM_SERIAL) VALUES (NULL)"))
        Assert.Equal(3, RunQryUpdate("UPDATE RF_VM_INFO SET VM_INSTALL_PLACE = N'" & tooLong & "' WHERE VM_SERIAL = 970001"))
        Assert.Equal(0, RunQryUpdate("UPDATE RF_VM_INFO SET VM_INSTALL_PLACE = N'사무실' WHERE VM_SERIAL = 970001"))
        ' RunQueryExecute is expected to use the same codes as the insert and update runners: 1
        ' for the duplicate serial, 3 for the over-long value, 0 for success.
        Assert.Equal(1, RunQueryExecute("INSERT INTO RF_VM_INFO (VM_SERIAL) VALUES (970001)"))
        Assert.Equal(3, RunQueryExecute("UPDATE RF_VM_INFO SET NET_COMPANY = N'" & tooLong & "' WHERE VM_SERIAL = 970001"))
        Assert.Equal(0, RunQueryExecute("UPDATE RF_VM_INFO SET NET_COMPANY = N'망' WHERE VM_SERIAL = 970001"))
        Dim sel = "SELECT VM_INSTALL_PLACE, NET_COMPANY FROM RF_VM_INFO WHERE VM_SERIAL = 970001"
        ' RunQrySelect leaves its reader in OleRdr and returns 1 when rows came back, 0 when none
        ' matched, and -1 when the SQL fails.
        Assert.Equal(1, RunQrySelect(sel, OleRdr))
        Assert.True(OleRdr.Read())
        Assert.Equal("사무실|망", OleRdr("VM_INSTALL_PLACE") & "|" & OleRdr("NET_COMPANY"))
        Assert.Equal(-1, RunQrySelect("SELECT NO_SUCH_COLUMN FROM RF_VM_INFO", OleRdr))
        ' After the delete the same select finds nothing, which is the 0 case.
        Assert.Equal(1, RunQryDelete("DELETE FROM RF_VM_INFO WHERE VM_SERIAL = 970001"))
        Assert.Equal(0, RunQrySelect(sel, OleRdr))
    End Sub

    <Fact>
    Public Sub OnAClosedConnectionEachCommandGivesMinusOne()
        Connect()
        ' On an open connection an update matching no row (serial -1) still counts as success, so
        ' the -1 results below come from the closed connection alone.
        Assert.Equal(0, RunQryUpdate("UPDATE RF_VM_INFO SET NET_INFO = NULL WHERE VM_SERIAL = -1"))
        OleCon.Close()
        Try
            Assert.Equal(-1, RunQryInsert("INSERT INTO RF_VM_INFO (VM_SERIAL) VALUES (970031)"))
            Assert.Equal(-1, RunQryUpdate("UPDATE RF_VM_INFO SET NET_INFO = NULL WHERE VM_SERIAL = -1"))
            Assert.Equal(-1, RunQryDelete("DELETE FROM RF_VM_INFO WHERE VM_SERIAL = -1"))
            Assert.Equal(-1, RunQueryExecute("DELETE FROM RF_VM_INFO WHERE VM_SERIAL = -1"))
        Finally
            ' In Finally so later tests get an open connection even when an assertion above fails.
            Connect()
        End Try
    End Sub

    <Fact>
    Public Sub AServerThatIsNotThereFailsTheConnectWithTheConnectionChecklist()
        Connect()
        ' Port 0 lets the OS pick a free port; stopping the listener at once leaves that port with
        ' nothing listening, so the connect attempt must fail.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Try
            ' funcDataBaseConnect reads its settings from these registry values.
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", CStr(port))
            ' The tagged password shows that the settings reached SqlConnectString even though the
            ' connect failed.
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPASS", "pw" & Tag)
            Assert.False(funcDataBaseConnect())
            Assert.Equal("pw" & Tag, SqlConnectString.Password)
            ' The message is looked for in the error list of the default fmMain instance.
            Assert.Contains("접속시도 시간초과 오류입니다.", Global.vmmanager.My.MyProject.Forms.fmMain.lstErrLog.Items.Cast(Of String))
        Finally
            Connect()
        End Try
    End Sub

    <Fact>
    Public Sub AnOfficeUserAddedWithoutAPasswordLogsInWithTheDefaultOneInAnyLetterCase()
        Connect()
        ' The row gives no password and stores the login id in lower case.
        Scalar("INSERT INTO RF_EMP_INFO_OFFICE (EMP_NAME, EMP_TEL, LOGIN_ID, EMP_STATUS) VALUES (N'새직원', N'010', @p0, 1)", Tag.ToLower())
        Dim f = Open(New fmLogin)
        ' Typing the id in upper case checks that the login ignores letter case, and "1111" is the
        ' default password the test name refers to.
        f.txtID.Text = Tag.ToUpper()
        f.txtPassword.Text = "1111"
        Click(f, "btnLogin")
        Assert.True(LoginTryResult)
        ' Uid is expected to hold the id as stored, in lower case, and not as typed.
        Assert.Equal(Tag.ToLower(), Uid)
        Assert.False(Ups_FIRST_PASS_CHANGED)
    End Sub

    <Fact>
    Public Sub TheAssignmentBatchGivesTwoUsersTwoCardsAndMarksThemAssigned()
        Try
            ' A catalog named with the run's Tag, so the card pool holds only the two cards made
            ' below.
            Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", "CARDDB_" & Tag)
            Assert.True(funcDataBaseConnect())
            ' SCOPE_IDENTITY returns the SITE_ID the insert just generated.
            Dim site = CInt(Scalar("INSERT INTO RF_SITE_INFO (SITE_NAME) VALUES (N'할당현장') SELECT SCOPE_IDENTITY()"))
            Scalar("INSERT INTO RF_USER_INFO (SITE_ID, USER_NAME, USER_TEL) VALUES (@p0, N'가', N'1'), (@p0, N'나', N'2')", site)
            Scalar("INSERT INTO RF_CARD_INFO (PRINTED_NUM, RFID_KEY) VALUES (10000001, N'AAAA0001'), (10000002, N'AAAA0002')")
            Using f = Open(New fm사용자카드할당)
                ' Registered before the form opens so the site-selection dialog is answered with
                ' grid row 1, the first site listed, as soon as it shows.
                OnForm(Of fm카드미할당사이트선택)(Sub(s)
                                                 s.fgrid카드미할당사이트선택.Row = 1
                                                 s.btnSelect.PerformClick()
                                             End Sub)
                Click(f, "btn미할당사용자불러오기")
                ' Three rows: the grid's header row plus the two unassigned users.
                Assert.Equal(3, f.fgrid사용자카드할당.Rows.Count)
                Click(f, "btn카드할당시작")
                Assert.Contains("카드할당이 완료되었습니다.", LastMessage())
                ' Grid row r is expected to get card 10000000 + r, so row 1 gets 10000001 and row
                ' 2 gets 10000002, and each card must be flagged USER_ASSIGNED_CARD = 1.
                For r = 1 To 2
                    Dim card = Scalar("SELECT C.PRINTED_NUM FROM RF_CARD_USER_INFO U JOIN RF_CARD_INFO C ON C.RFID_KEY = U.RFID_KEY WHERE U.USER_ID = @p0 AND C.USER_ASSIGNED_CARD = 1", CInt(f.fgrid사용자카드할당(r, "사용자ID")))
                    Assert.Equal(CStr(10000000 + r), CStr(card))
                    Assert.Equal(CStr(card), f.fgrid사용자카드할당(r, "할당카드번호"))
                Next
            End Using
        Finally
            ' Back to the shared catalog the other tests use.
            Connect()
        End Try
    End Sub

    <Fact>
    Public Sub DBReadADOReadsEachRowOfAParameterisedQueryIntoRowData()
        Connect()
        ' Two machines share the place value Tag, so the parameterised query below matches exactly
        ' these two.
        Scalar("INSERT INTO RF_VM_INFO (VM_SERIAL, VM_INSTALL_PLACE) VALUES (970011, @p0), (970012, @p0)", Tag)
        Dim rd As New DBReadADO
        ' The parameter is set as "@place" while the SQL says "@PLACE", and RowData is then read
        ' with the lower-case key "vm_serial"; the test expects both to match regardless of case.
        rd.SetParam("@place", Tag)
        Assert.True(rd.GetViaSql("SELECT VM_SERIAL FROM RF_VM_INFO WHERE VM_INSTALL_PLACE = @PLACE ORDER BY VM_SERIAL"))
        Assert.True(rd.GetData())
        Assert.Equal(970011, rd.RowData("vm_serial"))
        Assert.True(rd.GetData())
        Assert.Equal(970012, rd.RowData("vm_serial"))
        ' Past the last row GetData returns False and RowData becomes Nothing.
        Assert.False(rd.GetData())
        Assert.Null(rd.RowData)
        rd.Close()
    End Sub

    <Fact>
    Public Sub VmmanagerADORunsProceduresWithTheParametersOfARecord()
        Connect()
        ' The procedure names carry the Tag, so each run creates new procedures rather than
        ' clashing with existing ones.
        Scalar("CREATE PROCEDURE " & Tag & "_ADD @SERIAL INT, @PLACE NVARCHAR(50) AS INSERT INTO RF_VM_INFO (VM_SERIAL, VM_INSTALL_PLACE) VALUES (@SERIAL, @PLACE)")
        Scalar("CREATE PROCEDURE " & Tag & "_LIST @PLACE NVARCHAR(50) AS SELECT VM_SERIAL FROM RF_VM_INFO WHERE VM_INSTALL_PLACE = @PLACE ORDER BY VM_SERIAL")
        Dim add As New vmmanagerADO
        ' The record keys "serial" and "place" are expected to supply the procedure parameters
        ' @SERIAL and @PLACE.
        add.SetDBRecord(New DBRecord From {{"serial", 970021}, {"place", Tag & "P"}})
        Assert.True(add.ExecSpNoOut(Tag & "_ADD"))
        add.Close()
        Dim list As New vmmanagerADO
        list.SetDBRecord(New DBRecord From {{"place", Tag & "P"}})
        Assert.True(list.ExecSpTable(Tag & "_LIST", 0))
        ' Only the one machine added with place Tag & "P" should come back.
        Assert.Equal({970021}, list.ADOTable.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        list.Close()
    End Sub
End Class
