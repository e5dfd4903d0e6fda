<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm장비관리자등록관리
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

    '참고: 다음 프로시저가 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm장비관리자등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgrid장비관리자등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rb미지정 = New System.Windows.Forms.RadioButton()
        Me.rb퇴사 = New System.Windows.Forms.RadioButton()
        Me.rb근무중 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt이메일 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt전화 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt메모 = New System.Windows.Forms.TextBox()
        Me.lbl등록일 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt주소 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl장비관리자코드 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt주민번호2 = New System.Windows.Forms.TextBox()
        Me.txt주민번호1 = New System.Windows.Forms.TextBox()
        Me.txt장비관리자명 = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid장비관리자등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid장비관리자등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(763, 426)
        Me.Panel1.TabIndex = 1
        '
        'fgrid장비관리자등록관리
        '
        Me.fgrid장비관리자등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid장비관리자등록관리.AllowEditing = False
        Me.fgrid장비관리자등록관리.AllowFiltering = True
        Me.fgrid장비관리자등록관리.AutoClipboard = True
        Me.fgrid장비관리자등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffect:Fl" &
    "at;TextDirection:Normal;Trimming:None;"";}" & vbTab
        Me.fgrid장비관리자등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid장비관리자등록관리.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid장비관리자등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid장비관리자등록관리.Name = "fgrid장비관리자등록관리"
        Me.fgrid장비관리자등록관리.Rows.Count = 2
        Me.fgrid장비관리자등록관리.Rows.DefaultSize = 25
        Me.fgrid장비관리자등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid장비관리자등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid장비관리자등록관리.Size = New System.Drawing.Size(763, 426)
        Me.fgrid장비관리자등록관리.StyleInfo = resources.GetString("fgrid장비관리자등록관리.StyleInfo")
        Me.fgrid장비관리자등록관리.TabIndex = 0
        Me.fgrid장비관리자등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt이메일)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt전화)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt메모)
        Me.Panel2.Controls.Add(Me.lbl등록일)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt주소)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lbl장비관리자코드)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt주민번호2)
        Me.Panel2.Controls.Add(Me.txt주민번호1)
        Me.Panel2.Controls.Add(Me.txt장비관리자명)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 426)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(763, 284)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rb미지정)
        Me.Panel3.Controls.Add(Me.rb퇴사)
        Me.Panel3.Controls.Add(Me.rb근무중)
        Me.Panel3.Location = New System.Drawing.Point(134, 188)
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
        Me.Label4.Location = New System.Drawing.Point(75, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "근무상태"
        '
        'txt이메일
        '
        Me.txt이메일.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt이메일.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt이메일.Location = New System.Drawing.Point(134, 129)
        Me.txt이메일.MaxLength = 50
        Me.txt이메일.Name = "txt이메일"
        Me.txt이메일.Size = New System.Drawing.Size(253, 24)
        Me.txt이메일.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(87, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "이메일"
        '
        'txt전화
        '
        Me.txt전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt전화.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt전화.Location = New System.Drawing.Point(134, 99)
        Me.txt전화.MaxLength = 50
        Me.txt전화.Name = "txt전화"
        Me.txt전화.Size = New System.Drawing.Size(253, 24)
        Me.txt전화.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(99, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "전화"
        '
        'txt메모
        '
        Me.txt메모.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt메모.Location = New System.Drawing.Point(134, 159)
        Me.txt메모.MaxLength = 100
        Me.txt메모.Name = "txt메모"
        Me.txt메모.Size = New System.Drawing.Size(570, 24)
        Me.txt메모.TabIndex = 6
        '
        'lbl등록일
        '
        Me.lbl등록일.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl등록일.Location = New System.Drawing.Point(527, 189)
        Me.lbl등록일.Name = "lbl등록일"
        Me.lbl등록일.Size = New System.Drawing.Size(177, 24)
        Me.lbl등록일.TabIndex = 51
        Me.lbl등록일.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(99, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "메모"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(464, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "등록일"
        '
        'txt주소
        '
        Me.txt주소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt주소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt주소.Location = New System.Drawing.Point(134, 69)
        Me.txt주소.MaxLength = 100
        Me.txt주소.Name = "txt주소"
        Me.txt주소.Size = New System.Drawing.Size(570, 24)
        Me.txt주소.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(99, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "주소"
        '
        'lbl장비관리자코드
        '
        Me.lbl장비관리자코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl장비관리자코드.Location = New System.Drawing.Point(134, 15)
        Me.lbl장비관리자코드.Name = "lbl장비관리자코드"
        Me.lbl장비관리자코드.Size = New System.Drawing.Size(108, 21)
        Me.lbl장비관리자코드.TabIndex = 45
        Me.lbl장비관리자코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(134, 230)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 10
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt주민번호2
        '
        Me.txt주민번호2.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt주민번호2.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt주민번호2.Location = New System.Drawing.Point(626, 39)
        Me.txt주민번호2.MaxLength = 7
        Me.txt주민번호2.Name = "txt주민번호2"
        Me.txt주민번호2.Size = New System.Drawing.Size(78, 24)
        Me.txt주민번호2.TabIndex = 2
        '
        'txt주민번호1
        '
        Me.txt주민번호1.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt주민번호1.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt주민번호1.Location = New System.Drawing.Point(527, 39)
        Me.txt주민번호1.MaxLength = 6
        Me.txt주민번호1.Name = "txt주민번호1"
        Me.txt주민번호1.Size = New System.Drawing.Size(78, 24)
        Me.txt주민번호1.TabIndex = 1
        '
        'txt장비관리자명
        '
        Me.txt장비관리자명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt장비관리자명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt장비관리자명.Location = New System.Drawing.Point(134, 39)
        Me.txt장비관리자명.MaxLength = 50
        Me.txt장비관리자명.Name = "txt장비관리자명"
        Me.txt장비관리자명.Size = New System.Drawing.Size(253, 24)
        Me.txt장비관리자명.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(586, 230)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(609, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "-"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(257, 230)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(464, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "주민번호"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(59, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 12)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "장비 관리자"
        '
        'fm장비관리자등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(763, 710)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm장비관리자등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "장비관리자등록관리"
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid장비관리자등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid장비관리자등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt이메일 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt메모 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt주소 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl장비관리자코드 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt주민번호1 As System.Windows.Forms.TextBox
    Friend WithEvents txt장비관리자명 As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl등록일 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt주민번호2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rb퇴사 As System.Windows.Forms.RadioButton
    Friend WithEvents rb근무중 As System.Windows.Forms.RadioButton
    Friend WithEvents rb미지정 As System.Windows.Forms.RadioButton
End Class
