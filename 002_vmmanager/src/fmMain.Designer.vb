Partial Class fmMain
    Inherits System.Windows.Forms.Form

    'NOTE: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.로그오프ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.비밀번호변경ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.입출고관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.입고전표ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.출고전표ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.현장및장비관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.현장등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.장비관리자등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.장비등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.사용자관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자등록및카드할당개별ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.카드등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.카드번호생성ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자카드할당ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자지급종료일지정ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.재고관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.매입처등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.품목등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.기초재고등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.재고마감ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.도구ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDB연결속성 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.시스템사용자등록관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.설정ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.도움말ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VM도움말ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.VM업데이트정보ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu프로그램정보 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dt종합정보 = New C1.Win.C1Command.C1DockingTab()
        Me.dtp현장정보 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid현장정보 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnExportXls현장정보 = New System.Windows.Forms.Button()
        Me.btnRefresh현장정보 = New System.Windows.Forms.Button()
        Me.dtp장비별품목지급집계 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid장비별품목지급집계 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExportXls장비별품목지급집계 = New System.Windows.Forms.Button()
        Me.vdt장비별품목지급집계 = New vDatetimeTerm.vDatetimeTerm()
        Me.btnResult장비별품목지급집계 = New System.Windows.Forms.Button()
        Me.dtp사용자별품목지급집계 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid사용자별품목지급집계 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExportXls사용자별품목지급집계 = New System.Windows.Forms.Button()
        Me.vdt사용자별품목지급집계 = New vDatetimeTerm.vDatetimeTerm()
        Me.btnResult사용자별품목지급집계 = New System.Windows.Forms.Button()
        Me.dtp사용자별카드발급현황 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid사용자별카드발급현황 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn사용자별카드발급현황 = New System.Windows.Forms.Button()
        Me.btnRefresh사용자별카드발급현황 = New System.Windows.Forms.Button()
        Me.dtp보유카드발급현황 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid보유카드발급현황 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn보유카드발급현황 = New System.Windows.Forms.Button()
        Me.btnRefresh보유카드발급현황 = New System.Windows.Forms.Button()
        Me.dtp품목재고현황 = New C1.Win.C1Command.C1DockingTabPage()
        Me.fgrid품목재고현황 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn품목재고현황 = New System.Windows.Forms.Button()
        Me.ym품목재고현황 = New vDatetimeTerm.vYearMonth()
        Me.btnRefresh품목재고현황 = New System.Windows.Forms.Button()
        Me.lblReportStatus = New System.Windows.Forms.Label()
        Me.SplitContainerLog = New System.Windows.Forms.SplitContainer()
        Me.lstMessageLog = New System.Windows.Forms.ListBox()
        Me.lblMessageStatus = New System.Windows.Forms.Label()
        Me.lstErrLog = New System.Windows.Forms.ListBox()
        Me.lblErrStatus = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.사용자별카드발급현황리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CARDDB_999DataSet = New vmmanager.CARDDB_999DataSet()
        Me.보유카드발급현황리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.보유카드발급현황리스트TableAdapter = New vmmanager.CARDDB_999DataSetTableAdapters.보유카드발급현황리스트TableAdapter()
        Me.사용자별카드발급현황리스트TableAdapter = New vmmanager.CARDDB_999DataSetTableAdapters.사용자별카드발급현황리스트TableAdapter()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dt종합정보, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dt종합정보.SuspendLayout()
        Me.dtp현장정보.SuspendLayout()
        CType(Me.fgrid현장정보, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.dtp장비별품목지급집계.SuspendLayout()
        CType(Me.fgrid장비별품목지급집계, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.dtp사용자별품목지급집계.SuspendLayout()
        CType(Me.fgrid사용자별품목지급집계, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.dtp사용자별카드발급현황.SuspendLayout()
        CType(Me.fgrid사용자별카드발급현황, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.dtp보유카드발급현황.SuspendLayout()
        CType(Me.fgrid보유카드발급현황, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.dtp품목재고현황.SuspendLayout()
        CType(Me.fgrid품목재고현황, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.SplitContainerLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerLog.Panel1.SuspendLayout()
        Me.SplitContainerLog.Panel2.SuspendLayout()
        Me.SplitContainerLog.SuspendLayout()
        CType(Me.사용자별카드발급현황리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.보유카드발급현황리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgram, Me.입출고관리ToolStripMenuItem, Me.ToolStripMenuItem4, Me.도구ToolStripMenuItem, Me.도움말ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1212, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        'mnuProgram
        Me.mnuProgram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.로그오프ToolStripMenuItem, Me.ToolStripMenuItem6, Me.비밀번호변경ToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuExit})
        Me.mnuProgram.Name = "mnuProgram"
        Me.mnuProgram.Size = New System.Drawing.Size(67, 20)
        Me.mnuProgram.Text = "프로그램"
        '로그오프ToolStripMenuItem
        Me.로그오프ToolStripMenuItem.Name = "로그오프ToolStripMenuItem"
        Me.로그오프ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.로그오프ToolStripMenuItem.Text = "로그오프"
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(147, 6)
        '비밀번호변경ToolStripMenuItem
        Me.비밀번호변경ToolStripMenuItem.Name = "비밀번호변경ToolStripMenuItem"
        Me.비밀번호변경ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.비밀번호변경ToolStripMenuItem.Text = "비밀번호 변경"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        'mnuExit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(150, 22)
        Me.mnuExit.Text = "종료"
        '입출고관리ToolStripMenuItem
        Me.입출고관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.입고전표ToolStripMenuItem, Me.ToolStripMenuItem5, Me.출고전표ToolStripMenuItem})
        Me.입출고관리ToolStripMenuItem.Name = "입출고관리ToolStripMenuItem"
        Me.입출고관리ToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.입출고관리ToolStripMenuItem.Text = "입출고관리"
        '입고전표ToolStripMenuItem
        Me.입고전표ToolStripMenuItem.Name = "입고전표ToolStripMenuItem"
        Me.입고전표ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.입고전표ToolStripMenuItem.Text = "입고전표"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(119, 6)
        '출고전표ToolStripMenuItem
        Me.출고전표ToolStripMenuItem.Name = "출고전표ToolStripMenuItem"
        Me.출고전표ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.출고전표ToolStripMenuItem.Text = "출고전표"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.현장및장비관리ToolStripMenuItem, Me.ToolStripMenuItem11, Me.사용자관리ToolStripMenuItem, Me.ToolStripMenuItem14, Me.재고관리ToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(71, 20)
        Me.ToolStripMenuItem4.Text = "등록 관리"
        '현장및장비관리ToolStripMenuItem
        Me.현장및장비관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.현장등록관리ToolStripMenuItem, Me.ToolStripMenuItem15, Me.장비관리자등록관리ToolStripMenuItem, Me.ToolStripMenuItem7, Me.장비등록관리ToolStripMenuItem})
        Me.현장및장비관리ToolStripMenuItem.Name = "현장및장비관리ToolStripMenuItem"
        Me.현장및장비관리ToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.현장및장비관리ToolStripMenuItem.Text = "현장 및 장비 관리"
        '현장등록관리ToolStripMenuItem
        Me.현장등록관리ToolStripMenuItem.Name = "현장등록관리ToolStripMenuItem"
        Me.현장등록관리ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.현장등록관리ToolStripMenuItem.Text = "현장 등록 관리(장비관리자지정)"
        'ToolStripMenuItem15
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(309, 6)
        '장비관리자등록관리ToolStripMenuItem
        Me.장비관리자등록관리ToolStripMenuItem.Name = "장비관리자등록관리ToolStripMenuItem"
        Me.장비관리자등록관리ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.장비관리자등록관리ToolStripMenuItem.Text = "장비 관리자 등록 관리"
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(309, 6)
        '장비등록관리ToolStripMenuItem
        Me.장비등록관리ToolStripMenuItem.Name = "장비등록관리ToolStripMenuItem"
        Me.장비등록관리ToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.장비등록관리ToolStripMenuItem.Text = "장비 등록 관리(장비등록,현장지정,장비철수)"
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(192, 6)
        '사용자관리ToolStripMenuItem
        Me.사용자관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.사용자등록및카드할당개별ToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripMenuItem17})
        Me.사용자관리ToolStripMenuItem.Name = "사용자관리ToolStripMenuItem"
        Me.사용자관리ToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.사용자관리ToolStripMenuItem.Text = "RF카드 및 사용자 관리"
        '사용자등록및카드할당개별ToolStripMenuItem
        Me.사용자등록및카드할당개별ToolStripMenuItem.Name = "사용자등록및카드할당개별ToolStripMenuItem"
        Me.사용자등록및카드할당개별ToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.사용자등록및카드할당개별ToolStripMenuItem.Text = "사용자 등록 및 카드 할당(개별작업)"
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(263, 6)
        'ToolStripMenuItem17
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.카드등록관리ToolStripMenuItem, Me.카드번호생성ToolStripMenuItem, Me.사용자카드할당ToolStripMenuItem, Me.사용자지급종료일지정ToolStripMenuItem17, Me.사용자등록관리ToolStripMenuItem})
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(266, 22)
        Me.ToolStripMenuItem17.Text = "일괄 작업"
        '카드등록관리ToolStripMenuItem
        Me.카드등록관리ToolStripMenuItem.Name = "카드등록관리ToolStripMenuItem"
        Me.카드등록관리ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.카드등록관리ToolStripMenuItem.Text = "카드 등록 관리(일괄)"
        Me.카드번호생성ToolStripMenuItem.Name = "카드번호생성ToolStripMenuItem"
        Me.카드번호생성ToolStripMenuItem.Text = "카드 번호 생성(일괄)"
        '사용자카드할당ToolStripMenuItem
        Me.사용자카드할당ToolStripMenuItem.Name = "사용자카드할당ToolStripMenuItem"
        Me.사용자카드할당ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.사용자카드할당ToolStripMenuItem.Text = "사용자 카드 할당(일괄)"
        '사용자지급종료일지정ToolStripMenuItem17
        Me.사용자지급종료일지정ToolStripMenuItem17.Name = "사용자지급종료일지정ToolStripMenuItem17"
        Me.사용자지급종료일지정ToolStripMenuItem17.Size = New System.Drawing.Size(238, 22)
        Me.사용자지급종료일지정ToolStripMenuItem17.Text = "사용자 지급 종료일 지정(일괄)"
        '사용자등록관리ToolStripMenuItem
        Me.사용자등록관리ToolStripMenuItem.Name = "사용자등록관리ToolStripMenuItem"
        Me.사용자등록관리ToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.사용자등록관리ToolStripMenuItem.Text = "사용자 등록 관리(일괄)"
        'ToolStripMenuItem14
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(192, 6)
        '재고관리ToolStripMenuItem
        Me.재고관리ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.매입처등록관리ToolStripMenuItem, Me.ToolStripMenuItem9, Me.품목등록관리ToolStripMenuItem, Me.ToolStripMenuItem3, Me.기초재고등록관리ToolStripMenuItem, Me.ToolStripMenuItem13, Me.재고마감ToolStripMenuItem})
        Me.재고관리ToolStripMenuItem.Name = "재고관리ToolStripMenuItem"
        Me.재고관리ToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.재고관리ToolStripMenuItem.Text = "품목 및 재고 관리"
        '매입처등록관리ToolStripMenuItem
        Me.매입처등록관리ToolStripMenuItem.Name = "매입처등록관리ToolStripMenuItem"
        Me.매입처등록관리ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.매입처등록관리ToolStripMenuItem.Text = "매입처 등록 관리"
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(179, 6)
        '품목등록관리ToolStripMenuItem
        Me.품목등록관리ToolStripMenuItem.Name = "품목등록관리ToolStripMenuItem"
        Me.품목등록관리ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.품목등록관리ToolStripMenuItem.Text = "품목 등록 관리"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        '기초재고등록관리ToolStripMenuItem
        Me.기초재고등록관리ToolStripMenuItem.Name = "기초재고등록관리ToolStripMenuItem"
        Me.기초재고등록관리ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.기초재고등록관리ToolStripMenuItem.Text = "기초 재고 등록 관리"
        'ToolStripMenuItem13
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(179, 6)
        '재고마감ToolStripMenuItem
        Me.재고마감ToolStripMenuItem.Name = "재고마감ToolStripMenuItem"
        Me.재고마감ToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.재고마감ToolStripMenuItem.Text = "재고 마감(재고이월)"
        '도구ToolStripMenuItem
        Me.도구ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDB연결속성, Me.ToolStripMenuItem2, Me.시스템사용자등록관리ToolStripMenuItem, Me.ToolStripMenuItem1, Me.설정ToolStripMenuItem1})
        Me.도구ToolStripMenuItem.Name = "도구ToolStripMenuItem"
        Me.도구ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.도구ToolStripMenuItem.Text = "도구"
        'mnuDB연결속성
        Me.mnuDB연결속성.Name = "mnuDB연결속성"
        Me.mnuDB연결속성.Size = New System.Drawing.Size(206, 22)
        Me.mnuDB연결속성.Text = "Database 연결 속성"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(203, 6)
        '시스템사용자등록관리ToolStripMenuItem
        Me.시스템사용자등록관리ToolStripMenuItem.Name = "시스템사용자등록관리ToolStripMenuItem"
        Me.시스템사용자등록관리ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.시스템사용자등록관리ToolStripMenuItem.Text = "시스템 사용자 등록 관리"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(203, 6)
        '설정ToolStripMenuItem1
        Me.설정ToolStripMenuItem1.Name = "설정ToolStripMenuItem1"
        Me.설정ToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.설정ToolStripMenuItem1.Text = "설정"
        '도움말ToolStripMenuItem1
        Me.도움말ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VM도움말ToolStripMenuItem, Me.ToolStripSeparator2, Me.VM업데이트정보ToolStripMenuItem, Me.ToolStripMenuItem8, Me.mnu프로그램정보})
        Me.도움말ToolStripMenuItem1.Name = "도움말ToolStripMenuItem1"
        Me.도움말ToolStripMenuItem1.Size = New System.Drawing.Size(55, 20)
        Me.도움말ToolStripMenuItem1.Text = "도움말"
        'VM도움말ToolStripMenuItem
        Me.VM도움말ToolStripMenuItem.Name = "VM도움말ToolStripMenuItem"
        Me.VM도움말ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.VM도움말ToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.VM도움말ToolStripMenuItem.Text = "VM 도움말"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        'VM업데이트정보ToolStripMenuItem
        Me.VM업데이트정보ToolStripMenuItem.Name = "VM업데이트정보ToolStripMenuItem"
        Me.VM업데이트정보ToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.VM업데이트정보ToolStripMenuItem.Text = "VM 업데이트 정보"
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(198, 6)
        'mnu프로그램정보
        Me.mnu프로그램정보.Name = "mnu프로그램정보"
        Me.mnu프로그램정보.Size = New System.Drawing.Size(201, 22)
        Me.mnu프로그램정보.Text = "VM 관리 프로그램 정보"
        'SplitContainer1
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.dt종합정보)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblReportStatus)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainerLog)
        Me.SplitContainer1.Size = New System.Drawing.Size(1212, 718)
        Me.SplitContainer1.SplitterDistance = 666
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 3
        'dt종합정보
        Me.dt종합정보.Controls.Add(Me.dtp현장정보)
        Me.dt종합정보.Controls.Add(Me.dtp장비별품목지급집계)
        Me.dt종합정보.Controls.Add(Me.dtp사용자별품목지급집계)
        Me.dt종합정보.Controls.Add(Me.dtp사용자별카드발급현황)
        Me.dt종합정보.Controls.Add(Me.dtp보유카드발급현황)
        Me.dt종합정보.Controls.Add(Me.dtp품목재고현황)
        Me.dt종합정보.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dt종합정보.Location = New System.Drawing.Point(0, 26)
        Me.dt종합정보.Name = "dt종합정보"
        Me.dt종합정보.SelectedTabBold = True
        Me.dt종합정보.Size = New System.Drawing.Size(1212, 640)
        Me.dt종합정보.TabIndex = 6
        Me.dt종합정보.TabsSpacing = 5
        Me.dt종합정보.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2010
        Me.dt종합정보.VisualStyle = C1.Win.C1Command.VisualStyle.Classic
        Me.dt종합정보.VisualStyleBase = C1.Win.C1Command.VisualStyle.Classic
        'dtp현장정보
        Me.dtp현장정보.Controls.Add(Me.fgrid현장정보)
        Me.dtp현장정보.Controls.Add(Me.Panel1)
        Me.dtp현장정보.Location = New System.Drawing.Point(1, 25)
        Me.dtp현장정보.Name = "dtp현장정보"
        Me.dtp현장정보.Size = New System.Drawing.Size(1210, 614)
        Me.dtp현장정보.TabIndex = 0
        Me.dtp현장정보.Text = "현장 정보"
        'fgrid현장정보
        Me.fgrid현장정보.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid현장정보.AllowEditing = False
        Me.fgrid현장정보.AllowFiltering = True
        Me.fgrid현장정보.AutoClipboard = True
        Me.fgrid현장정보.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:" & Global.Microsoft.VisualBasic.ChrW(34) & "BackColor:Window;Margins:1, 0, 0, 0;TextEffect:Flat;TextDirection:Normal;Trimming:None;" & Global.Microsoft.VisualBasic.ChrW(34) & ";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid현장정보.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid현장정보.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid현장정보.Location = New System.Drawing.Point(0, 75)
        Me.fgrid현장정보.Name = "fgrid현장정보"
        Me.fgrid현장정보.Rows.Count = 2
        Me.fgrid현장정보.Rows.DefaultSize = 25
        Me.fgrid현장정보.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid현장정보.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid현장정보.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid현장정보.StyleInfo = resources.GetString("fgrid현장정보.StyleInfo")
        Me.fgrid현장정보.TabIndex = 1
        'Panel1
        Me.Panel1.Controls.Add(Me.btnExportXls현장정보)
        Me.Panel1.Controls.Add(Me.btnRefresh현장정보)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1210, 75)
        Me.Panel1.TabIndex = 0
        'btnExportXls현장정보
        Me.btnExportXls현장정보.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExportXls현장정보.Location = New System.Drawing.Point(1099, 0)
        Me.btnExportXls현장정보.Name = "btnExportXls현장정보"
        Me.btnExportXls현장정보.Size = New System.Drawing.Size(111, 75)
        Me.btnExportXls현장정보.TabIndex = 1
        Me.btnExportXls현장정보.Text = "XLS내려받기"
        Me.btnExportXls현장정보.UseVisualStyleBackColor = True
        'btnRefresh현장정보
        Me.btnRefresh현장정보.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRefresh현장정보.Location = New System.Drawing.Point(0, 0)
        Me.btnRefresh현장정보.Name = "btnRefresh현장정보"
        Me.btnRefresh현장정보.Size = New System.Drawing.Size(98, 75)
        Me.btnRefresh현장정보.TabIndex = 0
        Me.btnRefresh현장정보.Text = "새로고침"
        Me.btnRefresh현장정보.UseVisualStyleBackColor = True
        'dtp장비별품목지급집계
        Me.dtp장비별품목지급집계.Controls.Add(Me.fgrid장비별품목지급집계)
        Me.dtp장비별품목지급집계.Controls.Add(Me.Panel2)
        Me.dtp장비별품목지급집계.Location = New System.Drawing.Point(1, 25)
        Me.dtp장비별품목지급집계.Name = "dtp장비별품목지급집계"
        Me.dtp장비별품목지급집계.Size = New System.Drawing.Size(1210, 614)
        Me.dtp장비별품목지급집계.TabIndex = 1
        Me.dtp장비별품목지급집계.Text = "장비별 품목 지급 집계"
        'fgrid장비별품목지급집계
        Me.fgrid장비별품목지급집계.AllowEditing = False
        Me.fgrid장비별품목지급집계.AllowFiltering = True
        Me.fgrid장비별품목지급집계.AutoClipboard = True
        Me.fgrid장비별품목지급집계.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgrid장비별품목지급집계.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid장비별품목지급집계.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid장비별품목지급집계.Location = New System.Drawing.Point(0, 75)
        Me.fgrid장비별품목지급집계.Name = "fgrid장비별품목지급집계"
        Me.fgrid장비별품목지급집계.Rows.Count = 2
        Me.fgrid장비별품목지급집계.Rows.DefaultSize = 25
        Me.fgrid장비별품목지급집계.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid장비별품목지급집계.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid장비별품목지급집계.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid장비별품목지급집계.StyleInfo = resources.GetString("fgrid장비별품목지급집계.StyleInfo")
        Me.fgrid장비별품목지급집계.TabIndex = 2
        'Panel2
        Me.Panel2.Controls.Add(Me.btnExportXls장비별품목지급집계)
        Me.Panel2.Controls.Add(Me.vdt장비별품목지급집계)
        Me.Panel2.Controls.Add(Me.btnResult장비별품목지급집계)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1210, 75)
        Me.Panel2.TabIndex = 1
        'btnExportXls장비별품목지급집계
        Me.btnExportXls장비별품목지급집계.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExportXls장비별품목지급집계.Location = New System.Drawing.Point(1099, 0)
        Me.btnExportXls장비별품목지급집계.Name = "btnExportXls장비별품목지급집계"
        Me.btnExportXls장비별품목지급집계.Size = New System.Drawing.Size(111, 75)
        Me.btnExportXls장비별품목지급집계.TabIndex = 38
        Me.btnExportXls장비별품목지급집계.Text = "XLS내려받기"
        Me.btnExportXls장비별품목지급집계.UseVisualStyleBackColor = True
        'vdt장비별품목지급집계
        Me.vdt장비별품목지급집계.DateFirst = "2018-12-01 00:00:00"
        Me.vdt장비별품목지급집계.DateLast = "2018-12-31 23:59:59"
        Me.vdt장비별품목지급집계.Location = New System.Drawing.Point(21, 3)
        Me.vdt장비별품목지급집계.Name = "vdt장비별품목지급집계"
        Me.vdt장비별품목지급집계.Size = New System.Drawing.Size(366, 68)
        Me.vdt장비별품목지급집계.TabIndex = 37
        'btnResult장비별품목지급집계
        Me.btnResult장비별품목지급집계.Location = New System.Drawing.Point(393, 5)
        Me.btnResult장비별품목지급집계.Name = "btnResult장비별품목지급집계"
        Me.btnResult장비별품목지급집계.Size = New System.Drawing.Size(106, 60)
        Me.btnResult장비별품목지급집계.TabIndex = 36
        Me.btnResult장비별품목지급집계.Text = "집계 시작"
        Me.btnResult장비별품목지급집계.UseVisualStyleBackColor = True
        'dtp사용자별품목지급집계
        Me.dtp사용자별품목지급집계.Controls.Add(Me.fgrid사용자별품목지급집계)
        Me.dtp사용자별품목지급집계.Controls.Add(Me.Panel3)
        Me.dtp사용자별품목지급집계.Location = New System.Drawing.Point(1, 25)
        Me.dtp사용자별품목지급집계.Name = "dtp사용자별품목지급집계"
        Me.dtp사용자별품목지급집계.Size = New System.Drawing.Size(1210, 614)
        Me.dtp사용자별품목지급집계.TabIndex = 2
        Me.dtp사용자별품목지급집계.Text = "사용자별 품목 지급 집계"
        'fgrid사용자별품목지급집계
        Me.fgrid사용자별품목지급집계.AllowEditing = False
        Me.fgrid사용자별품목지급집계.AllowFiltering = True
        Me.fgrid사용자별품목지급집계.AutoClipboard = True
        Me.fgrid사용자별품목지급집계.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgrid사용자별품목지급집계.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자별품목지급집계.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자별품목지급집계.Location = New System.Drawing.Point(0, 75)
        Me.fgrid사용자별품목지급집계.Name = "fgrid사용자별품목지급집계"
        Me.fgrid사용자별품목지급집계.Rows.Count = 2
        Me.fgrid사용자별품목지급집계.Rows.DefaultSize = 25
        Me.fgrid사용자별품목지급집계.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid사용자별품목지급집계.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자별품목지급집계.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid사용자별품목지급집계.StyleInfo = resources.GetString("fgrid사용자별품목지급집계.StyleInfo")
        Me.fgrid사용자별품목지급집계.TabIndex = 3
        'Panel3
        Me.Panel3.Controls.Add(Me.btnExportXls사용자별품목지급집계)
        Me.Panel3.Controls.Add(Me.vdt사용자별품목지급집계)
        Me.Panel3.Controls.Add(Me.btnResult사용자별품목지급집계)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1210, 75)
        Me.Panel3.TabIndex = 2
        'btnExportXls사용자별품목지급집계
        Me.btnExportXls사용자별품목지급집계.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExportXls사용자별품목지급집계.Location = New System.Drawing.Point(1099, 0)
        Me.btnExportXls사용자별품목지급집계.Name = "btnExportXls사용자별품목지급집계"
        Me.btnExportXls사용자별품목지급집계.Size = New System.Drawing.Size(111, 75)
        Me.btnExportXls사용자별품목지급집계.TabIndex = 38
        Me.btnExportXls사용자별품목지급집계.Text = "XLS내려받기"
        Me.btnExportXls사용자별품목지급집계.UseVisualStyleBackColor = True
        'vdt사용자별품목지급집계
        Me.vdt사용자별품목지급집계.DateFirst = "2018-12-01 00:00:00"
        Me.vdt사용자별품목지급집계.DateLast = "2018-12-31 23:59:59"
        Me.vdt사용자별품목지급집계.Location = New System.Drawing.Point(21, 3)
        Me.vdt사용자별품목지급집계.Name = "vdt사용자별품목지급집계"
        Me.vdt사용자별품목지급집계.Size = New System.Drawing.Size(366, 68)
        Me.vdt사용자별품목지급집계.TabIndex = 37
        'btnResult사용자별품목지급집계
        Me.btnResult사용자별품목지급집계.Location = New System.Drawing.Point(393, 5)
        Me.btnResult사용자별품목지급집계.Name = "btnResult사용자별품목지급집계"
        Me.btnResult사용자별품목지급집계.Size = New System.Drawing.Size(106, 60)
        Me.btnResult사용자별품목지급집계.TabIndex = 36
        Me.btnResult사용자별품목지급집계.Text = "집계 시작"
        Me.btnResult사용자별품목지급집계.UseVisualStyleBackColor = True
        'dtp사용자별카드발급현황
        Me.dtp사용자별카드발급현황.CaptionText = "조건 조회"
        Me.dtp사용자별카드발급현황.Controls.Add(Me.fgrid사용자별카드발급현황)
        Me.dtp사용자별카드발급현황.Controls.Add(Me.Panel6)
        Me.dtp사용자별카드발급현황.Location = New System.Drawing.Point(1, 25)
        Me.dtp사용자별카드발급현황.Name = "dtp사용자별카드발급현황"
        Me.dtp사용자별카드발급현황.Size = New System.Drawing.Size(1210, 614)
        Me.dtp사용자별카드발급현황.TabIndex = 5
        Me.dtp사용자별카드발급현황.Text = "사용자별 카드 발급 현황"
        'fgrid사용자별카드발급현황
        Me.fgrid사용자별카드발급현황.AllowEditing = False
        Me.fgrid사용자별카드발급현황.AllowFiltering = True
        Me.fgrid사용자별카드발급현황.AutoClipboard = True
        Me.fgrid사용자별카드발급현황.ColumnInfo = resources.GetString("fgrid사용자별카드발급현황.ColumnInfo")
        Me.fgrid사용자별카드발급현황.DataSource = Me.사용자별카드발급현황리스트BindingSource
        Me.fgrid사용자별카드발급현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자별카드발급현황.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자별카드발급현황.Location = New System.Drawing.Point(0, 75)
        Me.fgrid사용자별카드발급현황.Name = "fgrid사용자별카드발급현황"
        Me.fgrid사용자별카드발급현황.Rows.Count = 1
        Me.fgrid사용자별카드발급현황.Rows.DefaultSize = 25
        Me.fgrid사용자별카드발급현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid사용자별카드발급현황.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자별카드발급현황.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid사용자별카드발급현황.StyleInfo = resources.GetString("fgrid사용자별카드발급현황.StyleInfo")
        Me.fgrid사용자별카드발급현황.TabIndex = 5
        'Panel6
        Me.Panel6.Controls.Add(Me.btn사용자별카드발급현황)
        Me.Panel6.Controls.Add(Me.btnRefresh사용자별카드발급현황)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1210, 75)
        Me.Panel6.TabIndex = 2
        'btn사용자별카드발급현황
        Me.btn사용자별카드발급현황.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn사용자별카드발급현황.Location = New System.Drawing.Point(1099, 0)
        Me.btn사용자별카드발급현황.Name = "btn사용자별카드발급현황"
        Me.btn사용자별카드발급현황.Size = New System.Drawing.Size(111, 75)
        Me.btn사용자별카드발급현황.TabIndex = 4
        Me.btn사용자별카드발급현황.Text = "XLS내려받기"
        Me.btn사용자별카드발급현황.UseVisualStyleBackColor = True
        'btnRefresh사용자별카드발급현황
        Me.btnRefresh사용자별카드발급현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRefresh사용자별카드발급현황.Location = New System.Drawing.Point(0, 0)
        Me.btnRefresh사용자별카드발급현황.Name = "btnRefresh사용자별카드발급현황"
        Me.btnRefresh사용자별카드발급현황.Size = New System.Drawing.Size(98, 75)
        Me.btnRefresh사용자별카드발급현황.TabIndex = 3
        Me.btnRefresh사용자별카드발급현황.Text = "새로고침"
        Me.btnRefresh사용자별카드발급현황.UseVisualStyleBackColor = True
        'dtp보유카드발급현황
        Me.dtp보유카드발급현황.Controls.Add(Me.fgrid보유카드발급현황)
        Me.dtp보유카드발급현황.Controls.Add(Me.Panel4)
        Me.dtp보유카드발급현황.Location = New System.Drawing.Point(1, 25)
        Me.dtp보유카드발급현황.Name = "dtp보유카드발급현황"
        Me.dtp보유카드발급현황.Size = New System.Drawing.Size(1210, 614)
        Me.dtp보유카드발급현황.TabIndex = 3
        Me.dtp보유카드발급현황.Text = "보유 카드 발급 현황"
        'fgrid보유카드발급현황
        Me.fgrid보유카드발급현황.AllowEditing = False
        Me.fgrid보유카드발급현황.AllowFiltering = True
        Me.fgrid보유카드발급현황.AutoClipboard = True
        Me.fgrid보유카드발급현황.ColumnInfo = resources.GetString("fgrid보유카드발급현황.ColumnInfo")
        Me.fgrid보유카드발급현황.DataSource = Me.보유카드발급현황리스트BindingSource
        Me.fgrid보유카드발급현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid보유카드발급현황.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid보유카드발급현황.Location = New System.Drawing.Point(0, 75)
        Me.fgrid보유카드발급현황.Name = "fgrid보유카드발급현황"
        Me.fgrid보유카드발급현황.Rows.Count = 1
        Me.fgrid보유카드발급현황.Rows.DefaultSize = 25
        Me.fgrid보유카드발급현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid보유카드발급현황.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid보유카드발급현황.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid보유카드발급현황.StyleInfo = resources.GetString("fgrid보유카드발급현황.StyleInfo")
        Me.fgrid보유카드발급현황.TabIndex = 4
        'Panel4
        Me.Panel4.Controls.Add(Me.btn보유카드발급현황)
        Me.Panel4.Controls.Add(Me.btnRefresh보유카드발급현황)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1210, 75)
        Me.Panel4.TabIndex = 1
        'btn보유카드발급현황
        Me.btn보유카드발급현황.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn보유카드발급현황.Location = New System.Drawing.Point(1099, 0)
        Me.btn보유카드발급현황.Name = "btn보유카드발급현황"
        Me.btn보유카드발급현황.Size = New System.Drawing.Size(111, 75)
        Me.btn보유카드발급현황.TabIndex = 2
        Me.btn보유카드발급현황.Text = "XLS내려받기"
        Me.btn보유카드발급현황.UseVisualStyleBackColor = True
        'btnRefresh보유카드발급현황
        Me.btnRefresh보유카드발급현황.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRefresh보유카드발급현황.Location = New System.Drawing.Point(0, 0)
        Me.btnRefresh보유카드발급현황.Name = "btnRefresh보유카드발급현황"
        Me.btnRefresh보유카드발급현황.Size = New System.Drawing.Size(98, 75)
        Me.btnRefresh보유카드발급현황.TabIndex = 0
        Me.btnRefresh보유카드발급현황.Text = "새로고침"
        Me.btnRefresh보유카드발급현황.UseVisualStyleBackColor = True
        'dtp품목재고현황
        Me.dtp품목재고현황.Controls.Add(Me.fgrid품목재고현황)
        Me.dtp품목재고현황.Controls.Add(Me.Panel5)
        Me.dtp품목재고현황.Location = New System.Drawing.Point(1, 25)
        Me.dtp품목재고현황.Name = "dtp품목재고현황"
        Me.dtp품목재고현황.Size = New System.Drawing.Size(1210, 614)
        Me.dtp품목재고현황.TabIndex = 4
        Me.dtp품목재고현황.Text = "품목 재고 현황"
        'fgrid품목재고현황
        Me.fgrid품목재고현황.AllowEditing = False
        Me.fgrid품목재고현황.AllowFiltering = True
        Me.fgrid품목재고현황.AutoClipboard = True
        Me.fgrid품목재고현황.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgrid품목재고현황.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid품목재고현황.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid품목재고현황.Location = New System.Drawing.Point(0, 75)
        Me.fgrid품목재고현황.Name = "fgrid품목재고현황"
        Me.fgrid품목재고현황.Rows.Count = 2
        Me.fgrid품목재고현황.Rows.DefaultSize = 25
        Me.fgrid품목재고현황.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid품목재고현황.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid품목재고현황.Size = New System.Drawing.Size(1210, 539)
        Me.fgrid품목재고현황.StyleInfo = resources.GetString("fgrid품목재고현황.StyleInfo")
        Me.fgrid품목재고현황.TabIndex = 5
        'Panel5
        Me.Panel5.Controls.Add(Me.btn품목재고현황)
        Me.Panel5.Controls.Add(Me.ym품목재고현황)
        Me.Panel5.Controls.Add(Me.btnRefresh품목재고현황)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1210, 75)
        Me.Panel5.TabIndex = 1
        'btn품목재고현황
        Me.btn품목재고현황.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn품목재고현황.Location = New System.Drawing.Point(1099, 0)
        Me.btn품목재고현황.Name = "btn품목재고현황"
        Me.btn품목재고현황.Size = New System.Drawing.Size(111, 75)
        Me.btn품목재고현황.TabIndex = 2
        Me.btn품목재고현황.Text = "XLS내려받기"
        Me.btn품목재고현황.UseVisualStyleBackColor = True
        'ym품목재고현황
        Me.ym품목재고현황.Location = New System.Drawing.Point(23, 18)
        Me.ym품목재고현황.Month = "12"
        Me.ym품목재고현황.Name = "ym품목재고현황"
        Me.ym품목재고현황.Size = New System.Drawing.Size(229, 35)
        Me.ym품목재고현황.TabIndex = 1
        Me.ym품목재고현황.Year = "2018"
        'btnRefresh품목재고현황
        Me.btnRefresh품목재고현황.Location = New System.Drawing.Point(291, 5)
        Me.btnRefresh품목재고현황.Name = "btnRefresh품목재고현황"
        Me.btnRefresh품목재고현황.Size = New System.Drawing.Size(106, 60)
        Me.btnRefresh품목재고현황.TabIndex = 0
        Me.btnRefresh품목재고현황.Text = "집계시작"
        Me.btnRefresh품목재고현황.UseVisualStyleBackColor = True
        'lblReportStatus
        Me.lblReportStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReportStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblReportStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblReportStatus.Name = "lblReportStatus"
        Me.lblReportStatus.Size = New System.Drawing.Size(1212, 26)
        Me.lblReportStatus.TabIndex = 5
        Me.lblReportStatus.Text = "종합정보"
        Me.lblReportStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'SplitContainerLog
        Me.SplitContainerLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLog.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerLog.Name = "SplitContainerLog"
        'SplitContainerLog.Panel1
        Me.SplitContainerLog.Panel1.Controls.Add(Me.lstMessageLog)
        Me.SplitContainerLog.Panel1.Controls.Add(Me.lblMessageStatus)
        'SplitContainerLog.Panel2
        Me.SplitContainerLog.Panel2.Controls.Add(Me.lstErrLog)
        Me.SplitContainerLog.Panel2.Controls.Add(Me.lblErrStatus)
        Me.SplitContainerLog.Size = New System.Drawing.Size(1212, 47)
        Me.SplitContainerLog.SplitterDistance = 602
        Me.SplitContainerLog.SplitterWidth = 5
        Me.SplitContainerLog.TabIndex = 0
        'lstMessageLog
        Me.lstMessageLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMessageLog.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lstMessageLog.FormattingEnabled = True
        Me.lstMessageLog.ItemHeight = 16
        Me.lstMessageLog.Location = New System.Drawing.Point(0, 20)
        Me.lstMessageLog.Name = "lstMessageLog"
        Me.lstMessageLog.Size = New System.Drawing.Size(602, 27)
        Me.lstMessageLog.TabIndex = 3
        'lblMessageStatus
        Me.lblMessageStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessageStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMessageStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblMessageStatus.Name = "lblMessageStatus"
        Me.lblMessageStatus.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblMessageStatus.Size = New System.Drawing.Size(602, 20)
        Me.lblMessageStatus.TabIndex = 2
        Me.lblMessageStatus.Text = "메시지 로그"
        Me.lblMessageStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lstErrLog
        Me.lstErrLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstErrLog.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lstErrLog.FormattingEnabled = True
        Me.lstErrLog.ItemHeight = 16
        Me.lstErrLog.Location = New System.Drawing.Point(0, 20)
        Me.lstErrLog.Name = "lstErrLog"
        Me.lstErrLog.Size = New System.Drawing.Size(605, 27)
        Me.lstErrLog.TabIndex = 4
        'lblErrStatus
        Me.lblErrStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblErrStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblErrStatus.Name = "lblErrStatus"
        Me.lblErrStatus.Size = New System.Drawing.Size(605, 20)
        Me.lblErrStatus.TabIndex = 3
        Me.lblErrStatus.Text = "에러 로그"
        Me.lblErrStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '사용자별카드발급현황리스트BindingSource
        Me.사용자별카드발급현황리스트BindingSource.DataMember = "사용자별카드발급현황리스트"
        Me.사용자별카드발급현황리스트BindingSource.DataSource = Me.CARDDB_999DataSet
        'CARDDB_999DataSet
        Me.CARDDB_999DataSet.DataSetName = "CARDDB_999DataSet"
        Me.CARDDB_999DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '보유카드발급현황리스트BindingSource
        Me.보유카드발급현황리스트BindingSource.DataMember = "보유카드발급현황리스트"
        Me.보유카드발급현황리스트BindingSource.DataSource = Me.CARDDB_999DataSet
        '보유카드발급현황리스트TableAdapter
        Me.보유카드발급현황리스트TableAdapter.ClearBeforeFill = True
        '사용자별카드발급현황리스트TableAdapter
        Me.사용자별카드발급현황리스트TableAdapter.ClearBeforeFill = True
        'fmMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1212, 742)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VM 관리 프로그램"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dt종합정보, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dt종합정보.ResumeLayout(False)
        Me.dtp현장정보.ResumeLayout(False)
        CType(Me.fgrid현장정보, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.dtp장비별품목지급집계.ResumeLayout(False)
        CType(Me.fgrid장비별품목지급집계, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.dtp사용자별품목지급집계.ResumeLayout(False)
        CType(Me.fgrid사용자별품목지급집계, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.dtp사용자별카드발급현황.ResumeLayout(False)
        CType(Me.fgrid사용자별카드발급현황, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.dtp보유카드발급현황.ResumeLayout(False)
        CType(Me.fgrid보유카드발급현황, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.dtp품목재고현황.ResumeLayout(False)
        CType(Me.fgrid품목재고현황, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.SplitContainerLog.Panel1.ResumeLayout(False)
        Me.SplitContainerLog.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerLog.ResumeLayout(False)
        CType(Me.사용자별카드발급현황리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.보유카드발급현황리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
