<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm설정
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tc시스템설정 = New System.Windows.Forms.TabControl()
        Me.tp업무운영자동화설정 = New System.Windows.Forms.TabPage()
        Me.lblServerDataState = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chk자동재고이월함 = New System.Windows.Forms.CheckBox()
        Me.chk자동초기화함 = New System.Windows.Forms.CheckBox()
        Me.nu자동초기화수량 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tp시스템사용업체설정 = New System.Windows.Forms.TabPage()
        Me.panDebug1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nu장비라이브신호초기화간격 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txt사용업체명 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panDebug2 = New System.Windows.Forms.Panel()
        Me.lbl임시2 = New System.Windows.Forms.Label()
        Me.cb자동초기화간격 = New System.Windows.Forms.ComboBox()
        Me.lbl임시1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tc시스템설정.SuspendLayout()
        Me.tp업무운영자동화설정.SuspendLayout()
        CType(Me.nu자동초기화수량, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp시스템사용업체설정.SuspendLayout()
        Me.panDebug1.SuspendLayout()
        CType(Me.nu장비라이브신호초기화간격, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDebug2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(759, 60)
        Me.Panel1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("굴림", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(755, 56)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "시스템 설정"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 453)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(759, 58)
        Me.Panel2.TabIndex = 2
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(653, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(102, 54)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "취소(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSave.Location = New System.Drawing.Point(0, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(269, 54)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "설정 저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.tc시스템설정)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(759, 393)
        Me.Panel3.TabIndex = 4
        '
        'tc시스템설정
        '
        Me.tc시스템설정.Controls.Add(Me.tp업무운영자동화설정)
        Me.tc시스템설정.Controls.Add(Me.tp시스템사용업체설정)
        Me.tc시스템설정.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc시스템설정.Location = New System.Drawing.Point(0, 0)
        Me.tc시스템설정.Name = "tc시스템설정"
        Me.tc시스템설정.SelectedIndex = 0
        Me.tc시스템설정.Size = New System.Drawing.Size(755, 389)
        Me.tc시스템설정.TabIndex = 2
        '
        'tp업무운영자동화설정
        '
        Me.tp업무운영자동화설정.Controls.Add(Me.panDebug2)
        Me.tp업무운영자동화설정.Controls.Add(Me.lblServerDataState)
        Me.tp업무운영자동화설정.Controls.Add(Me.Panel7)
        Me.tp업무운영자동화설정.Controls.Add(Me.Panel6)
        Me.tp업무운영자동화설정.Controls.Add(Me.Panel5)
        Me.tp업무운영자동화설정.Controls.Add(Me.chk자동재고이월함)
        Me.tp업무운영자동화설정.Controls.Add(Me.chk자동초기화함)
        Me.tp업무운영자동화설정.Controls.Add(Me.nu자동초기화수량)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label3)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label7)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label5)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label4)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label2)
        Me.tp업무운영자동화설정.Controls.Add(Me.Label1)
        Me.tp업무운영자동화설정.Location = New System.Drawing.Point(4, 22)
        Me.tp업무운영자동화설정.Name = "tp업무운영자동화설정"
        Me.tp업무운영자동화설정.Padding = New System.Windows.Forms.Padding(3)
        Me.tp업무운영자동화설정.Size = New System.Drawing.Size(747, 363)
        Me.tp업무운영자동화설정.TabIndex = 0
        Me.tp업무운영자동화설정.Text = "업무 운영 자동화설정"
        Me.tp업무운영자동화설정.UseVisualStyleBackColor = True
        '
        'lblServerDataState
        '
        Me.lblServerDataState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblServerDataState.Location = New System.Drawing.Point(18, 112)
        Me.lblServerDataState.Name = "lblServerDataState"
        Me.lblServerDataState.Size = New System.Drawing.Size(91, 19)
        Me.lblServerDataState.TabIndex = 11
        Me.lblServerDataState.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel7.Location = New System.Drawing.Point(196, 94)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(355, 9)
        Me.Panel7.TabIndex = 5
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel6.Location = New System.Drawing.Point(196, 300)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(355, 9)
        Me.Panel6.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel5.Location = New System.Drawing.Point(196, 238)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(355, 9)
        Me.Panel5.TabIndex = 4
        '
        'chk자동재고이월함
        '
        Me.chk자동재고이월함.AutoSize = True
        Me.chk자동재고이월함.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk자동재고이월함.Location = New System.Drawing.Point(393, 267)
        Me.chk자동재고이월함.Name = "chk자동재고이월함"
        Me.chk자동재고이월함.Size = New System.Drawing.Size(158, 20)
        Me.chk자동재고이월함.TabIndex = 3
        Me.chk자동재고이월함.Text = "자동 재고이월 함"
        Me.chk자동재고이월함.UseVisualStyleBackColor = True
        '
        'chk자동초기화함
        '
        Me.chk자동초기화함.AutoSize = True
        Me.chk자동초기화함.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk자동초기화함.Location = New System.Drawing.Point(393, 205)
        Me.chk자동초기화함.Name = "chk자동초기화함"
        Me.chk자동초기화함.Size = New System.Drawing.Size(141, 20)
        Me.chk자동초기화함.TabIndex = 3
        Me.chk자동초기화함.Text = "자동 초기화 함"
        Me.chk자동초기화함.UseVisualStyleBackColor = True
        '
        'nu자동초기화수량
        '
        Me.nu자동초기화수량.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.nu자동초기화수량.Location = New System.Drawing.Point(393, 154)
        Me.nu자동초기화수량.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nu자동초기화수량.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nu자동초기화수량.Name = "nu자동초기화수량"
        Me.nu자동초기화수량.ReadOnly = True
        Me.nu자동초기화수량.Size = New System.Drawing.Size(97, 29)
        Me.nu자동초기화수량.TabIndex = 2
        Me.nu자동초기화수량.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nu자동초기화수량.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(196, 271)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "매월1일 재고 이월 자동 설정"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label7.Location = New System.Drawing.Point(496, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "개"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(196, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "자동 초기화 수량"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(196, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "매월1일 지급수량 자동 초기화"
        '
        'tp시스템사용업체설정
        '
        Me.tp시스템사용업체설정.Controls.Add(Me.panDebug1)
        Me.tp시스템사용업체설정.Controls.Add(Me.Panel4)
        Me.tp시스템사용업체설정.Controls.Add(Me.Panel8)
        Me.tp시스템사용업체설정.Controls.Add(Me.txt사용업체명)
        Me.tp시스템사용업체설정.Controls.Add(Me.Label9)
        Me.tp시스템사용업체설정.Location = New System.Drawing.Point(4, 22)
        Me.tp시스템사용업체설정.Name = "tp시스템사용업체설정"
        Me.tp시스템사용업체설정.Padding = New System.Windows.Forms.Padding(3)
        Me.tp시스템사용업체설정.Size = New System.Drawing.Size(747, 363)
        Me.tp시스템사용업체설정.TabIndex = 2
        Me.tp시스템사용업체설정.Text = "시스템 사용 업체 설정"
        Me.tp시스템사용업체설정.UseVisualStyleBackColor = True
        '
        'panDebug1
        '
        Me.panDebug1.Controls.Add(Me.Label8)
        Me.panDebug1.Controls.Add(Me.nu장비라이브신호초기화간격)
        Me.panDebug1.Controls.Add(Me.Label13)
        Me.panDebug1.Controls.Add(Me.Label14)
        Me.panDebug1.Controls.Add(Me.Label15)
        Me.panDebug1.Controls.Add(Me.Label10)
        Me.panDebug1.Controls.Add(Me.Label16)
        Me.panDebug1.Location = New System.Drawing.Point(181, 235)
        Me.panDebug1.Name = "panDebug1"
        Me.panDebug1.Size = New System.Drawing.Size(381, 90)
        Me.panDebug1.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(199, 12)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "(간격이 너무짧으면 서버 부하 있음)"
        '
        'nu장비라이브신호초기화간격
        '
        Me.nu장비라이브신호초기화간격.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.nu장비라이브신호초기화간격.Location = New System.Drawing.Point(229, 43)
        Me.nu장비라이브신호초기화간격.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nu장비라이브신호초기화간격.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nu장비라이브신호초기화간격.Name = "nu장비라이브신호초기화간격"
        Me.nu장비라이브신호초기화간격.ReadOnly = True
        Me.nu장비라이브신호초기화간격.Size = New System.Drawing.Size(97, 29)
        Me.nu장비라이브신호초기화간격.TabIndex = 22
        Me.nu장비라이브신호초기화간격.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nu장비라이브신호초기화간격.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.Location = New System.Drawing.Point(332, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "분"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(227, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "기본값 10분"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(227, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 12)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "최소 5~60분 지정"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 12)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "장비 라이브신호 초기화 간격"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel4.Location = New System.Drawing.Point(181, 193)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(384, 9)
        Me.Panel4.TabIndex = 12
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel8.Location = New System.Drawing.Point(181, 94)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(384, 9)
        Me.Panel8.TabIndex = 13
        '
        'txt사용업체명
        '
        Me.txt사용업체명.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt사용업체명.Location = New System.Drawing.Point(265, 131)
        Me.txt사용업체명.MaxLength = 50
        Me.txt사용업체명.Name = "txt사용업체명"
        Me.txt사용업체명.Size = New System.Drawing.Size(291, 38)
        Me.txt사용업체명.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(190, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "사용 업체명"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(145, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "디버그 모드에서만 표시됨"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(393, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "최소 1~99개 지정"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(393, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "기본값 10개"
        '
        'panDebug2
        '
        Me.panDebug2.Controls.Add(Me.lbl임시2)
        Me.panDebug2.Controls.Add(Me.cb자동초기화간격)
        Me.panDebug2.Controls.Add(Me.lbl임시1)
        Me.panDebug2.Location = New System.Drawing.Point(187, 6)
        Me.panDebug2.Name = "panDebug2"
        Me.panDebug2.Size = New System.Drawing.Size(364, 79)
        Me.panDebug2.TabIndex = 12
        '
        'lbl임시2
        '
        Me.lbl임시2.AutoSize = True
        Me.lbl임시2.Location = New System.Drawing.Point(205, 40)
        Me.lbl임시2.Name = "lbl임시2"
        Me.lbl임시2.Size = New System.Drawing.Size(119, 12)
        Me.lbl임시2.TabIndex = 12
        Me.lbl임시2.Text = "(기본값 매월 초기화)"
        '
        'cb자동초기화간격
        '
        Me.cb자동초기화간격.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb자동초기화간격.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cb자동초기화간격.FormattingEnabled = True
        Me.cb자동초기화간격.Items.AddRange(New Object() {"매년1일 초기화", "매월1일 초기화", "매일자정 초기화", "매시간 초기화", "매5분마다 초기화"})
        Me.cb자동초기화간격.Location = New System.Drawing.Point(25, 34)
        Me.cb자동초기화간격.Name = "cb자동초기화간격"
        Me.cb자동초기화간격.Size = New System.Drawing.Size(168, 24)
        Me.cb자동초기화간격.TabIndex = 11
        '
        'lbl임시1
        '
        Me.lbl임시1.AutoSize = True
        Me.lbl임시1.Location = New System.Drawing.Point(23, 19)
        Me.lbl임시1.Name = "lbl임시1"
        Me.lbl임시1.Size = New System.Drawing.Size(279, 12)
        Me.lbl임시1.TabIndex = 10
        Me.lbl임시1.Text = "임시 자동 초기화 간격-디버그모드에서만 보입니다"
        '
        'fm설정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(759, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm설정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "설정"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tc시스템설정.ResumeLayout(False)
        Me.tp업무운영자동화설정.ResumeLayout(False)
        Me.tp업무운영자동화설정.PerformLayout()
        CType(Me.nu자동초기화수량, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp시스템사용업체설정.ResumeLayout(False)
        Me.tp시스템사용업체설정.PerformLayout()
        Me.panDebug1.ResumeLayout(False)
        Me.panDebug1.PerformLayout()
        CType(Me.nu장비라이브신호초기화간격, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDebug2.ResumeLayout(False)
        Me.panDebug2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tc시스템설정 As System.Windows.Forms.TabControl
    Friend WithEvents tp업무운영자동화설정 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chk자동재고이월함 As System.Windows.Forms.CheckBox
    Friend WithEvents chk자동초기화함 As System.Windows.Forms.CheckBox
    Friend WithEvents nu자동초기화수량 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tp시스템사용업체설정 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txt사용업체명 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblServerDataState As System.Windows.Forms.Label
    Friend WithEvents panDebug1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nu장비라이브신호초기화간격 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents panDebug2 As System.Windows.Forms.Panel
    Friend WithEvents lbl임시2 As System.Windows.Forms.Label
    Friend WithEvents cb자동초기화간격 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl임시1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
