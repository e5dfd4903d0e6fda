<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm사용자등록및카드할당개별
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하세요.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm사용자등록및카드할당개별))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt잔여수량 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt사용종료일 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt카드지급일 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt사용자등록일 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt발급상태 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt카드번호 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt번호 = New System.Windows.Forms.TextBox()
        Me.txt반 = New System.Windows.Forms.TextBox()
        Me.txt학년 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt전화 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt사용자명 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt발급상태코드 = New System.Windows.Forms.TextBox()
        Me.txtRFID_KEY = New System.Windows.Forms.TextBox()
        Me.txt사용자ID = New System.Windows.Forms.TextBox()
        Me.txt현장코드 = New System.Windows.Forms.TextBox()
        Me.lblFind현장 = New System.Windows.Forms.Label()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btn새로고침 = New System.Windows.Forms.Button()
        Me.fgrid사용자등록및카드할당개별작업 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ctmFunction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ts제목 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts카드할당 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts사용종료일지정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts수량초기화 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts카드분실파손처리 = New System.Windows.Forms.ToolStripMenuItem()
        Me.사용자등록및카드할당개별리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CARDDB_999DataSet = New vmmanager.CARDDB_999DataSet()
        Me.사용자등록및카드할당개별리스트TableAdapter = New vmmanager.CARDDB_999DataSetTableAdapters.사용자등록및카드할당개별리스트TableAdapter()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid사용자등록및카드할당개별작업, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmFunction.SuspendLayout()
        CType(Me.사용자등록및카드할당개별리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txt잔여수량)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txt사용종료일)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txt카드지급일)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txt사용자등록일)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txt발급상태)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txt카드번호)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txt번호)
        Me.Panel2.Controls.Add(Me.txt반)
        Me.Panel2.Controls.Add(Me.txt학년)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt전화)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt사용자명)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt발급상태코드)
        Me.Panel2.Controls.Add(Me.txtRFID_KEY)
        Me.Panel2.Controls.Add(Me.txt사용자ID)
        Me.Panel2.Controls.Add(Me.txt현장코드)
        Me.Panel2.Controls.Add(Me.lblFind현장)
        Me.Panel2.Controls.Add(Me.txt현장명)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 493)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1235, 205)
        Me.Panel2.TabIndex = 0
        '
        'txt잔여수량
        '
        Me.txt잔여수량.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt잔여수량.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt잔여수량.Location = New System.Drawing.Point(819, 117)
        Me.txt잔여수량.MaxLength = 50
        Me.txt잔여수량.Name = "txt잔여수량"
        Me.txt잔여수량.ReadOnly = True
        Me.txt잔여수량.Size = New System.Drawing.Size(171, 29)
        Me.txt잔여수량.TabIndex = 11
        Me.txt잔여수량.TabStop = False
        Me.txt잔여수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(759, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "잔여수량"
        '
        'txt사용종료일
        '
        Me.txt사용종료일.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt사용종료일.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt사용종료일.Location = New System.Drawing.Point(819, 16)
        Me.txt사용종료일.MaxLength = 50
        Me.txt사용종료일.Name = "txt사용종료일"
        Me.txt사용종료일.ReadOnly = True
        Me.txt사용종료일.Size = New System.Drawing.Size(171, 29)
        Me.txt사용종료일.TabIndex = 2
        Me.txt사용종료일.TabStop = False
        Me.txt사용종료일.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(746, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "사용종료일"
        '
        'txt카드지급일
        '
        Me.txt카드지급일.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt카드지급일.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt카드지급일.Location = New System.Drawing.Point(566, 17)
        Me.txt카드지급일.MaxLength = 50
        Me.txt카드지급일.Name = "txt카드지급일"
        Me.txt카드지급일.ReadOnly = True
        Me.txt카드지급일.Size = New System.Drawing.Size(171, 29)
        Me.txt카드지급일.TabIndex = 1
        Me.txt카드지급일.TabStop = False
        Me.txt카드지급일.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(494, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "카드지급일"
        '
        'txt사용자등록일
        '
        Me.txt사용자등록일.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt사용자등록일.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt사용자등록일.Location = New System.Drawing.Point(306, 17)
        Me.txt사용자등록일.MaxLength = 50
        Me.txt사용자등록일.Name = "txt사용자등록일"
        Me.txt사용자등록일.ReadOnly = True
        Me.txt사용자등록일.Size = New System.Drawing.Size(171, 29)
        Me.txt사용자등록일.TabIndex = 0
        Me.txt사용자등록일.TabStop = False
        Me.txt사용자등록일.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(225, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "사용자등록일"
        '
        'txt발급상태
        '
        Me.txt발급상태.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt발급상태.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt발급상태.Location = New System.Drawing.Point(306, 117)
        Me.txt발급상태.MaxLength = 50
        Me.txt발급상태.Name = "txt발급상태"
        Me.txt발급상태.ReadOnly = True
        Me.txt발급상태.Size = New System.Drawing.Size(171, 29)
        Me.txt발급상태.TabIndex = 9
        Me.txt발급상태.TabStop = False
        Me.txt발급상태.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(225, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "카드발급상태"
        '
        'txt카드번호
        '
        Me.txt카드번호.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt카드번호.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt카드번호.Location = New System.Drawing.Point(566, 117)
        Me.txt카드번호.MaxLength = 50
        Me.txt카드번호.Name = "txt카드번호"
        Me.txt카드번호.ReadOnly = True
        Me.txt카드번호.Size = New System.Drawing.Size(171, 29)
        Me.txt카드번호.TabIndex = 10
        Me.txt카드번호.TabStop = False
        Me.txt카드번호.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(506, 93)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "소속정보"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(506, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "카드번호"
        '
        'txt번호
        '
        Me.txt번호.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt번호.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt번호.Location = New System.Drawing.Point(694, 87)
        Me.txt번호.MaxLength = 2
        Me.txt번호.Name = "txt번호"
        Me.txt번호.Size = New System.Drawing.Size(41, 24)
        Me.txt번호.TabIndex = 7
        Me.txt번호.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt반
        '
        Me.txt반.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt반.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt반.Location = New System.Drawing.Point(636, 87)
        Me.txt반.MaxLength = 2
        Me.txt반.Name = "txt반"
        Me.txt반.Size = New System.Drawing.Size(41, 24)
        Me.txt반.TabIndex = 6
        Me.txt반.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt학년
        '
        Me.txt학년.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt학년.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt학년.Location = New System.Drawing.Point(566, 87)
        Me.txt학년.MaxLength = 2
        Me.txt학년.Name = "txt학년"
        Me.txt학년.Size = New System.Drawing.Size(41, 24)
        Me.txt학년.TabIndex = 5
        Me.txt학년.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(735, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "번호"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(677, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "반"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(607, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "학년"
        '
        'txt전화
        '
        Me.txt전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt전화.Location = New System.Drawing.Point(819, 87)
        Me.txt전화.MaxLength = 50
        Me.txt전화.Name = "txt전화"
        Me.txt전화.Size = New System.Drawing.Size(171, 24)
        Me.txt전화.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(782, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "전화"
        '
        'txt사용자명
        '
        Me.txt사용자명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt사용자명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt사용자명.Location = New System.Drawing.Point(306, 87)
        Me.txt사용자명.MaxLength = 50
        Me.txt사용자명.Name = "txt사용자명"
        Me.txt사용자명.Size = New System.Drawing.Size(171, 24)
        Me.txt사용자명.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "사용자명"
        '
        'txt발급상태코드
        '
        Me.txt발급상태코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt발급상태코드.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt발급상태코드.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt발급상태코드.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt발급상태코드.Location = New System.Drawing.Point(141, 120)
        Me.txt발급상태코드.MaxLength = 10
        Me.txt발급상태코드.Name = "txt발급상태코드"
        Me.txt발급상태코드.ReadOnly = True
        Me.txt발급상태코드.Size = New System.Drawing.Size(83, 22)
        Me.txt발급상태코드.TabIndex = 21
        Me.txt발급상태코드.TabStop = False
        Me.txt발급상태코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRFID_KEY
        '
        Me.txtRFID_KEY.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txtRFID_KEY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRFID_KEY.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtRFID_KEY.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtRFID_KEY.Location = New System.Drawing.Point(652, 152)
        Me.txtRFID_KEY.MaxLength = 10
        Me.txtRFID_KEY.Name = "txtRFID_KEY"
        Me.txtRFID_KEY.ReadOnly = True
        Me.txtRFID_KEY.Size = New System.Drawing.Size(83, 22)
        Me.txtRFID_KEY.TabIndex = 21
        Me.txtRFID_KEY.TabStop = False
        Me.txtRFID_KEY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt사용자ID
        '
        Me.txt사용자ID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt사용자ID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt사용자ID.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt사용자ID.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt사용자ID.Location = New System.Drawing.Point(141, 84)
        Me.txt사용자ID.MaxLength = 10
        Me.txt사용자ID.Name = "txt사용자ID"
        Me.txt사용자ID.ReadOnly = True
        Me.txt사용자ID.Size = New System.Drawing.Size(83, 22)
        Me.txt사용자ID.TabIndex = 20
        Me.txt사용자ID.TabStop = False
        Me.txt사용자ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt현장코드
        '
        Me.txt현장코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt현장코드.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt현장코드.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장코드.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장코드.Location = New System.Drawing.Point(889, 55)
        Me.txt현장코드.MaxLength = 10
        Me.txt현장코드.Name = "txt현장코드"
        Me.txt현장코드.ReadOnly = True
        Me.txt현장코드.Size = New System.Drawing.Size(80, 22)
        Me.txt현장코드.TabIndex = 28
        Me.txt현장코드.TabStop = False
        Me.txt현장코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFind현장
        '
        Me.lblFind현장.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFind현장.Location = New System.Drawing.Point(566, 53)
        Me.lblFind현장.Name = "lblFind현장"
        Me.lblFind현장.Size = New System.Drawing.Size(90, 27)
        Me.lblFind현장.TabIndex = 26
        Me.lblFind현장.Text = "현장지정"
        Me.lblFind현장.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt현장명
        '
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장명.Location = New System.Drawing.Point(306, 52)
        Me.txt현장명.MaxLength = 100
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.ReadOnly = True
        Me.txt현장명.Size = New System.Drawing.Size(247, 29)
        Me.txt현장명.TabIndex = 3
        Me.txt현장명.TabStop = False
        Me.txt현장명.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(261, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "현장명"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(306, 158)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 12
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(872, 158)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 14
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(435, 158)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.btn새로고침)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 456)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1235, 37)
        Me.Panel1.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(617, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me.lblStatus.Size = New System.Drawing.Size(614, 33)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "lblStatus"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label16.Location = New System.Drawing.Point(134, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(483, 33)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "(추가기능)  리스트에서 마우스 오른쪽 버튼 클릭(카드할당,종료일지정,초기화...)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn새로고침
        '
        Me.btn새로고침.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn새로고침.Location = New System.Drawing.Point(0, 0)
        Me.btn새로고침.Name = "btn새로고침"
        Me.btn새로고침.Size = New System.Drawing.Size(134, 33)
        Me.btn새로고침.TabIndex = 0
        Me.btn새로고침.Text = "리스트 새로고침"
        Me.btn새로고침.UseVisualStyleBackColor = True
        '
        'fgrid사용자등록및카드할당개별작업
        '
        Me.fgrid사용자등록및카드할당개별작업.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid사용자등록및카드할당개별작업.AllowEditing = False
        Me.fgrid사용자등록및카드할당개별작업.AllowFiltering = True
        Me.fgrid사용자등록및카드할당개별작업.AutoClipboard = True
        Me.fgrid사용자등록및카드할당개별작업.ColumnInfo = resources.GetString("fgrid사용자등록및카드할당개별작업.ColumnInfo")
        Me.fgrid사용자등록및카드할당개별작업.ContextMenuStrip = Me.ctmFunction
        Me.fgrid사용자등록및카드할당개별작업.DataSource = Me.사용자등록및카드할당개별리스트BindingSource
        Me.fgrid사용자등록및카드할당개별작업.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자등록및카드할당개별작업.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자등록및카드할당개별작업.Location = New System.Drawing.Point(0, 0)
        Me.fgrid사용자등록및카드할당개별작업.Name = "fgrid사용자등록및카드할당개별작업"
        Me.fgrid사용자등록및카드할당개별작업.Rows.Count = 1
        Me.fgrid사용자등록및카드할당개별작업.Rows.DefaultSize = 25
        Me.fgrid사용자등록및카드할당개별작업.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid사용자등록및카드할당개별작업.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자등록및카드할당개별작업.Size = New System.Drawing.Size(1235, 456)
        Me.fgrid사용자등록및카드할당개별작업.StyleInfo = resources.GetString("fgrid사용자등록및카드할당개별작업.StyleInfo")
        Me.fgrid사용자등록및카드할당개별작업.TabIndex = 1
        Me.fgrid사용자등록및카드할당개별작업.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'ctmFunction
        '
        Me.ctmFunction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts제목, Me.ToolStripSeparator1, Me.ts카드할당, Me.ToolStripSeparator2, Me.ts사용종료일지정, Me.ToolStripSeparator3, Me.ts수량초기화, Me.ToolStripMenuItem1, Me.ts카드분실파손처리})
        Me.ctmFunction.Name = "ctmFunction"
        Me.ctmFunction.Size = New System.Drawing.Size(241, 138)
        '
        'ts제목
        '
        Me.ts제목.Name = "ts제목"
        Me.ts제목.Size = New System.Drawing.Size(240, 22)
        Me.ts제목.Text = "제목"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'ts카드할당
        '
        Me.ts카드할당.Name = "ts카드할당"
        Me.ts카드할당.Size = New System.Drawing.Size(240, 22)
        Me.ts카드할당.Text = "카드 할당"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'ts사용종료일지정
        '
        Me.ts사용종료일지정.Name = "ts사용종료일지정"
        Me.ts사용종료일지정.Size = New System.Drawing.Size(240, 22)
        Me.ts사용종료일지정.Text = "사용 종료일 지정"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'ts수량초기화
        '
        Me.ts수량초기화.Name = "ts수량초기화"
        Me.ts수량초기화.Size = New System.Drawing.Size(240, 22)
        Me.ts수량초기화.Text = "월지급 수량 초기화"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(237, 6)
        '
        'ts카드분실파손처리
        '
        Me.ts카드분실파손처리.Name = "ts카드분실파손처리"
        Me.ts카드분실파손처리.Size = New System.Drawing.Size(240, 22)
        Me.ts카드분실파손처리.Text = "카드 분실/파손/불량 회수 처리"
        '
        '사용자등록및카드할당개별리스트BindingSource
        '
        Me.사용자등록및카드할당개별리스트BindingSource.DataMember = "사용자등록및카드할당개별리스트"
        Me.사용자등록및카드할당개별리스트BindingSource.DataSource = Me.CARDDB_999DataSet
        '
        'CARDDB_999DataSet
        '
        Me.CARDDB_999DataSet.DataSetName = "CARDDB_999DataSet"
        Me.CARDDB_999DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        '사용자등록및카드할당개별리스트TableAdapter
        '
        Me.사용자등록및카드할당개별리스트TableAdapter.ClearBeforeFill = True
        '
        'fm사용자등록및카드할당개별
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1235, 698)
        Me.Controls.Add(Me.fgrid사용자등록및카드할당개별작업)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "fm사용자등록및카드할당개별"
        Me.Text = "사용자등록 및 카드할당 개별작업"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid사용자등록및카드할당개별작업, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmFunction.ResumeLayout(False)
        CType(Me.사용자등록및카드할당개별리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txt현장코드 As System.Windows.Forms.TextBox
    Friend WithEvents lblFind현장 As System.Windows.Forms.Label
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn새로고침 As System.Windows.Forms.Button
    Friend WithEvents fgrid사용자등록및카드할당개별작업 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CARDDB_999DataSet As vmmanager.CARDDB_999DataSet
    Friend WithEvents 사용자등록및카드할당개별리스트BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents 사용자등록및카드할당개별리스트TableAdapter As vmmanager.CARDDB_999DataSetTableAdapters.사용자등록및카드할당개별리스트TableAdapter
    Friend WithEvents txt사용종료일 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt카드지급일 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt사용자등록일 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt카드번호 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt번호 As System.Windows.Forms.TextBox
    Friend WithEvents txt반 As System.Windows.Forms.TextBox
    Friend WithEvents txt학년 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt사용자명 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRFID_KEY As System.Windows.Forms.TextBox
    Friend WithEvents txt사용자ID As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt발급상태 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ctmFunction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts카드할당 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts사용종료일지정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts수량초기화 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts제목 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt잔여수량 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt발급상태코드 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts카드분실파손처리 As System.Windows.Forms.ToolStripMenuItem
End Class
