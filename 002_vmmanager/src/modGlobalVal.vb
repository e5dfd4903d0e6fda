''' <summary>
''' Program-wide state kept in one module so any form can read or change it without passing
''' parameters. It holds connection and login flags, fields for the logged-in user, keys for loading
''' a slip, string buffers for passing data between forms, report settings, permissions, company
''' details and one report engine. Startup sets the connection flag and reads both flags to decide
''' whether the main form runs. Nothing in this module resets the buffers, so a reader sees whatever
''' the last writer left.
''' </summary>
Module modGlobalVal


#Region " Torrotix General Variables "

    ''' <summary>
    ''' Scratch text for message boxes. Main clears or reassigns it before each message, so old text
    ''' does not carry over.
    ''' </summary>
    Public MsgStr As String

    ''' <summary>
    ''' Starts False. Main sets it from funcDataBaseConnect's result and runs the main form only
    ''' when this flag and LoginTryResult are both True.
    ''' </summary>
    Public DbConnectStatus As Boolean = False   '데이타베이스 연결 상태 
    ''' <summary>
    ''' Main reads this after the login form closes. If it is still False, the database is closed
    ''' and the program ends.
    ''' </summary>
    Public LoginTryResult As Boolean = False    '로그인 시도 결과 

    '로그인 유저 정보 
    Public UPkey As Integer
    Public Uid As String
    Public Ups As String
    Public Ups_FIRST_PASS_CHANGED As Boolean = False
    Public Unm As String
    ''' <summary>
    ''' The phone fields start as empty strings, while the other user strings start as Nothing.
    ''' </summary>
    Public UTel As String = ""
    Public UTelExt As String = ""
    Public UAdmin As Integer = 0

    '로그인 시간...

    Public ULoginDateTime As Date
    Public ULogoutDateTime As Date

    '각 전표 불러오기용 변수
    Public formSendKey As String          '키값
    Public formSendName As String         '현재 폼이름
    ''' <summary>
    ''' Before any assignment this holds 0, which is 매출 in enumSlipTypeCode.
    ''' </summary>
    Public formSendSlipType As enumSlipTypeCode '전표타입
    Public formSendSlipDate As String     '전표일자
    Public formSendSlipNo As String       '전표번호
    Public formSendSlipSubKey As String   ' ITEM KEY
    Public formSendSlipGdsCode As String  '부품코드 


    '폼간 자료 전달을 위한 변수 
    Public SendValue1 As String = ""
    Public SendValue2 As String = ""
    Public SendValue3 As String = ""
    Public SendValue4 As String = ""
    Public SendValue5 As String = ""
    Public SendValue6 As String = ""
    Public SendValue7 As String = ""
    Public SendValue8 As String = ""
    Public SendValue9 As String = ""
    Public SendValueA As String = ""
    Public SendValueB As String = ""
    Public SendValueC As String = ""
    Public SendValueD As String = ""
    Public SendValueE As String = ""
    Public SendValueF As String = ""

    ''' <summary>
    ''' Twenty-two return slots, named 1 to 9 and A to M, also starting empty and shared only by
    ''' convention.
    ''' </summary>
    Public ReciveValue1 As String = ""
    Public ReciveValue2 As String = ""
    Public ReciveValue3 As String = ""
    Public ReciveValue4 As String = ""
    Public ReciveValue5 As String = ""
    Public ReciveValue6 As String = ""
    Public ReciveValue7 As String = ""
    Public ReciveValue8 As String = ""
    Public ReciveValue9 As String = ""
    Public ReciveValueA As String = ""
    Public ReciveValueB As String = ""
    Public ReciveValueC As String = ""
    Public ReciveValueD As String = ""
    Public ReciveValueE As String = ""
    Public ReciveValueF As String = ""
    Public ReciveValueG As String = ""
    Public ReciveValueH As String = ""
    Public ReciveValueI As String = ""
    Public ReciveValueJ As String = ""
    Public ReciveValueK As String = ""
    Public ReciveValueL As String = ""
    Public ReciveValueM As String = ""


    Public ReportName As String       '운영프로그램 리포트 실행시 불러올 리포트명
    Public ReportQuery As String      '운영프로그램 리포트 실행시 불러올 리포트 조회쿼리
    Public ReportPara1 As String      '운영프로그램 리포트 실행시 불러올 리포트 조회조건_1
    Public ReportPara2 As String      '운영프로그램 리포트 실행시 불러올 리포트 조회조건_2

    Public ReportUserData1 As String ' 사용데이타
    Public ReportUserData2 As String ' 사용데이타
    Public ReportUserData3 As String ' 사용데이타
    Public ReportUserData4 As String ' 사용데이타

    '운영프로그램 사용자 권한 테이블 
    Public UserPermission As StructureUserPermission

    '콤보박스 전용 테이블 
    Public Class ClsComboDataSource
        Private tmpCboValue As String
        Private tmpCboDisplay As String

        ''' <summary>
        ''' Both values are fixed here because the properties are read-only, so changing either
        ''' means creating a new instance.
        ''' </summary>
        Public Sub New(ByVal strValue As String, ByVal strDisplay As String)
            tmpCboValue = strValue
            tmpCboDisplay = strDisplay
        End Sub

        Public ReadOnly Property CboValue() As String
            Get
                Return tmpCboValue
            End Get
        End Property

        Public ReadOnly Property CboDisplay() As String
            Get
                Return tmpCboDisplay
            End Get
        End Property
    End Class


    '사용자 권한 테이블 생성 함수 
    Public Structure StructureUserPermission

        ''' <summary>
        ''' Every flag defaults to False, so a fresh StructureUserPermission grants nothing until it
        ''' is set. As a Structure it is copied on assignment, so changing a copy leaves
        ''' UserPermission itself unchanged.
        ''' </summary>
        Public P_ADMIN As Boolean

        ''' <summary>
        ''' Each slip type gets VIEW, ADD, MOD and DEL flags, in the same order as the first ten
        ''' members of enumSlipTypeCode.
        ''' </summary>
        Public P_SLIP_매출_VIEW As Boolean
        Public P_SLIP_매출_ADD As Boolean
        Public P_SLIP_매출_MOD As Boolean
        Public P_SLIP_매출_DEL As Boolean

        Public P_SLIP_매입_VIEW As Boolean
        Public P_SLIP_매입_ADD As Boolean
        Public P_SLIP_매입_MOD As Boolean
        Public P_SLIP_매입_DEL As Boolean

        Public P_SLIP_구매발주_VIEW As Boolean
        Public P_SLIP_구매발주_ADD As Boolean
        Public P_SLIP_구매발주_MOD As Boolean
        Public P_SLIP_구매발주_DEL As Boolean

        Public P_SLIP_생산의뢰_VIEW As Boolean
        Public P_SLIP_생산의뢰_ADD As Boolean
        Public P_SLIP_생산의뢰_MOD As Boolean
        Public P_SLIP_생산의뢰_DEL As Boolean

        Public P_SLIP_생산완료_VIEW As Boolean
        Public P_SLIP_생산완료_ADD As Boolean
        Public P_SLIP_생산완료_MOD As Boolean
        Public P_SLIP_생산완료_DEL As Boolean

        Public P_SLIP_반품_VIEW As Boolean
        Public P_SLIP_반품_ADD As Boolean
        Public P_SLIP_반품_MOD As Boolean
        Public P_SLIP_반품_DEL As Boolean

        Public P_SLIP_출고_VIEW As Boolean
        Public P_SLIP_출고_ADD As Boolean
        Public P_SLIP_출고_MOD As Boolean
        Public P_SLIP_출고_DEL As Boolean

        Public P_SLIP_입금_VIEW As Boolean
        Public P_SLIP_입금_ADD As Boolean
        Public P_SLIP_입금_MOD As Boolean
        Public P_SLIP_입금_DEL As Boolean

        Public P_SLIP_출금_VIEW As Boolean
        Public P_SLIP_출금_ADD As Boolean
        Public P_SLIP_출금_MOD As Boolean
        Public P_SLIP_출금_DEL As Boolean

        Public P_SLIP_QCAS_VIEW As Boolean
        Public P_SLIP_QCAS_ADD As Boolean
        Public P_SLIP_QCAS_MOD As Boolean
        Public P_SLIP_QCAS_DEL As Boolean


        Public P_BASE_INFO_VIEW As Boolean      ' 전표관리 일반

        Public P_BASE_INFO_ADD As Boolean       '( 거래처 관리 / 부품정보 수정, 추가 ) 
        Public P_BASE_INFO_GDS_ADD As Boolean
        Public P_BASE_MECH_INFO_ADD As Boolean  ' 프레스/사출기계 관리
        Public P_BASE_MEIP_INFO_ADD As Boolean  ' 재료정보 관

        Public P_REPORTVIEW As Boolean
        Public P_REPORTPRINT As Boolean

        Public P_IMPORT As Boolean
        Public P_EXPORT As Boolean

    End Structure



#End Region

#Region " 운영프로그램 전용 "
    ''' <summary>
    ''' Read once when the module initializes. Main uses REGKEY_APPNAME as the registry key under
    ''' SOFTWARE that holds DATABASEPATH.
    ''' </summary>
    Public REGKEY_APPNAME As String = Application.ProductName.ToString
    Public REGKEY_APPVER As String = Application.ProductVersion.ToString
    Public REGKEY_APPPATH As String = Application.StartupPath

    '업체 정보 변수 선언 
    Public CMNAME As String
    Public CMNUM As String
    Public CMOWNER As String
    Public CMADDR As String
    Public CMCONDITIONS As String
    Public CMTYPE As String
    Public CMTEL As String
    Public CMFAX As String
    Public CMEMAIL As String
    Public CMBANK As String
    Public CMREGKEY As String
    Public CMREGSTATUS As String
    Public CMREGDATE As String


    '프로그램 사용전산 크기 
    Public SlipPaperTypeNumber As Integer
    ''' <summary>
    ''' One report engine, created with the module and shared by all callers. WithEvents lets
    ''' handlers attach with Handles cReport.
    ''' </summary>
    Public WithEvents cReport As New C1.C1Report.C1Report
    Public PrintPreviewType As Boolean = False

#End Region

End Module
