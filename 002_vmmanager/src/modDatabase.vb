' Holds one shared OLE DB connection, command, reader and transaction for the whole program, and
' wraps SQL Server access around them. funcDataBaseConnect builds the connection string from
' registry values and opens OleCon. The RunQry functions then reuse OleCmd on that connection, so
' connecting must come first and calls must not overlap. Each write runs in its own ReadCommitted
' transaction that is committed on success or rolled back on error. The RunQry functions report
' failures as integer return codes plus lines in fmMain.lstErrLog rather than throwing, and
' funcDatabaseClose releases the shared objects.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Module modDatabase
#Region "전역변수"
    Public OleCon As New OleDbConnection
    Public OleCmd As New OleDbCommand
    ''' <summary>
    ''' Module-level reader that RunQryInsert, RunQryDelete and RunQryUpdate close before running,
    ''' because an open reader on OleCon blocks any other command on that connection; RunQrySelect
    ''' returns its reader through its ByRef argument instead.
    ''' </summary>
    Public OleRdr As OleDbDataReader
    Public OleAdt As New OleDbDataAdapter
    Public OleDst As New DataSet
    ''' <summary>
    ''' Holds the transaction begun by the most recent write; each write replaces it, and the
    ''' rollback paths act on whatever it refers to at that moment.
    ''' </summary>
    Public OleTrans As OleDbTransaction
    ''' <summary>
    ''' Filled with Add on every connect; funcDataBaseConnect copies its ConnectionString into
    ''' OleCon.
    ''' </summary>
    Public OleConnectString As New OleDbConnectionStringBuilder
    Public SqlConnectString As New SqlConnectionStringBuilder
    Public ConStr As String
    Dim DbUserId As String
    Dim DbDataSource As String
    Dim DbUserPassword As String
    Dim DbInitialCatalog As String
    Dim DbConnectionTimeout As Int32

    Public imsitbl As DataTable
#End Region
#Region "DataBaseAccess 클래스 구현"
    ''' <summary>
    ''' Returns the path alone when the DATABASEPORT value reads back empty, otherwise the SQL
    ''' Server host,port form "path,port"; for example, path DBSRV and port 1433 give "DBSRV,1433".
    ''' </summary>
    Public Function GetDbPathString() As String
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", "49512") = "" Then
            GetDbPathString = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "Localhost")
        Else
            GetDbPathString = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "Localhost") & "," & _
            Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", "49512")
        End If
    End Function
#Region "데이타 베이스를 연다(MSSQLServer)"
    Public Function funcDataBaseConnect() As Boolean
        Dim OleStr As String
        Dim bResult As Boolean = False

        DbUserId = "sa"
        ' Upper-cased so the HOME check ignores case; a stored value of home becomes LOCALHOST and
        ' takes its password from DATABASEPASS_LOCAL instead of DATABASEPASS.
        DbDataSource = UCase(GetDbPathString)
        If DbDataSource = "HOME" Then
            DbDataSource = "LOCALHOST"
            DbUserPassword = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPASS_LOCAL", "<DB_PASSWORD_LOCAL>")
        Else
            DbUserPassword = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPASS", "<DB_PASSWORD>")
        End If
        DbInitialCatalog = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", "")
        ' An empty DATABASENAME falls back to the catalog name UnknownDB, so the connection string
        ' always names a catalog.
        If DbInitialCatalog = "" Then
            DbInitialCatalog = "UnknownDB"
        End If
        ' Connect timeout in seconds, given to both connection string builders.
        DbConnectionTimeout = 5

        ' Filled with the same values as the OLE DB builder; any error here is ignored and the
        ' connect goes on.
        Try
            SqlConnectString.DataSource = DbDataSource
            SqlConnectString.UserID = DbUserId
            SqlConnectString.Password = DbUserPassword
            SqlConnectString.InitialCatalog = DbInitialCatalog
            SqlConnectString.PersistSecurityInfo = True
            SqlConnectString.ConnectTimeout = DbConnectionTimeout
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try

        ' The connection is closed first because ConnectionString cannot be changed while it is
        ' open; calling this again therefore reconnects with fresh registry values.
        If OleCon.State = ConnectionState.Open Then
            OleCon.Close()
        End If

        OleConnectString.DataSource = DbDataSource
        OleConnectString.Provider = "MSOLEDBSQL.1"
        OleConnectString.PersistSecurityInfo = True
        OleConnectString.Add("User ID", DbUserId)
        OleConnectString.Add("password", DbUserPassword)
        OleConnectString.Add("Initial Catalog", DbInitialCatalog)
        OleConnectString.Add("Connect Timeout", DbConnectionTimeout)

        OleCon.ConnectionString = OleConnectString.ConnectionString

        ' bResult becomes True only when Open succeeds or the connection is already open. An
        ' OleDbException leaves it False after logging, while any other exception type is not
        ' caught here and reaches the caller.
        Try
            If OleCon.State <> ConnectionState.Open Then
                Cursor.Current = Cursors.WaitCursor
                OleCon.Open()
                bResult = True
            ElseIf OleCon.State = ConnectionState.Open Then
                bResult = True
            End If
        Catch e As OleDbException
            Cursor.Current = Cursors.Default
            ' Two specific ErrorCode values get a framed block of checklist lines in lstErrLog;
            ' any other OLE DB error logs only its message.
            Select Case e.ErrorCode
                Case -2147467259
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "접속시도 시간초과 오류입니다."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "1.서버컴퓨터와 사용자컴퓨터의 인터넷 회선을 점검해보세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "2.서버의 IP 또는 도메인을 점검해보세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "3.서버의 데이타베이스가 실행중인지 점검해보세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "4.서버의 DB명을 확인하세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "점검후 계속 접속 안될 시 관리자에게 문의하세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "관리자에게 문의시 인터넷 공유기 사용여부를 알려주세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                Case -2147217843
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "DB 시스템계정 접속 오류입니다."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "관리자에게 문의하세요."
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                    OleStr = "------------------------------------------------------"
                    Call df.dListbox_add(fmMain.lstErrLog, OleStr)
                Case Else
                    Call df.dListbox_add(fmMain.lstErrLog, e.Message)
            End Select
        End Try

        ' If success return true
        Return (bResult)

    End Function
#End Region

#Region "데이타 베이스를 닫는다"
    ''' <summary>
    ''' Releases the shared objects in order (transaction, data set, adapter, reader, command, then
    ''' connection), so the reader is closed before its connection. Any exception silently stops the
    ''' remaining steps. OleRdr and OleCon are left Nothing afterwards.
    ''' </summary>
    Public Sub funcDatabaseClose()
        Try
            If Not IsNothing(OleTrans) Then
                OleTrans.Dispose()
            End If
            If Not IsNothing(OleDst) Then
                OleDst.Dispose()
            End If
            If Not IsNothing(OleAdt) Then
                OleAdt.Dispose()
            End If
            If Not IsNothing(OleRdr) Then
                OleRdr.Close()
                OleRdr = Nothing
            End If
            If Not IsNothing(OleCmd) Then
                OleCmd.Dispose()
            End If
            If Not IsNothing(OleCon) Then
                OleCon.Close()
                OleCon = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Runs vQryStr on the shared OleCmd and hands the reader back in vOleDbDataReader. Returns 1
    ''' when rows exist, leaving the reader open for the caller to read and close. Returns 0 when
    ''' there are no rows, with the reader already closed, or -1 after logging the error.
    ''' </summary>
    Public Function RunQrySelect(ByVal vQryStr As String, ByRef vOleDbDataReader As OleDbDataReader) As Integer
        OleCmd.CommandText = vQryStr
        OleCmd.Connection = OleCon

        ' Closes whatever reader the caller passed in, so reusing the same variable does not leave
        ' an open reader on OleCon; a Nothing or already closed reader is ignored.
        Try
            vOleDbDataReader.Close()
        Catch ex As Exception
        End Try

        Try
            vOleDbDataReader = OleCmd.ExecuteReader()
            If vOleDbDataReader.HasRows Then
                RunQrySelect = 1
            Else
                vOleDbDataReader.Close()
                RunQrySelect = 0
            End If
            Exit Function
        Catch ex As Exception
            Call df.dListbox_add(fmMain.lstErrLog, "검색 실패")
            Call df.dListbox_add(fmMain.lstErrLog, "에러:" & ex.Message)
            RunQrySelect = -1
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Runs vQryStr as a text command in its own ReadCommitted transaction. After InitReciveValue
    ''' is called, it stores the first column of the first result row in ReciveValue1 as a string.
    ''' Returns 0 on commit, 1 or 2 for the two listed OLE DB error codes, 3 for other OLE DB errors
    ''' and -1 for any other exception. Every failure is rolled back and logged.
    ''' </summary>
    Public Function RunQryInsert(ByVal vQryStr As String) As Integer
        OleCmd.CommandType = CommandType.Text
        OleCmd.CommandText = vQryStr
        OleCmd.Connection = OleCon

        Try
            OleRdr.Close()
        Catch ex As Exception
        End Try

        Try
            OleTrans = OleCon.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The command must be enlisted in the pending transaction; otherwise the provider
            ' refuses to execute it on a connection that has one open.
            OleCmd.Transaction = OleTrans
            Call InitReciveValue()
            ' Convert.ToString turns a Nothing or DBNull scalar, as from a statement that returns
            ' no rows, into an empty string.
            ReciveValue1 = Convert.ToString(OleCmd.ExecuteScalar)
            OleTrans.Commit()
            RunQryInsert = 0
        Catch e As OleDbException
            ' Rollback is wrapped because it can itself throw, for instance when BeginTransaction
            ' was what failed and OleTrans still refers to an earlier, finished transaction.
            Try
                OleTrans.Rollback()
            Catch ex As Exception
            End Try
            Select Case e.ErrorCode
                Case -2147217873
                    Call df.dListbox_add(fmMain.lstErrLog, "에러:" & e.Message)
                    RunQryInsert = 1
                Case -2147217833
                    Call df.dListbox_add(fmMain.lstErrLog, "에러:" & e.Message)
                    RunQryInsert = 2
                Case Else
                    Call df.dListbox_add(fmMain.lstErrLog, "에러:" & e.Message)
                    RunQryInsert = 3
            End Select
        Catch ex As Exception
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Call df.dListbox_add(fmMain.lstErrLog, "에러:" & ex.Message)
            RunQryInsert = -1
        Finally
            ' Closes the shared reader again whether the insert succeeded or not; errors here,
            ' including a Nothing reader, are ignored.
            Try
                OleRdr.Close()
            Catch ex As Exception
            End Try
        End Try


    End Function

    ''' <summary>
    ''' Executes vQryStr without reading results inside a ReadCommitted transaction. Unlike the
    ''' other writers, it returns 1 on success and -1 on any failure. Each failure is rolled back
    ''' and logged with a fixed message rather than the exception text.
    ''' </summary>
    Public Function RunQryDelete(ByVal vQryStr As String) As Integer
        OleCmd.CommandText = vQryStr
        OleCmd.Connection = OleCon

        Try
            OleRdr.Close()
        Catch ex As Exception
        End Try

        Try
            OleTrans = OleCon.BeginTransaction(IsolationLevel.ReadCommitted)
            OleCmd.Transaction = OleTrans
            OleCmd.ExecuteNonQuery()
            OleTrans.Commit()
            RunQryDelete = 1
        Catch ex As Exception
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Call df.dListbox_add(fmMain.lstErrLog, "삭제작업이 실패하였습니다.")
            RunQryDelete = -1
        End Try

    End Function
    ''' <summary>
    ''' Uses the same transaction and ReciveValue1 handling as RunQryInsert. Returns 0 on commit, 3
    ''' without logging for the one listed OLE DB ErrorCode, and -1 with a fixed log message for any
    ''' other failure.
    ''' </summary>
    Public Function RunQryUpdate(ByVal vQryStr As String) As Integer
        OleCmd.CommandText = vQryStr
        OleCmd.Connection = OleCon

        Try
            OleRdr.Close()
        Catch ex As Exception
        End Try

        Try
            OleTrans = OleCon.BeginTransaction(IsolationLevel.ReadCommitted)
            OleCmd.Transaction = OleTrans
            Call InitReciveValue()
            ReciveValue1 = Convert.ToString(OleCmd.ExecuteScalar)
            OleTrans.Commit()
            RunQryUpdate = 0
        Catch ex As OleDbException
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Select Case ex.ErrorCode
                Case -2147217833
                    RunQryUpdate = 3
                    ' Leaving here skips the generic failure log below for this code.
                    Exit Function
            End Select
            Call df.dListbox_add(fmMain.lstErrLog, "갱신작업이 실패하였습니다.")
            RunQryUpdate = -1
        Catch ex As Exception
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Call df.dListbox_add(fmMain.lstErrLog, "갱신작업이 실패하였습니다.")
            RunQryUpdate = -1
        End Try
    End Function
    ''' <summary>
    ''' Executes vQryStr as a non-query in its own ReadCommitted transaction. Returns 0 on commit, 1
    ''' (message logged) or 3 (silent) for the two listed OLE DB codes, and -1 with the message
    ''' logged otherwise. It does not close OleRdr first, so the shared reader must already be
    ''' closed when it is called.
    ''' </summary>
    Public Function RunQueryExecute(ByVal vQryStr As String) As Integer
        OleCmd.CommandText = vQryStr
        OleCmd.Connection = OleCon

        Try
            OleTrans = OleCon.BeginTransaction(IsolationLevel.ReadCommitted)
            OleCmd.Transaction = OleTrans
            OleCmd.ExecuteNonQuery()
            OleTrans.Commit()
            RunQueryExecute = 0
        Catch ex As OleDbException
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Select Case ex.ErrorCode
                Case -2147217873
                    Call df.dListbox_add(fmMain.lstErrLog, ex.Message)
                    RunQueryExecute = 1
                    Exit Function
                Case -2147217833
                    RunQueryExecute = 3
                    Exit Function
            End Select
            Call df.dListbox_add(fmMain.lstErrLog, ex.Message)
            RunQueryExecute = -1
        Catch ex As Exception
            Try
                OleTrans.Rollback()
            Catch ex1 As Exception
            End Try
            Call df.dListbox_add(fmMain.lstErrLog, ex.Message)
            RunQueryExecute = -1
        End Try
    End Function
#End Region

End Module
