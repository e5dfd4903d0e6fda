<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm재고마감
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm재고마감))
        Me.fgrid재고마감 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn마감시작 = New System.Windows.Forms.Button()
        Me.ym품목재고현황 = New vDatetimeTerm.vYearMonth()
        Me.btnRefresh품목재고현황 = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.fgrid재고마감, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgrid재고마감
        '
        Me.fgrid재고마감.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid재고마감.AllowEditing = False
        Me.fgrid재고마감.AutoClipboard = True
        Me.fgrid재고마감.ColumnInfo = "10,1,0,0,0,115,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffect:Fl" &
    "at;TextDirection:Normal;Trimming:None;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid재고마감.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgrid재고마감.Font = New System.Drawing.Font("굴림", 11.0!)
        Me.fgrid재고마감.Location = New System.Drawing.Point(0, 0)
        Me.fgrid재고마감.Name = "fgrid재고마감"
        Me.fgrid재고마감.Rows.Count = 2
        Me.fgrid재고마감.Rows.DefaultSize = 23
        Me.fgrid재고마감.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid재고마감.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid재고마감.Size = New System.Drawing.Size(958, 356)
        Me.fgrid재고마감.StyleInfo = resources.GetString("fgrid재고마감.StyleInfo")
        Me.fgrid재고마감.TabIndex = 2
        Me.fgrid재고마감.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btn마감시작)
        Me.Panel1.Controls.Add(Me.ym품목재고현황)
        Me.Panel1.Controls.Add(Me.btnRefresh품목재고현황)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 356)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(958, 120)
        Me.Panel1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(449, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 12)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "자동 마감(자동 재고 이월)은"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(449, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(289, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "프로그램의 메인메뉴->도구->설정 에서 지정합니다."
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(449, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "현재 작업은 (( 수동 마감-재고 이월 ))입니다. "
        Me.Label1.Visible = False
        '
        'btn마감시작
        '
        Me.btn마감시작.Location = New System.Drawing.Point(305, 18)
        Me.btn마감시작.Name = "btn마감시작"
        Me.btn마감시작.Size = New System.Drawing.Size(135, 85)
        Me.btn마감시작.TabIndex = 16
        Me.btn마감시작.Text = "마감시작(재고이월)"
        Me.btn마감시작.UseVisualStyleBackColor = True
        '
        'ym품목재고현황
        '
        Me.ym품목재고현황.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ym품목재고현황.Location = New System.Drawing.Point(42, 18)
        Me.ym품목재고현황.Month = "12"
        Me.ym품목재고현황.Name = "ym품목재고현황"
        Me.ym품목재고현황.Size = New System.Drawing.Size(229, 35)
        Me.ym품목재고현황.TabIndex = 15
        Me.ym품목재고현황.Year = "2018"
        '
        'btnRefresh품목재고현황
        '
        Me.btnRefresh품목재고현황.Location = New System.Drawing.Point(42, 59)
        Me.btnRefresh품목재고현황.Name = "btnRefresh품목재고현황"
        Me.btnRefresh품목재고현황.Size = New System.Drawing.Size(229, 44)
        Me.btnRefresh품목재고현황.TabIndex = 14
        Me.btnRefresh품목재고현황.Text = "집계시작"
        Me.btnRefresh품목재고현황.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(802, 59)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(118, 44)
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(449, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(317, 12)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "년월이 현재년월이면 현재월 재고를 다음달로 이월합니다."
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "(1)"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "(2)"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(278, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 12)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "(3)"
        Me.Label7.Visible = False
        '
        'fm재고마감
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(958, 476)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fgrid재고마감)
        Me.Name = "fm재고마감"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "재고마감(재고이월)"
        CType(Me.fgrid재고마감, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgrid재고마감 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btn마감시작 As Button
    Friend WithEvents ym품목재고현황 As vDatetimeTerm.vYearMonth
    Friend WithEvents btnRefresh품목재고현황 As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
End Class
