<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm시스템사용자등록관리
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm시스템사용자등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgrid시스템사용자등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn비밀번호초기화 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rb미지정 = New System.Windows.Forms.RadioButton()
        Me.rb퇴사 = New System.Windows.Forms.RadioButton()
        Me.rb근무중 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_EMP_EMAIL = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_EMP_TEL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_EMP_OFFICE_TEL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_LOGIN_ID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_EMP_OFFICE_PART = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_EMP_ID = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt_EMP_NAME = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid시스템사용자등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid시스템사용자등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(799, 354)
        Me.Panel1.TabIndex = 2
        '
        'fgrid시스템사용자등록관리
        '
        Me.fgrid시스템사용자등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid시스템사용자등록관리.AllowEditing = False
        Me.fgrid시스템사용자등록관리.AllowFiltering = True
        Me.fgrid시스템사용자등록관리.AutoClipboard = True
        Me.fgrid시스템사용자등록관리.ColumnInfo = "10,1,0,0,0,110,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffec" & _
    "t:Flat;TextDirection:Normal;Trimming:None;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid시스템사용자등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid시스템사용자등록관리.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.fgrid시스템사용자등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid시스템사용자등록관리.Name = "fgrid시스템사용자등록관리"
        Me.fgrid시스템사용자등록관리.Rows.Count = 2
        Me.fgrid시스템사용자등록관리.Rows.DefaultSize = 22
        Me.fgrid시스템사용자등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid시스템사용자등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid시스템사용자등록관리.Size = New System.Drawing.Size(799, 354)
        Me.fgrid시스템사용자등록관리.StyleInfo = resources.GetString("fgrid시스템사용자등록관리.StyleInfo")
        Me.fgrid시스템사용자등록관리.TabIndex = 0
        Me.fgrid시스템사용자등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btn비밀번호초기화)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt_EMP_EMAIL)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt_EMP_TEL)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txt_EMP_OFFICE_TEL)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt_LOGIN_ID)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txt_EMP_OFFICE_PART)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lbl_EMP_ID)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt_EMP_NAME)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 354)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(799, 240)
        Me.Panel2.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(491, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(216, 12)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "생성된 로그인ID는 변경할 수 없습니다."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(491, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(265, 12)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "최초생성 또는 초기화시 비밀번호는 1111입니다."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(491, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(175, 12)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "로그인ID는 5~20자 사이입니다."
        '
        'btn비밀번호초기화
        '
        Me.btn비밀번호초기화.Location = New System.Drawing.Point(378, 126)
        Me.btn비밀번호초기화.Name = "btn비밀번호초기화"
        Me.btn비밀번호초기화.Size = New System.Drawing.Size(107, 27)
        Me.btn비밀번호초기화.TabIndex = 53
        Me.btn비밀번호초기화.Text = "비밀번호 초기화"
        Me.btn비밀번호초기화.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rb미지정)
        Me.Panel3.Controls.Add(Me.rb퇴사)
        Me.Panel3.Controls.Add(Me.rb근무중)
        Me.Panel3.Location = New System.Drawing.Point(173, 157)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(253, 26)
        Me.Panel3.TabIndex = 52
        '
        'rb미지정
        '
        Me.rb미지정.AutoSize = True
        Me.rb미지정.Location = New System.Drawing.Point(164, 4)
        Me.rb미지정.Name = "rb미지정"
        Me.rb미지정.Size = New System.Drawing.Size(59, 16)
        Me.rb미지정.TabIndex = 1
        Me.rb미지정.Text = "미지정"
        Me.rb미지정.UseVisualStyleBackColor = True
        '
        'rb퇴사
        '
        Me.rb퇴사.AutoSize = True
        Me.rb퇴사.Location = New System.Drawing.Point(102, 4)
        Me.rb퇴사.Name = "rb퇴사"
        Me.rb퇴사.Size = New System.Drawing.Size(47, 16)
        Me.rb퇴사.TabIndex = 0
        Me.rb퇴사.Text = "퇴사"
        Me.rb퇴사.UseVisualStyleBackColor = True
        '
        'rb근무중
        '
        Me.rb근무중.AutoSize = True
        Me.rb근무중.Checked = True
        Me.rb근무중.Location = New System.Drawing.Point(28, 4)
        Me.rb근무중.Name = "rb근무중"
        Me.rb근무중.Size = New System.Drawing.Size(59, 16)
        Me.rb근무중.TabIndex = 0
        Me.rb근무중.TabStop = True
        Me.rb근무중.Text = "근무중"
        Me.rb근무중.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(114, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "근무상태"
        '
        'txt_EMP_EMAIL
        '
        Me.txt_EMP_EMAIL.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_EMP_EMAIL.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt_EMP_EMAIL.Location = New System.Drawing.Point(173, 97)
        Me.txt_EMP_EMAIL.MaxLength = 100
        Me.txt_EMP_EMAIL.Name = "txt_EMP_EMAIL"
        Me.txt_EMP_EMAIL.Size = New System.Drawing.Size(498, 24)
        Me.txt_EMP_EMAIL.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(126, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "이메일"
        '
        'txt_EMP_TEL
        '
        Me.txt_EMP_TEL.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_EMP_TEL.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt_EMP_TEL.Location = New System.Drawing.Point(472, 67)
        Me.txt_EMP_TEL.MaxLength = 50
        Me.txt_EMP_TEL.Name = "txt_EMP_TEL"
        Me.txt_EMP_TEL.Size = New System.Drawing.Size(199, 24)
        Me.txt_EMP_TEL.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(414, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "휴대전화"
        '
        'txt_EMP_OFFICE_TEL
        '
        Me.txt_EMP_OFFICE_TEL.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_EMP_OFFICE_TEL.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt_EMP_OFFICE_TEL.Location = New System.Drawing.Point(173, 67)
        Me.txt_EMP_OFFICE_TEL.MaxLength = 50
        Me.txt_EMP_OFFICE_TEL.Name = "txt_EMP_OFFICE_TEL"
        Me.txt_EMP_OFFICE_TEL.Size = New System.Drawing.Size(199, 24)
        Me.txt_EMP_OFFICE_TEL.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(114, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "일반전화"
        '
        'txt_LOGIN_ID
        '
        Me.txt_LOGIN_ID.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_LOGIN_ID.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt_LOGIN_ID.Location = New System.Drawing.Point(173, 127)
        Me.txt_LOGIN_ID.MaxLength = 20
        Me.txt_LOGIN_ID.Name = "txt_LOGIN_ID"
        Me.txt_LOGIN_ID.Size = New System.Drawing.Size(199, 24)
        Me.txt_LOGIN_ID.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(115, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 12)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "로그인ID"
        '
        'txt_EMP_OFFICE_PART
        '
        Me.txt_EMP_OFFICE_PART.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_EMP_OFFICE_PART.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt_EMP_OFFICE_PART.Location = New System.Drawing.Point(472, 37)
        Me.txt_EMP_OFFICE_PART.MaxLength = 50
        Me.txt_EMP_OFFICE_PART.Name = "txt_EMP_OFFICE_PART"
        Me.txt_EMP_OFFICE_PART.Size = New System.Drawing.Size(199, 24)
        Me.txt_EMP_OFFICE_PART.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(425, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "부서명"
        '
        'lbl_EMP_ID
        '
        Me.lbl_EMP_ID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl_EMP_ID.Location = New System.Drawing.Point(173, 13)
        Me.lbl_EMP_ID.Name = "lbl_EMP_ID"
        Me.lbl_EMP_ID.Size = New System.Drawing.Size(108, 21)
        Me.lbl_EMP_ID.TabIndex = 45
        Me.lbl_EMP_ID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(173, 189)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 10
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt_EMP_NAME
        '
        Me.txt_EMP_NAME.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_EMP_NAME.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt_EMP_NAME.Location = New System.Drawing.Point(173, 37)
        Me.txt_EMP_NAME.MaxLength = 50
        Me.txt_EMP_NAME.Name = "txt_EMP_NAME"
        Me.txt_EMP_NAME.Size = New System.Drawing.Size(199, 24)
        Me.txt_EMP_NAME.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(553, 189)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(296, 189)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "시스템사용자명"
        '
        'fm시스템사용자등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(799, 594)
        Me.Text = "시스템사용자등록관리"
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm시스템사용자등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid시스템사용자등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid시스템사용자등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rb미지정 As System.Windows.Forms.RadioButton
    Friend WithEvents rb퇴사 As System.Windows.Forms.RadioButton
    Friend WithEvents rb근무중 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_EMP_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_EMP_OFFICE_TEL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_LOGIN_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_EMP_OFFICE_PART As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_EMP_ID As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt_EMP_NAME As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_EMP_TEL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn비밀번호초기화 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
