''' <summary>
''' Runs the program's SQL work against the VM and RF card tables through modDatabase, by building
''' each query as one concatenated string. Text arguments are quoted with their single quotes
''' doubled. A SELECT fills the shared OleRdr reader, and the function reads only the first row
''' before closing the reader in its Finally block. That close lets the next function here reuse
''' OleRdr, so these calls are meant to run one after another. Failures are not thrown to the
''' caller: they are written to fmMain.lstErrLog through df.dListbox_add and show up as the
''' function's default return value.
''' </summary>
Module modFuncDatabase
    ''' <summary>
    ''' 운용중(VM_STATUS = 1)으로 등록된 VM장비 수 조회
    ''' </summary>
    Public Function GetRegVmCount() As Integer
        ' Stays 0 when the query fails or returns no row, so callers cannot tell an error apart
        ' from an empty count.
        Dim regNum As Integer = 0 '등록장비수
        Dim sQry As String = ""
        sQry += "SELECT ISNULL(COUNT(VM_SERIAL),0) AS 등록장비수 " & vbCrLf
        sQry += "FROM   [RF_VM_INFO]                             " & vbCrLf
        sQry += "WHERE  [VM_STATUS] = 1                          " & vbCrLf

        Try
            ' RunQrySelect returns 1 when rows came back, 0 when there were none and -1 on error.
            ' A COUNT query with no GROUP BY always yields exactly one row, so case 1 is the
            ' normal path.
            Select Case modDatabase.RunQrySelect(sQry, OleRdr)
                Case 1
                    OleRdr.Read()
                    ' The reader's Object value is converted implicitly to Integer. It counts VMs
                    ' whose VM_STATUS is 1.
                    regNum = OleRdr.Item("등록장비수")
                Case -1  '에러 발생
                Case 0  '데이타 없음.
            End Select

        Catch ex As Exception
        Finally
            Try
                ' Releases the shared reader so the next query can assign OleRdr again. The inner
                ' Try keeps any exception from Close, such as when no reader was opened, from
                ' leaving the function.
                OleRdr.Close() '?? 왜 닫아야 할까...ㅜㅜ
            Catch ex As Exception

            End Try
        End Try
        Return regNum
    End Function

    ''' <summary>
    ''' 등록된 VM장비별 live신호 체크 카운트
    ''' </summary>
    Public Function GetLiveVmCount() As Integer
        Dim regNum As Integer = 0 'LIVE장비수
        Dim sQry As String = ""
        sQry += "SELECT ISNULL(COUNT(VM_SERIAL),0) AS LIVE장비수 " & vbCrLf
        sQry += "FROM   [RF_VM_INFO]                             " & vbCrLf
        sQry += "WHERE  [VM_LIVE] = 1                            " & vbCrLf

        Try
            ' Same flow as GetRegVmCount, but it counts VM_LIVE = 1 instead of VM_STATUS = 1.
            Dim retVal As Integer = modDatabase.RunQrySelect(sQry, OleRdr)
            If retVal = 1 Then
                OleRdr.Read()
                regNum = OleRdr.Item("LIVE장비수")
            Else
                ' Both 0 and -1 land here, so a count that could not be read is logged and
                ' returned as 0.
                df.dListbox_add(fmMain.lstErrLog, "Live 장비 체크 오류")
            End If

        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "Live 장비 체크 오류")
        Finally
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
        Return regNum
    End Function


    '==============================================================================================
    '   NAME    :   func_LiveSignal(VmNum as String )
    '   PURPOSE :   LIVE신호를 업데이트
    '   INPUT   :   VmNum   :         VmNum
    '   RETURN  :   Boolean Type
    '==============================================================================================
    Public Function func_LiveSignal(VmNum As String) As Boolean
        ' True only when RunQryUpdate reports 0; any other code or any exception gives False after
        ' a log entry.
        Dim ReturnValue As Boolean = False
        Dim vQry As String = ""
        vQry += "UPDATE  RF_VM_INFO       " & vbCrLf
        vQry += "   SET  VM_LIVE = 1      " & vbCrLf
        vQry += "WHERE                    " & vbCrLf
        ' Doubling quotes keeps the serial inside the SQL literal; for example, AB'1 becomes
        ' 'AB''1'.
        vQry += "    VM_SERIAL   =     '" & Replace(VmNum, "'", "''") & "'     " & vbCrLf
        Dim retVal As Integer = 0
        Try
            retVal = modDatabase.RunQryUpdate(vQry)
            ' This function only sets VM_LIVE to 1; nothing in this module sets it back to 0.
            If retVal = 0 Then
                ReturnValue = True
            Else
                df.dListbox_add(fmMain.lstErrLog, "Live신호 업데이트 실패")
            End If
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "Live신호 업데이트 실패")
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' VM 장비로부터 수신한  D0232 패킷에 포함된 RFID_KEY값을 이용하여 잔여 수량 체크하여 송신.
    ''' </summary>
    ''' <param name="RFID_KEY">D0232 패킷에 포함된 RFID_KEY값</param>
    Public Function func_RemainCount(RFID_KEY As String) As String
        ' Two-character default sent back when no assigned card matches or the query fails.
        Dim retVal As String = "00"
        Dim sQry As String = ""
        sQry += "SELECT                                       " & vbCrLf
        sQry += "    ISNULL(MONTH_REST_CNT,0) AS  남은수량    " & vbCrLf
        sQry += "FROM                                         " & vbCrLf
        sQry += "    RF_CARD_INFO                             " & vbCrLf
        sQry += "WHERE                                        " & vbCrLf
        ' Only cards with USER_ASSIGNED_CARD = 1 count, so an unassigned key falls to case 0 and
        ' returns "00".
        sQry += "    RFID_KEY = '" & Replace(RFID_KEY, "'", "''") & "'            " & vbCrLf
        sQry += "    AND                                      " & vbCrLf
        sQry += "    USER_ASSIGNED_CARD = 1                       " & vbCrLf

        Try
            Select Case modDatabase.RunQrySelect(sQry, OleRdr)
                Case 0
                    df.dListbox_add(fmMain.lstErrLog, "RFID_KEY로 잔여량 조회를 하였으나 검색결과가 없음.")
                Case 1  '성공(데이타있음
                    OleRdr.Read()
                    ' Format with "0#" pads to at least two digits: 5 gives "05", 12 gives "12",
                    ' and 123 stays "123". A NULL MONTH_REST_CNT is turned into 0 by ISNULL and
                    ' comes back as "00".
                    retVal = Format(OleRdr.Item("남은수량"), "0#")
                Case -1 '에러발생
                    df.dListbox_add(fmMain.lstErrLog, "잔여량 조회 에러발생")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "RFID_KEY로 잔여량 조회를 하였으나 에러발생")
        Finally
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' VM 장비의 상품 출고(카드 사용) 이력을 RF_CARD_INFO_USING_HISTORY에 기록.
    ''' </summary>
    ''' <param name="VM_SERIAL">출고한 VM 장비번호</param>
    ''' <param name="RFID_KEY">사용된 카드의 RFID_KEY값</param>
    ''' <param name="GDS_TYPE">상품 구분</param>
    ''' <param name="USING_CNT">사용 수량</param>
    Public Function func_GDS_OUT(VM_SERIAL As String, RFID_KEY As String, GDS_TYPE As Char, USING_CNT As String) As Boolean
        Dim sQry As String = ""
        ' Only the return code 0 from RunQryInsert sets this to True; each other code logs its own
        ' message.
        Dim ReturnValue As Boolean = False

        sQry += "INSERT INTO [RF_CARD_INFO_USING_HISTORY]    " & vbCrLf
        sQry += "            ([RFID_KEY]                    " & vbCrLf
        sQry += "           ,[USING_DATETIME]               " & vbCrLf
        sQry += "           ,[GDS_TYPE]                     " & vbCrLf
        sQry += "           ,[USING_CNT]                    " & vbCrLf
        sQry += "           ,[VM_SERIAL])                   " & vbCrLf
        sQry += "     VALUES                                " & vbCrLf
        sQry += "           (                               " & vbCrLf
        ' Every value, USING_CNT included, is inserted as a quoted string with its quotes doubled.
        ' The row's time comes from the server's GETDATE(), not from the caller.
        sQry += "            '" & Replace(RFID_KEY, "'", "''") & "'               " & vbCrLf
        sQry += "           ,GETDATE()                      " & vbCrLf
        ' The Char parameter is widened to String so Replace can take it.
        sQry += "           ,'" & Replace(GDS_TYPE, "'", "''") & "'             " & vbCrLf
        sQry += "           ,'" & Replace(USING_CNT, "'", "''") & "'              " & vbCrLf
        sQry += "           ,'" & Replace(VM_SERIAL, "'", "''") & "'              " & vbCrLf
        sQry += "		   )                                  " & vbCrLf
        Try
            Dim retVal As Integer = modDatabase.RunQryInsert(sQry)
            ' Codes as used here: -1 general error, 0 success, 1 duplicate key, 2 NULL into a
            ' non-null column or data too long, 3 other database error.
            Select Case retVal
                Case -1  '에러 발생
                    df.dListbox_add(fmMain.lstErrLog, "RF키:" & RFID_KEY & " 사용 정보 INSERT 오류")
                Case 0  '성공
                    ReturnValue = True
                Case 1 ' PK 중복
                    df.dListbox_add(fmMain.lstErrLog, "RF키:" & RFID_KEY & " - 사용 정보 INSERT 오류(카드번호 중복)")
                Case 2 'NULL불가 칼럼에 널입력 또는 자료길이 초과
                    df.dListbox_add(fmMain.lstErrLog, "RF키:" & RFID_KEY & " - 사용 정보 INSERT 오류(입력데이타 길이)")
                Case 3 ' 기타 DB 에러
                    df.dListbox_add(fmMain.lstErrLog, "RF키:" & RFID_KEY & " - 기타 DB오류")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "RFID_KEY:" & RFID_KEY & " 로 잔여량 조회를 하였으나 에러발생")
        Finally
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' D0222 패킷을 수신하였을때  수신된 VM SERIAL번호가 등록된 VM 장비번호인지 체크하는 함수
    ''' </summary>
    ''' <param name="VM_SERIAL">등록된 VM 장비번호인지 체크할 VM SERIAL번호</param>
    Public Function ChkRegisteredVM(VM_SERIAL As String) As Boolean
        ' True only when an active VM (VM_STATUS = 1) with this serial exists; unknown serials and
        ' errors give False.
        Dim ReturnValue As Boolean = False
        Dim sQry As String = ""
        sQry += "SELECT                                  " & vbCrLf
        sQry += "        [VM_SERIAL]                     " & vbCrLf
        sQry += "       ,[VM_STATUS]                     " & vbCrLf
        sQry += "FROM                                    " & vbCrLf
        sQry += "        [RF_VM_INFO]                    " & vbCrLf
        sQry += "WHERE                                   " & vbCrLf
        ' The serial is quoted with its quotes doubled, the same way as in the other lookups.
        sQry += "       VM_SERIAL = '" & Replace(VM_SERIAL, "'", "''") & "'  " & vbCrLf
        sQry += "       AND                              " & vbCrLf
        sQry += "       VM_STATUS = 1 -- 출고운용중장비  " & vbCrLf

        Try
            Select Case modDatabase.RunQrySelect(sQry, OleRdr)
                Case 0
                    df.dListbox_add(fmMain.lstErrLog, "VM_SERIAL 조회: 미등록 장비")
                Case 1  '조회 성공
                    OleRdr.Read()

                    '무조건 1/1 이지만 소스 가독성을 위해 ...
                    If OleRdr.Item("VM_SERIAL").ToString = VM_SERIAL Then
                        ReturnValue = True
                    End If
                Case -1 '에러 발생
                    df.dListbox_add(fmMain.lstErrLog, "VM_SERIAL 조회: 미등록 장비 DB오류")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "VM_SERIAL로 미등록 장비 조회를 하였으나 에러발생")
        Finally
            Try
                OleRdr.Close()
            Catch ex As Exception

            End Try
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' 카드의 일련번호 BCD코드 최종값 확인 (SELECT Max()...)
    ''' </summary>
    Public Function dbfunc_LastRFNumber12() As Integer
        ' -1 is kept only on failure, which lets callers tell it apart from a real number that
        ' starts at 10000000.
        Dim ReturnValue As Integer = -1
        Dim sQry As String = ""
        sQry += "SELECT                                              " & vbCrLf
        ' ISNULL turns the MAX of an empty table into 10000000, so a fresh table reports that base
        ' number instead of NULL.
        sQry += "    ISNULL(MAX(PRINTED_NUM),10000000) AS 최종번호 " & vbCrLf
        sQry += "FROM                                                " & vbCrLf
        sQry += "    RF_CARD_INFO                                    " & vbCrLf
        Try
            Select Case modDatabase.RunQrySelect(sQry, OleRdr)
                Case 0  '테이블에 데이타 없음
                    ' Uses the same base as the ISNULL fallback, so an empty result and an empty
                    ' table return the same starting value.
                    ReturnValue = 10000000
                Case 1
                    OleRdr.Read()
                    ReturnValue = OleRdr.Item("최종번호")
                Case -1  '조회 에러
                    df.dListbox_add(fmMain.lstErrLog, "카드 최종 번호 조회 에러발생")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "카드 최종 번호 조회 에러발생")
        Finally
            Try
                OleRdr.Close() '??  이것도 왜 닫아줘야 할까 ..ㅜㅜ
            Catch ex As Exception

            End Try
        End Try

        Return ReturnValue
    End Function

    Public Function dbfunc_GenRFNumber(numStart As Integer, numEnd As Integer) As Boolean
        Dim ReturnValue As Boolean = False
        Dim sQry As String = ""
        sQry += "DECLARE @CNT             INT               " & vbCrLf
        sQry += "BEGIN                                      " & vbCrLf
        ' The counter starts at numStart and is raised before each INSERT, so numStart itself is
        ' never inserted. Passing the result of dbfunc_LastRFNumber12 here makes the new numbers
        ' follow the highest existing PRINTED_NUM.
        sQry += "     SET   @CNT = " & numStart & "  -- 10000000 로 시작하면 실제 카운트 되는 숫자는 10000001 부터 시작됨...                                      " & vbCrLf
        ' Inserted values run from numStart+1 through numEnd, which is numEnd - numStart rows. For
        ' example, 10000000 and 10000003 insert 10000001, 10000002 and 10000003. If numEnd is not
        ' greater than numStart, nothing is inserted.
        sQry += "     WHILE @CNT < " & numEnd & "    -- 마지막이 10500000 이면 500,000 개의 레코드가 생성됨.                                      " & vbCrLf
        sQry += "     BEGIN                                 " & vbCrLf
        ' Incrementing first is what shifts the range up by one compared with the start value.
        sQry += "         SET    @CNT = @CNT + 1;           " & vbCrLf
        sQry += "         INSERT                            " & vbCrLf
        sQry += "	        INTO RF_CARD_INFO                 " & vbCrLf
        sQry += "(	[PRINTED_NUM]	)                     " & vbCrLf
        sQry += "			VALUES                            " & vbCrLf
        sQry += "(	@CNT            )                     " & vbCrLf
        sQry += "		END                                   " & vbCrLf
        sQry += "END;                                       " & vbCrLf

        Try
            ' The whole loop is sent as one batch, so a single return code covers every generated
            ' row.
            Dim retVal As Integer = modDatabase.RunQryInsert(sQry)
            Select Case retVal
                Case -1  '에러 발생
                    df.dListbox_add(fmMain.lstErrLog, "카드번호 생성 INSERT 오류")
                Case 0  '성공
                    ReturnValue = True
                Case 1 ' PK 중복
                    df.dListbox_add(fmMain.lstErrLog, "카드번호 생성 INSERT 오류(카드번호 중복)")
                Case 2 'NULL불가 칼럼에 널입력 또는 자료길이 초과
                    df.dListbox_add(fmMain.lstErrLog, "카드번호 생성 INSERT 오류(입력데이타 길이)")
                Case 3 ' 기타 DB 에러
                    df.dListbox_add(fmMain.lstErrLog, "카드번호 생성 INSERT  - 기타 DB오류")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "카드번호 생성 INSERT를 하였으나 에러발생")
        Finally
            Try
                OleRdr.Close() '??  이것도 왜 닫아줘야 할까 ..ㅜㅜ
            Catch ex As Exception

            End Try
        End Try
        Return ReturnValue
    End Function

    Public Function dbFunc_할당가능한최초인쇄카드번호() As String
        Dim retVal As String = ""
        Return retVal
    End Function

    Public Function dbFunc_할당가능한미사용카드총수량() As Integer
        Dim retVal As Integer = 0
        Dim sQry As String = ""
        ' Counts cards that are not yet assigned to a user and whose CARD_STATUS is 0.
        sQry += "SELECT COUNT(PRINTED_NUM) AS 할당가능한미사용카드총수량  FROM RF_CARD_INFO CAIF WHERE CAIF.USER_ASSIGNED_CARD = 0 AND CAIF.CARD_STATUS = 0"
        Try
            ' Case 0 has no branch, so it leaves retVal at 0, the same as a failure in case -1.
            Select Case modDatabase.RunQrySelect(sQry, OleRdr)
                Case 1
                    OleRdr.Read()
                    retVal = OleRdr.Item("할당가능한미사용카드총수량")
                Case -1
                    df.dListbox_add(fmMain.lstErrLog, "할당가능한미사용카드총수량 조회 에러발생")
            End Select
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "할당가능한미사용카드총수량 조회 에러발생")
        Finally
            Try
                OleRdr.Close() '??  이것도 왜 닫아줘야 할까 ..ㅜㅜ
            Catch ex As Exception

            End Try
        End Try
        Return retVal
    End Function


End Module
