<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm매입처등록관리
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm매입처등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgrid매입처등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt매입처코드 = New System.Windows.Forms.TextBox()
        Me.txt메모 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt휴대전화 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt매입처담당자명 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt일반전화 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt매입처명 = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid매입처등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid매입처등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(966, 408)
        Me.Panel1.TabIndex = 1
        '
        'fgrid매입처등록관리
        '
        Me.fgrid매입처등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid매입처등록관리.AllowEditing = False
        Me.fgrid매입처등록관리.AllowFiltering = True
        Me.fgrid매입처등록관리.AutoClipboard = True
        Me.fgrid매입처등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffect:F" &
    "lat;TextDirection:Normal;Trimming:None;"";}" & vbTab
        Me.fgrid매입처등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid매입처등록관리.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid매입처등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid매입처등록관리.Name = "fgrid매입처등록관리"
        Me.fgrid매입처등록관리.Rows.Count = 2
        Me.fgrid매입처등록관리.Rows.DefaultSize = 25
        Me.fgrid매입처등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid매입처등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid매입처등록관리.Size = New System.Drawing.Size(966, 408)
        Me.fgrid매입처등록관리.StyleInfo = resources.GetString("fgrid매입처등록관리.StyleInfo")
        Me.fgrid매입처등록관리.TabIndex = 0
        Me.fgrid매입처등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txt매입처코드)
        Me.Panel2.Controls.Add(Me.txt메모)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txt휴대전화)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt매입처담당자명)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt일반전화)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt매입처명)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 408)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(966, 181)
        Me.Panel2.TabIndex = 0
        '
        'txt매입처코드
        '
        Me.txt매입처코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt매입처코드.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt매입처코드.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매입처코드.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매입처코드.Location = New System.Drawing.Point(158, 11)
        Me.txt매입처코드.MaxLength = 50
        Me.txt매입처코드.Name = "txt매입처코드"
        Me.txt매입처코드.ReadOnly = True
        Me.txt매입처코드.Size = New System.Drawing.Size(79, 19)
        Me.txt매입처코드.TabIndex = 54
        Me.txt매입처코드.TabStop = False
        Me.txt매입처코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt메모
        '
        Me.txt메모.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt메모.Location = New System.Drawing.Point(157, 98)
        Me.txt메모.MaxLength = 100
        Me.txt메모.Name = "txt메모"
        Me.txt메모.Size = New System.Drawing.Size(651, 24)
        Me.txt메모.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(118, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "메모"
        '
        'txt휴대전화
        '
        Me.txt휴대전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt휴대전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt휴대전화.Location = New System.Drawing.Point(555, 66)
        Me.txt휴대전화.MaxLength = 50
        Me.txt휴대전화.Name = "txt휴대전화"
        Me.txt휴대전화.Size = New System.Drawing.Size(253, 24)
        Me.txt휴대전화.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(492, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "휴대전화"
        '
        'txt매입처담당자명
        '
        Me.txt매입처담당자명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매입처담당자명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매입처담당자명.Location = New System.Drawing.Point(555, 34)
        Me.txt매입처담당자명.MaxLength = 50
        Me.txt매입처담당자명.Name = "txt매입처담당자명"
        Me.txt매입처담당자명.Size = New System.Drawing.Size(253, 24)
        Me.txt매입처담당자명.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(468, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "매입처담당자"
        '
        'txt일반전화
        '
        Me.txt일반전화.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt일반전화.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt일반전화.Location = New System.Drawing.Point(157, 66)
        Me.txt일반전화.MaxLength = 50
        Me.txt일반전화.Name = "txt일반전화"
        Me.txt일반전화.Size = New System.Drawing.Size(253, 24)
        Me.txt일반전화.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(94, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "일반전화"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(158, 137)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 7
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt매입처명
        '
        Me.txt매입처명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt매입처명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt매입처명.Location = New System.Drawing.Point(157, 34)
        Me.txt매입처명.MaxLength = 50
        Me.txt매입처명.Name = "txt매입처명"
        Me.txt매입처명.Size = New System.Drawing.Size(253, 24)
        Me.txt매입처명.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(690, 137)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(274, 137)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(94, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "매입처명"
        '
        'fm매입처등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(966, 589)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm매입처등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "매입처등록관리"
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid매입처등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid매입처등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txt휴대전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt매입처담당자명 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt일반전화 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt매입처명 As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt메모 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt매입처코드 As System.Windows.Forms.TextBox
End Class
