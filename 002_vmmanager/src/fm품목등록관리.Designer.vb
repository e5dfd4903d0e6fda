<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm품목등록관리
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
        Me.fgrid품목등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rb생산상태_기타 = New System.Windows.Forms.RadioButton()
        Me.rb생산상태_단종 = New System.Windows.Forms.RadioButton()
        Me.rb생산상태_생산중 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rb규격_기타 = New System.Windows.Forms.RadioButton()
        Me.rb규격_소형 = New System.Windows.Forms.RadioButton()
        Me.rb규격_중형 = New System.Windows.Forms.RadioButton()
        Me.rb규격_대형 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt품목코드 = New System.Windows.Forms.TextBox()
        Me.txt메모 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt구분 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt품목명 = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid품목등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgrid품목등록관리)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(826, 350)
        Me.Panel1.TabIndex = 2
        Me.Panel1.TabStop = True
        '
        'fgrid품목등록관리
        '
        Me.fgrid품목등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid품목등록관리.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgrid품목등록관리.AllowEditing = False
        Me.fgrid품목등록관리.AllowFiltering = True
        Me.fgrid품목등록관리.AutoClipboard = True
        Me.fgrid품목등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffe" & _
    "ct:Flat;TextDirection:Normal;Trimming:None;"";}" & vbTab
        Me.fgrid품목등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid품목등록관리.ExtendLastCol = True
        Me.fgrid품목등록관리.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fgrid품목등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid품목등록관리.Name = "fgrid품목등록관리"
        Me.fgrid품목등록관리.Rows.Count = 2
        Me.fgrid품목등록관리.Rows.DefaultSize = 25
        Me.fgrid품목등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid품목등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid품목등록관리.Size = New System.Drawing.Size(826, 350)
        Me.fgrid품목등록관리.TabIndex = 0
        Me.fgrid품목등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txt품목코드)
        Me.Panel2.Controls.Add(Me.txt메모)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txt구분)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnNew)
        Me.Panel2.Controls.Add(Me.txt품목명)
        Me.Panel2.Controls.Add(Me.btnExit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 350)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(826, 249)
        Me.Panel2.TabIndex = 0
        Me.Panel2.TabStop = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.rb생산상태_기타)
        Me.Panel4.Controls.Add(Me.rb생산상태_단종)
        Me.Panel4.Controls.Add(Me.rb생산상태_생산중)
        Me.Panel4.Location = New System.Drawing.Point(117, 134)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(230, 26)
        Me.Panel4.TabIndex = 3
        '
        'rb생산상태_기타
        '
        Me.rb생산상태_기타.AutoSize = True
        Me.rb생산상태_기타.Location = New System.Drawing.Point(164, 4)
        Me.rb생산상태_기타.Name = "rb생산상태_기타"
        Me.rb생산상태_기타.Size = New System.Drawing.Size(47, 16)
        Me.rb생산상태_기타.TabIndex = 2
        Me.rb생산상태_기타.Text = "기타"
        Me.rb생산상태_기타.UseVisualStyleBackColor = True
        '
        'rb생산상태_단종
        '
        Me.rb생산상태_단종.AutoSize = True
        Me.rb생산상태_단종.Location = New System.Drawing.Point(102, 4)
        Me.rb생산상태_단종.Name = "rb생산상태_단종"
        Me.rb생산상태_단종.Size = New System.Drawing.Size(47, 16)
        Me.rb생산상태_단종.TabIndex = 1
        Me.rb생산상태_단종.Text = "단종"
        Me.rb생산상태_단종.UseVisualStyleBackColor = True
        '
        'rb생산상태_생산중
        '
        Me.rb생산상태_생산중.AutoSize = True
        Me.rb생산상태_생산중.Checked = True
        Me.rb생산상태_생산중.Location = New System.Drawing.Point(28, 4)
        Me.rb생산상태_생산중.Name = "rb생산상태_생산중"
        Me.rb생산상태_생산중.Size = New System.Drawing.Size(59, 16)
        Me.rb생산상태_생산중.TabIndex = 0
        Me.rb생산상태_생산중.TabStop = True
        Me.rb생산상태_생산중.Text = "생산중"
        Me.rb생산상태_생산중.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(58, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "생산상태"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rb규격_기타)
        Me.Panel3.Controls.Add(Me.rb규격_소형)
        Me.Panel3.Controls.Add(Me.rb규격_중형)
        Me.Panel3.Controls.Add(Me.rb규격_대형)
        Me.Panel3.Location = New System.Drawing.Point(117, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(308, 26)
        Me.Panel3.TabIndex = 1
        '
        'rb규격_기타
        '
        Me.rb규격_기타.AutoSize = True
        Me.rb규격_기타.Location = New System.Drawing.Point(226, 4)
        Me.rb규격_기타.Name = "rb규격_기타"
        Me.rb규격_기타.Size = New System.Drawing.Size(47, 16)
        Me.rb규격_기타.TabIndex = 3
        Me.rb규격_기타.Text = "기타"
        Me.rb규격_기타.UseVisualStyleBackColor = True
        '
        'rb규격_소형
        '
        Me.rb규격_소형.AutoSize = True
        Me.rb규격_소형.Location = New System.Drawing.Point(164, 4)
        Me.rb규격_소형.Name = "rb규격_소형"
        Me.rb규격_소형.Size = New System.Drawing.Size(47, 16)
        Me.rb규격_소형.TabIndex = 2
        Me.rb규격_소형.Text = "소형"
        Me.rb규격_소형.UseVisualStyleBackColor = True
        '
        'rb규격_중형
        '
        Me.rb규격_중형.AutoSize = True
        Me.rb규격_중형.Location = New System.Drawing.Point(102, 4)
        Me.rb규격_중형.Name = "rb규격_중형"
        Me.rb규격_중형.Size = New System.Drawing.Size(47, 16)
        Me.rb규격_중형.TabIndex = 1
        Me.rb규격_중형.Text = "중형"
        Me.rb규격_중형.UseVisualStyleBackColor = True
        '
        'rb규격_대형
        '
        Me.rb규격_대형.AutoSize = True
        Me.rb규격_대형.Checked = True
        Me.rb규격_대형.Location = New System.Drawing.Point(28, 4)
        Me.rb규격_대형.Name = "rb규격_대형"
        Me.rb규격_대형.Size = New System.Drawing.Size(47, 16)
        Me.rb규격_대형.TabIndex = 0
        Me.rb규격_대형.TabStop = True
        Me.rb규격_대형.Text = "대형"
        Me.rb규격_대형.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(78, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "규격"
        '
        'txt품목코드
        '
        Me.txt품목코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txt품목코드.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt품목코드.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt품목코드.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt품목코드.Location = New System.Drawing.Point(118, 17)
        Me.txt품목코드.MaxLength = 50
        Me.txt품목코드.Name = "txt품목코드"
        Me.txt품목코드.ReadOnly = True
        Me.txt품목코드.Size = New System.Drawing.Size(79, 19)
        Me.txt품목코드.TabIndex = 54
        Me.txt품목코드.TabStop = False
        Me.txt품목코드.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt메모
        '
        Me.txt메모.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt메모.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt메모.Location = New System.Drawing.Point(117, 166)
        Me.txt메모.MaxLength = 100
        Me.txt메모.Name = "txt메모"
        Me.txt메모.Size = New System.Drawing.Size(651, 24)
        Me.txt메모.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "메모"
        '
        'txt구분
        '
        Me.txt구분.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt구분.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt구분.Location = New System.Drawing.Point(117, 104)
        Me.txt구분.MaxLength = 50
        Me.txt구분.Name = "txt구분"
        Me.txt구분.Size = New System.Drawing.Size(308, 24)
        Me.txt구분.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(78, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "구분"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(116, 196)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 35)
        Me.btnNew.TabIndex = 7
        Me.btnNew.Text = "새로작성"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt품목명
        '
        Me.txt품목명.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt품목명.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txt품목명.Location = New System.Drawing.Point(117, 42)
        Me.txt품목명.MaxLength = 50
        Me.txt품목명.Name = "txt품목명"
        Me.txt품목명.Size = New System.Drawing.Size(350, 24)
        Me.txt품목명.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(650, 196)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 35)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(239, 196)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 35)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "품목명"
        '
        'fm품목등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(826, 599)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm품목등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "품목등록관리"
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid품목등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid품목등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txt품목코드 As System.Windows.Forms.TextBox
    Friend WithEvents txt메모 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt구분 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txt품목명 As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rb생산상태_단종 As System.Windows.Forms.RadioButton
    Friend WithEvents rb생산상태_생산중 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rb규격_소형 As System.Windows.Forms.RadioButton
    Friend WithEvents rb규격_중형 As System.Windows.Forms.RadioButton
    Friend WithEvents rb규격_대형 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rb생산상태_기타 As System.Windows.Forms.RadioButton
    Friend WithEvents rb규격_기타 As System.Windows.Forms.RadioButton
End Class
