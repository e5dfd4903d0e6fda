<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm장비등록관리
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
    '코드 편집기는 사용하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm장비등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgrid장비등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl장비철수 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt장비코드원본 = New System.Windows.Forms.TextBox()
        Me.txt현장코드 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rb기타 = New System.Windows.Forms.RadioButton()
        Me.rb무선 = New System.Windows.Forms.RadioButton()
        Me.rb유선 = New System.Windows.Forms.RadioButton()
        Me.rb지정안됨 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rb테스트 = New System.Windows.Forms.RadioButton()
        Me.rb기타원인중지 = New System.Windows.Forms.RadioButton()
        Me.rb분실 = New System.Windows.Forms.RadioButton()
        Me.rb파손처리 = New System.Windows.Forms.RadioButton()
        Me.rb설치운용 = New System.Windows.Forms.RadioButton()
        Me.rb운용중지 = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt통신사 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt설치장소 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt기타정보 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt장비코드 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblFind현장 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid장비등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid장비등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(908, 428)
        Me.Panel1.TabIndex = 1
        '
        'fgrid장비등록관리
        '
        Me.fgrid장비등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid장비등록관리.AllowEditing = False
        Me.fgrid장비등록관리.AllowFiltering = True
        Me.fgrid장비등록관리.AutoClipboard = True
        Me.fgrid장비등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window" & _
    ";Margins:1, 0, 0, 0;TextEffect:Flat;TextDirection:Normal;Trimming:None;"";}" & vbTab
        Me.fgrid장비등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid장비등록관리.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid장비등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid장비등록관리.Name = "fgrid장비등록관리"
        Me.fgrid장비등록관리.Rows.Count = 2
        Me.fgrid장비등록관리.Rows.DefaultSize = 25
        Me.fgrid장비등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid장비등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid장비등록관리.Size = New System.Drawing.Size(908, 428)
        Me.fgrid장비등록관리.StyleInfo = resources.GetString("fgrid장비등록관리.StyleInfo")
        Me.fgrid장비등록관리.TabIndex = 0
        Me.fgrid장비등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl장비철수)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txt장비코드원본)
        Me.Panel2.Controls.Add(Me.txt현장코드)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txt통신사)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt설치장소)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt기타정보)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt장비코드)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblFind현장)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt현장명)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 428)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(908, 268)
        Me.Panel2.TabIndex = 0
        '
        'lbl장비철수
        '
        Me.lbl장비철수.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl장비철수.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl장비철수.Location = New System.Drawing.Point(606, 86)
        Me.lbl장비철수.Name = "lbl장비철수"
        Me.lbl장비철수.Size = New System.Drawing.Size(72, 27)
        Me.lbl장비철수.TabIndex = 23
        Me.lbl장비철수.Text = "장비철수"
        Me.lbl장비철수.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(790, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "<----- invisible"
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(515, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "<----- invisible"
        Me.Label10.Visible = False
        '
        'txt장비코드원본
        '
        Me.txt장비코드원본.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt장비코드원본.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt장비코드원본.Location = New System.Drawing.Point(401, 17)
        Me.txt장비코드원본.MaxLength = 8
        Me.txt장비코드원본.Name = "txt장비코드원본"
        Me.txt장비코드원본.ReadOnly = True
        Me.txt장비코드원본.Size = New System.Drawing.Size(108, 23)
        Me.txt장비코드원본.TabIndex = 1
        Me.txt장비코드원본.TabStop = False
        Me.txt장비코드원본.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt장비코드원본.Visible = False
        '
        'txt현장코드
        '
        Me.txt현장코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt현장코드.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt현장코드.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장코드.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장코드.Location = New System.Drawing.Point(704, 88)
        Me.txt현장코드.MaxLength = 10
        Me.txt현장코드.Name = "txt현장코드"
        Me.txt현장코드.ReadOnly = True
        Me.txt현장코드.Size = New System.Drawing.Size(80, 22)
        Me.txt현장코드.TabIndex = 5
        Me.txt현장코드.TabStop = False
        Me.txt현장코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt현장코드.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.rb기타)
        Me.Panel4.Controls.Add(Me.rb무선)
        Me.Panel4.Controls.Add(Me.rb유선)
        Me.Panel4.Controls.Add(Me.rb지정안됨)
        Me.Panel4.Location = New System.Drawing.Point(107, 154)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(315, 26)
        Me.Panel4.TabIndex = 7
        '
        'rb기타
        '
        Me.rb기타.AutoSize = True
        Me.rb기타.Location = New System.Drawing.Point(245, 4)
        Me.rb기타.Name = "rb기타"
        Me.rb기타.Size = New System.Drawing.Size(47, 16)
        Me.rb기타.TabIndex = 3
        Me.rb기타.Text = "기타"
        Me.rb기타.UseVisualStyleBackColor = True
        '
        'rb무선
        '
        Me.rb무선.AutoSize = True
        Me.rb무선.Location = New System.Drawing.Point(186, 4)
        Me.rb무선.Name = "rb무선"
        Me.rb무선.Size = New System.Drawing.Size(47, 16)
        Me.rb무선.TabIndex = 2
        Me.rb무선.Text = "무선"
        Me.rb무선.UseVisualStyleBackColor = True
        '
        'rb유선
        '
        Me.rb유선.AutoSize = True
        Me.rb유선.Location = New System.Drawing.Point(127, 4)
        Me.rb유선.Name = "rb유선"
        Me.rb유선.Size = New System.Drawing.Size(47, 16)
        Me.rb유선.TabIndex = 1
        Me.rb유선.Text = "유선"
        Me.rb유선.UseVisualStyleBackColor = True
        '
        'rb지정안됨
        '
        Me.rb지정안됨.AutoSize = True
        Me.rb지정안됨.Checked = True
        Me.rb지정안됨.Location = New System.Drawing.Point(10, 4)
        Me.rb지정안됨.Name = "rb지정안됨"
        Me.rb지정안됨.Size = New System.Drawing.Size(105, 16)
        Me.rb지정안됨.TabIndex = 0
        Me.rb지정안됨.TabStop = True
        Me.rb지정안됨.Text = "지정안됨(모름)"
        Me.rb지정안됨.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(50, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "통신정보"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rb테스트)
        Me.Panel3.Controls.Add(Me.rb기타원인중지)
        Me.Panel3.Controls.Add(Me.rb분실)
        Me.Panel3.Controls.Add(Me.rb파손처리)
        Me.Panel3.Controls.Add(Me.rb설치운용)
        Me.Panel3.Controls.Add(Me.rb운용중지)
        Me.Panel3.Location = New System.Drawing.Point(107, 51)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(488, 26)
        Me.Panel3.TabIndex = 2
        '
        'rb테스트
        '
        Me.rb테스트.AutoSize = True
        Me.rb테스트.Location = New System.Drawing.Point(405, 4)
        Me.rb테스트.Name = "rb테스트"
        Me.rb테스트.Size = New System.Drawing.Size(59, 16)
        Me.rb테스트.TabIndex = 5
        Me.rb테스트.Text = "테스트"
        Me.rb테스트.UseVisualStyleBackColor = True
        '
        'rb기타원인중지
        '
        Me.rb기타원인중지.AutoSize = True
        Me.rb기타원인중지.Location = New System.Drawing.Point(302, 4)
        Me.rb기타원인중지.Name = "rb기타원인중지"
        Me.rb기타원인중지.Size = New System.Drawing.Size(95, 16)
        Me.rb기타원인중지.TabIndex = 4
        Me.rb기타원인중지.Text = "기타원인중지"
        Me.rb기타원인중지.UseVisualStyleBackColor = True
        '
        'rb분실
        '
        Me.rb분실.AutoSize = True
        Me.rb분실.Location = New System.Drawing.Point(247, 4)
        Me.rb분실.Name = "rb분실"
        Me.rb분실.Size = New System.Drawing.Size(47, 16)
        Me.rb분실.TabIndex = 3
        Me.rb분실.Text = "분실"
        Me.rb분실.UseVisualStyleBackColor = True
        '
        'rb파손처리
        '
        Me.rb파손처리.AutoSize = True
        Me.rb파손처리.Location = New System.Drawing.Point(168, 4)
        Me.rb파손처리.Name = "rb파손처리"
        Me.rb파손처리.Size = New System.Drawing.Size(71, 16)
        Me.rb파손처리.TabIndex = 2
        Me.rb파손처리.Text = "파손처리"
        Me.rb파손처리.UseVisualStyleBackColor = True
        '
        'rb설치운용
        '
        Me.rb설치운용.AutoSize = True
        Me.rb설치운용.Location = New System.Drawing.Point(89, 4)
        Me.rb설치운용.Name = "rb설치운용"
        Me.rb설치운용.Size = New System.Drawing.Size(71, 16)
        Me.rb설치운용.TabIndex = 1
        Me.rb설치운용.Text = "설치운용"
        Me.rb설치운용.UseVisualStyleBackColor = True
        '
        'rb운용중지
        '
        Me.rb운용중지.AutoSize = True
        Me.rb운용중지.Checked = True
        Me.rb운용중지.Location = New System.Drawing.Point(10, 4)
        Me.rb운용중지.Name = "rb운용중지"
        Me.rb운용중지.Size = New System.Drawing.Size(71, 16)
        Me.rb운용중지.TabIndex = 0
        Me.rb운용중지.TabStop = True
        Me.rb운용중지.Text = "운용중지"
        Me.rb운용중지.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(50, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "장비상태"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(260, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "(숫자-6자리)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(664, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(219, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "* 자체보유망일 경우 자체망이라고 기재"
        '
        'txt통신사
        '
        Me.txt통신사.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt통신사.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt통신사.Location = New System.Drawing.Point(530, 155)
        Me.txt통신사.MaxLength = 50
        Me.txt통신사.Name = "txt통신사"
        Me.txt통신사.Size = New System.Drawing.Size(129, 24)
        Me.txt통신사.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(483, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "통신사"
        '
        'txt설치장소
        '
        Me.txt설치장소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt설치장소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt설치장소.Location = New System.Drawing.Point(107, 122)
        Me.txt설치장소.MaxLength = 50
        Me.txt설치장소.Name = "txt설치장소"
        Me.txt설치장소.Size = New System.Drawing.Size(402, 24)
        Me.txt설치장소.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "설치장소"
        '
        'txt기타정보
        '
        Me.txt기타정보.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt기타정보.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt기타정보.Location = New System.Drawing.Point(107, 188)
        Me.txt기타정보.MaxLength = 100
        Me.txt기타정보.Name = "txt기타정보"
        Me.txt기타정보.Size = New System.Drawing.Size(692, 24)
        Me.txt기타정보.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(50, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "기타정보"
        '
        'txt장비코드
        '
        Me.txt장비코드.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt장비코드.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt장비코드.Location = New System.Drawing.Point(107, 14)
        Me.txt장비코드.MaxLength = 6
        Me.txt장비코드.Name = "txt장비코드"
        Me.txt장비코드.Size = New System.Drawing.Size(147, 29)
        Me.txt장비코드.TabIndex = 0
        Me.txt장비코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "장비코드"
        '
        'lblFind현장
        '
        Me.lblFind현장.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFind현장.Location = New System.Drawing.Point(512, 86)
        Me.lblFind현장.Name = "lblFind현장"
        Me.lblFind현장.Size = New System.Drawing.Size(90, 27)
        Me.lblFind현장.TabIndex = 4
        Me.lblFind현장.Text = "현장지정"
        Me.lblFind현장.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(107, 220)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(116, 35)
        Me.btnNew.TabIndex = 13
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt현장명
        '
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장명.Location = New System.Drawing.Point(107, 85)
        Me.txt현장명.MaxLength = 50
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.ReadOnly = True
        Me.txt현장명.Size = New System.Drawing.Size(402, 29)
        Me.txt현장명.TabIndex = 3
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(681, 220)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(230, 220)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(192, 35)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "현장명"
        '
        'fm장비등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(908, 696)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm장비등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "장비등록관리"
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid장비등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid장비등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt통신사 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt설치장소 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt기타정보 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt장비코드 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblFind현장 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rb파손처리 As System.Windows.Forms.RadioButton
    Friend WithEvents rb설치운용 As System.Windows.Forms.RadioButton
    Friend WithEvents rb운용중지 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rb기타원인중지 As System.Windows.Forms.RadioButton
    Friend WithEvents rb분실 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rb기타 As System.Windows.Forms.RadioButton
    Friend WithEvents rb무선 As System.Windows.Forms.RadioButton
    Friend WithEvents rb유선 As System.Windows.Forms.RadioButton
    Friend WithEvents rb지정안됨 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt현장코드 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt장비코드원본 As System.Windows.Forms.TextBox
    Friend WithEvents rb테스트 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl장비철수 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
