<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm현장등록관리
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm현장등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgrid현장등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt현장담당자전화 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt현장담당자명 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt현장전화 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt현장메모 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt현장주소 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl현장코드 = New System.Windows.Forms.Label()
        Me.lblFindFieldEmp = New System.Windows.Forms.Label()
        Me.lbl장비관리자코드 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.txt장비관리자명 = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid현장등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid현장등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(895, 350)
        Me.Panel1.TabIndex = 0
        '
        'fgrid현장등록관리
        '
        Me.fgrid현장등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid현장등록관리.AllowEditing = False
        Me.fgrid현장등록관리.AllowFiltering = True
        Me.fgrid현장등록관리.AutoClipboard = True
        Me.fgrid현장등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffect:Fla" & _
    "t;TextDirection:Normal;Trimming:None;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid현장등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid현장등록관리.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid현장등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid현장등록관리.Name = "fgrid현장등록관리"
        Me.fgrid현장등록관리.Rows.Count = 2
        Me.fgrid현장등록관리.Rows.DefaultSize = 25
        Me.fgrid현장등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid현장등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid현장등록관리.Size = New System.Drawing.Size(895, 350)
        Me.fgrid현장등록관리.StyleInfo = resources.GetString("fgrid현장등록관리.StyleInfo")
        Me.fgrid현장등록관리.TabIndex = 0
        Me.fgrid현장등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txt현장담당자전화)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt현장담당자명)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt현장전화)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt현장메모)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt현장주소)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lbl현장코드)
        Me.Panel2.Controls.Add(Me.lblFindFieldEmp)
        Me.Panel2.Controls.Add(Me.lbl장비관리자코드)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt현장명)
        Me.Panel2.Controls.Add(Me.txt장비관리자명)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 350)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(895, 247)
        Me.Panel2.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(117, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(187, 12)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "* 학교일 경우 학교 직원을 입력함"
        '
        'txt현장담당자전화
        '
        Me.txt현장담당자전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장담당자전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장담당자전화.Location = New System.Drawing.Point(558, 123)
        Me.txt현장담당자전화.MaxLength = 50
        Me.txt현장담당자전화.Name = "txt현장담당자전화"
        Me.txt현장담당자전화.Size = New System.Drawing.Size(253, 24)
        Me.txt현장담당자전화.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(459, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 12)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "현장담당자 전화"
        '
        'txt현장담당자명
        '
        Me.txt현장담당자명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장담당자명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장담당자명.Location = New System.Drawing.Point(117, 123)
        Me.txt현장담당자명.MaxLength = 50
        Me.txt현장담당자명.Name = "txt현장담당자명"
        Me.txt현장담당자명.Size = New System.Drawing.Size(253, 24)
        Me.txt현장담당자명.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(48, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "현장담당자"
        '
        'txt현장전화
        '
        Me.txt현장전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장전화.Location = New System.Drawing.Point(117, 95)
        Me.txt현장전화.MaxLength = 50
        Me.txt현장전화.Name = "txt현장전화"
        Me.txt현장전화.Size = New System.Drawing.Size(253, 24)
        Me.txt현장전화.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "현장전화"
        '
        'txt현장메모
        '
        Me.txt현장메모.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장메모.Location = New System.Drawing.Point(117, 169)
        Me.txt현장메모.MaxLength = 100
        Me.txt현장메모.Name = "txt현장메모"
        Me.txt현장메모.Size = New System.Drawing.Size(692, 24)
        Me.txt현장메모.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(60, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "현장메모"
        '
        'txt현장주소
        '
        Me.txt현장주소.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장주소.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장주소.Location = New System.Drawing.Point(117, 67)
        Me.txt현장주소.MaxLength = 100
        Me.txt현장주소.Name = "txt현장주소"
        Me.txt현장주소.Size = New System.Drawing.Size(692, 24)
        Me.txt현장주소.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "현장주소"
        '
        'lbl현장코드
        '
        Me.lbl현장코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl현장코드.Location = New System.Drawing.Point(117, 14)
        Me.lbl현장코드.Name = "lbl현장코드"
        Me.lbl현장코드.Size = New System.Drawing.Size(118, 21)
        Me.lbl현장코드.TabIndex = 46
        Me.lbl현장코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFindFieldEmp
        '
        Me.lblFindFieldEmp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFindFieldEmp.Location = New System.Drawing.Point(758, 38)
        Me.lblFindFieldEmp.Name = "lblFindFieldEmp"
        Me.lblFindFieldEmp.Size = New System.Drawing.Size(99, 27)
        Me.lblFindFieldEmp.TabIndex = 2
        Me.lblFindFieldEmp.Text = "관리자지정"
        Me.lblFindFieldEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl장비관리자코드
        '
        Me.lbl장비관리자코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl장비관리자코드.Location = New System.Drawing.Point(556, 14)
        Me.lbl장비관리자코드.Name = "lbl장비관리자코드"
        Me.lbl장비관리자코드.Size = New System.Drawing.Size(108, 21)
        Me.lbl장비관리자코드.TabIndex = 45
        Me.lbl장비관리자코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(117, 198)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 10
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt현장명
        '
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt현장명.Location = New System.Drawing.Point(117, 39)
        Me.txt현장명.MaxLength = 50
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.Size = New System.Drawing.Size(253, 24)
        Me.txt현장명.TabIndex = 0
        '
        'txt장비관리자명
        '
        Me.txt장비관리자명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt장비관리자명.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt장비관리자명.Location = New System.Drawing.Point(558, 39)
        Me.txt장비관리자명.MaxLength = 50
        Me.txt장비관리자명.Name = "txt장비관리자명"
        Me.txt장비관리자명.ReadOnly = True
        Me.txt장비관리자명.Size = New System.Drawing.Size(194, 24)
        Me.txt장비관리자명.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(691, 198)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(240, 198)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "현장명"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(483, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 12)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "장비 관리자"
        '
        'fm현장등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(895, 597)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm현장등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "현장등록관리"
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid현장등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgrid현장등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txt현장메모 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt현장주소 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl현장코드 As System.Windows.Forms.Label
    Friend WithEvents lblFindFieldEmp As System.Windows.Forms.Label
    Friend WithEvents lbl장비관리자코드 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents txt장비관리자명 As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt현장담당자전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt현장담당자명 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt현장전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
