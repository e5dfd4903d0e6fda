Module modPublicConst

    Public Const ProgramName As String = "VM 관리자"

    ''' <summary>
    ''' These strings are the registry value names. Changing one orphans any setting already saved
    ''' under the old name.
    ''' </summary>
    Public Const REGKEY_VIEW_TOOLBAR As String = "VIEW_TOOLBAR"                            '톹바 보임 여부
    Public Const REGKEY_LAST_USERID_KEEP As String = "LAST_USERID_KEEP"                    '사용자 아이디 기억하기
    Public Const REGKEY_LAST_USERID As String = "LAST_USERID"                              '사용자 아이디

    Public Const REGKEY_LOGO_FILE_PATH As String = "LOGO_FILE_PATH"                                 ' VM 로고 파일 경로
    ''' <summary>
    ''' This is the top-level registry path segment under which the settings are stored.
    ''' </summary>
    Public Const REGKEY_REGISTRYPATH As String = "SOFTWARE"                                         ' 소프트웨어가 설치된 레지스트리의 기본 위치
    Public Const REGKEY_DATABASEPATH As String = "DATABASEPATH"                                     ' DB 설치경로
    Public Const REGKEY_DATABASEPORT As String = "DATABASEPORT"                                     ' DB 설치포트
    Public Const REGKEY_DATABASENAME As String = "DATABASENAME"                                     ' DB이름
    Public Const REGKEY_DATABASEBACKUPPATH As String = "DATABASEBACKUPPATH"                         ' DB백업 파일 경로
    Public Const REGKEY_INSTALLDATE As String = "INSTALLDATE"                                       ' 설치일자
    Public Const REGKEY_APPVERSION As String = "APPVERSION"                                         ' Application version

    Public Const REGKEY_STARTUP_CLIENTLISTVIEW As String = "STARTUP_CLIENTLISTVIEW"                 ' 시작시 거래처리스트 자동조회(1/0)
    Public Const REGKEY_STARTUP_CLIENTLISTTYPE As String = "STARTUP_CLIENTLISTTYPE"                 ' 시작시 거래처리스트 전체조회(1/0)
    Public Const REGKEY_NOAUTOVIEW_UPDATE_HISTORY As String = "NOAUTOVIEW_UPDATE_HISTORY"           ' 시작시 업데이트 내역 자동보기
    Public Const REGKEY_PRINT_SELECT As String = "PRINT_SELECT"                                     ' 미리보기 후 출력시 출력창 선택 가능 여부
    Public Const REGKEY_SLIP_PAPER_TYPE As String = "SLIP_PAPER_TYPE"                               ' 거래명세서 사이즈
    Public Const REGKEY_REPORT_PAPER_TYPE As String = "REPORT_PAPER_TYPE"                           ' 보고서 사이즈
    ''' <summary>
    ''' The identifier is Korean but the stored name is ASCII. Only the string reaches the registry,
    ''' so renaming the constant leaves saved settings readable.
    ''' </summary>
    Public Const REGKEY_단종품목검색제외 As String = "DISCONTINUED_GDS_FIND_EXCEPT"                 ' 단종품목 검색 제외

    Public Const REGKEY_SLIP_PRINTMECHMARGIN_LEFT As String = "SLIP_PRINTMECHMARGIN_LEFT"           '출력시 왼쪽 프린터 임의 조절값
    Public Const REGKEY_SLIP_PRINTMECHMARGIN_TOP As String = "SLIP_PRINTMECHMARGIN_TOP"             '출력시 위쪽 프린터 임의 조절값

    ''' <summary>
    ''' Only VAL1 to VAL12 exist, so a thirteenth custom condition row has no key.
    ''' </summary>
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL1 As String = "CUSTOM_CONDITION_REPORT_VAL1"             '보고서 사용자조건행추가 값1
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL2 As String = "CUSTOM_CONDITION_REPORT_VAL2"             '보고서 사용자조건행추가 값2
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL3 As String = "CUSTOM_CONDITION_REPORT_VAL3"             '보고서 사용자조건행추가 값3
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL4 As String = "CUSTOM_CONDITION_REPORT_VAL4"             '보고서 사용자조건행추가 값4
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL5 As String = "CUSTOM_CONDITION_REPORT_VAL5"             '보고서 사용자조건행추가 값5
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL6 As String = "CUSTOM_CONDITION_REPORT_VAL6"             '보고서 사용자조건행추가 값6
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL7 As String = "CUSTOM_CONDITION_REPORT_VAL7"             '보고서 사용자조건행추가 값7
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL8 As String = "CUSTOM_CONDITION_REPORT_VAL8"             '보고서 사용자조건행추가 값8
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL9 As String = "CUSTOM_CONDITION_REPORT_VAL9"             '보고서 사용자조건행추가 값9
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL10 As String = "CUSTOM_CONDITION_REPORT_VAL10"           '보고서 사용자조건행추가 값10
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL11 As String = "CUSTOM_CONDITION_REPORT_VAL11"           '보고서 사용자조건행추가 값11
    Public Const REGKEY_CUSTOM_CONDITION_REPORT_VAL12 As String = "CUSTOM_CONDITION_REPORT_VAL12"           '보고서 사용자조건행추가 값12

    ''' <summary>
    ''' Stock-in and stock-out slips keep separate auto-print and preview flags, one pair for each
    ''' enumSlipTypeCode type.
    ''' </summary>
    Public Const REGKEY_SLIP_AUTOPRINTGDSIN As String = "SLIP_AUTOPRINTGDSIN"                       '입출고 출력시 자동출력 여부
    Public Const REGKEY_SLIP_PRINTPREVIEWGDSIN As String = "SLIP_PRINTPREVIEWGDSIN"                 '입출고 출력시 출력할지 미리보기할지
    Public Const REGKEY_SLIP_AUTOPRINTGDSOUT As String = "SLIP_AUTOPRINTGDSOUT"                     '출고시 출력시 자동출력 여부
    Public Const REGKEY_SLIP_PRINTPREVIEWGDSOUT As String = "SLIP_PRINTPREVIEWGDSOUT"               '출고시 출력시 출력할지 미리보기할지
    ''' <summary>
    ''' These stored names drop the underscore, unlike the constant names. The string, not the
    ''' identifier, is what the registry sees.
    ''' </summary>
    Public Const REGKEY_SLIP_PRINTERNAME As String = "SLIPPRINTERNAME"                              '전표출력시 선택한 프린터
    Public Const REGKEY_RPT_PRINTERNAME As String = "RPTPRINTERNAME"                                '전표이외 프린터 출력시 프린터
End Module
