<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class fm입고전표
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'コード エディターを使って修正しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm입고전표))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gbDayList = New System.Windows.Forms.GroupBox()
        Me.fGridDayList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblSlipStatus = New System.Windows.Forms.Label()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnToDay = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.lblSlipCode = New System.Windows.Forms.Label()
        Me.lbl매입처검색 = New System.Windows.Forms.Label()
        Me.lblClientCode = New System.Windows.Forms.Label()
        Me.dtSlipDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtSlipMemo1 = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.fGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbDayList.SuspendLayout()
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(968, 153)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.gbDayList)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(435, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(533, 153)
        Me.Panel3.TabIndex = 1
        '
        'gbDayList
        '
        Me.gbDayList.Controls.Add(Me.fGridDayList)
        Me.gbDayList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbDayList.Location = New System.Drawing.Point(0, 12)
        Me.gbDayList.Name = "gbDayList"
        Me.gbDayList.Size = New System.Drawing.Size(533, 141)
        Me.gbDayList.TabIndex = 0
        Me.gbDayList.TabStop = False
        Me.gbDayList.Text = "일리스트(F11),하루전(<-) , 오늘(HOME) ,익일(->)"
        '
        'fGridDayList
        '
        Me.fGridDayList.AllowEditing = False
        Me.fGridDayList.ColumnInfo = resources.GetString("fGridDayList.ColumnInfo")
        Me.fGridDayList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGridDayList.ExtendLastCol = True
        Me.fGridDayList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.fGridDayList.Location = New System.Drawing.Point(3, 17)
        Me.fGridDayList.Name = "fGridDayList"
        Me.fGridDayList.Rows.Count = 1
        Me.fGridDayList.Rows.DefaultSize = 20
        Me.fGridDayList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fGridDayList.Size = New System.Drawing.Size(527, 121)
        Me.fGridDayList.TabIndex = 0
        Me.fGridDayList.TabStop = False
        Me.fGridDayList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Silver
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(435, 153)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblSlipStatus)
        Me.GroupBox3.Controls.Add(Me.btnNextDay)
        Me.GroupBox3.Controls.Add(Me.btnNextMonth)
        Me.GroupBox3.Controls.Add(Me.btnToDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevDay)
        Me.GroupBox3.Controls.Add(Me.btnPrevMonth)
        Me.GroupBox3.Controls.Add(Me.txtClientName)
        Me.GroupBox3.Controls.Add(Me.lblSlipCode)
        Me.GroupBox3.Controls.Add(Me.lbl매입처검색)
        Me.GroupBox3.Controls.Add(Me.lblClientCode)
        Me.GroupBox3.Controls.Add(Me.dtSlipDate)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(435, 141)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "입고 전표 기본 정보"
        '
        'lblSlipStatus
        '
        Me.lblSlipStatus.BackColor = System.Drawing.Color.White
        Me.lblSlipStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipStatus.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipStatus.ForeColor = System.Drawing.Color.Red
        Me.lblSlipStatus.Location = New System.Drawing.Point(194, 59)
        Me.lblSlipStatus.Name = "lblSlipStatus"
        Me.lblSlipStatus.Size = New System.Drawing.Size(132, 21)
        Me.lblSlipStatus.TabIndex = 11
        Me.lblSlipStatus.Text = "전표작성중"
        Me.lblSlipStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSlipStatus.Visible = False
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(361, 29)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(29, 23)
        Me.btnNextDay.TabIndex = 4
        Me.btnNextDay.TabStop = False
        Me.btnNextDay.Text = ">"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(390, 29)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(29, 23)
        Me.btnNextMonth.TabIndex = 5
        Me.btnNextMonth.TabStop = False
        Me.btnNextMonth.Text = ">>"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnToDay
        '
        Me.btnToDay.Location = New System.Drawing.Point(332, 29)
        Me.btnToDay.Name = "btnToDay"
        Me.btnToDay.Size = New System.Drawing.Size(29, 23)
        Me.btnToDay.TabIndex = 3
        Me.btnToDay.TabStop = False
        Me.btnToDay.Text = "="
        Me.btnToDay.UseVisualStyleBackColor = True
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(303, 29)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(29, 23)
        Me.btnPrevDay.TabIndex = 2
        Me.btnPrevDay.TabStop = False
        Me.btnPrevDay.Text = "<"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(274, 29)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(29, 23)
        Me.btnPrevMonth.TabIndex = 1
        Me.btnPrevMonth.TabStop = False
        Me.btnPrevMonth.Text = "<<"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientName.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtClientName.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtClientName.Location = New System.Drawing.Point(75, 85)
        Me.txtClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtClientName.MaxLength = 100
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(202, 24)
        Me.txtClientName.TabIndex = 6
        Me.txtClientName.WordWrap = False
        '
        'lblSlipCode
        '
        Me.lblSlipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSlipCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSlipCode.Location = New System.Drawing.Point(75, 59)
        Me.lblSlipCode.Name = "lblSlipCode"
        Me.lblSlipCode.Size = New System.Drawing.Size(104, 21)
        Me.lblSlipCode.TabIndex = 10
        Me.lblSlipCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl매입처검색
        '
        Me.lbl매입처검색.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl매입처검색.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl매입처검색.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl매입처검색.Location = New System.Drawing.Point(358, 85)
        Me.lbl매입처검색.Name = "lbl매입처검색"
        Me.lbl매입처검색.Size = New System.Drawing.Size(53, 24)
        Me.lbl매입처검색.TabIndex = 13
        Me.lbl매입처검색.Text = "검색"
        Me.lbl매입처검색.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClientCode
        '
        Me.lblClientCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientCode.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblClientCode.Location = New System.Drawing.Point(280, 87)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(69, 21)
        Me.lblClientCode.TabIndex = 12
        Me.lblClientCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtSlipDate
        '
        Me.dtSlipDate.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtSlipDate.Location = New System.Drawing.Point(75, 29)
        Me.dtSlipDate.Name = "dtSlipDate"
        Me.dtSlipDate.Size = New System.Drawing.Size(194, 24)
        Me.dtSlipDate.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "거  래  처"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "전표 번호"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "작업 일자"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnDelete)
        Me.Panel4.Controls.Add(Me.btnExit)
        Me.Panel4.Controls.Add(Me.btnSave)
        Me.Panel4.Controls.Add(Me.btnNew)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 588)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(968, 53)
        Me.Panel4.TabIndex = 3
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(603, 11)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(116, 31)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "삭제(F9)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(783, 11)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(92, 31)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(218, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(116, 31)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "저장(F5)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(94, 11)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(116, 31)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "새로작성(F3)"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox4)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 512)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(968, 76)
        Me.Panel6.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtSlipMemo1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(968, 70)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "비고"
        '
        'txtSlipMemo1
        '
        Me.txtSlipMemo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSlipMemo1.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSlipMemo1.Location = New System.Drawing.Point(3, 17)
        Me.txtSlipMemo1.MaxLength = 100
        Me.txtSlipMemo1.Multiline = True
        Me.txtSlipMemo1.Name = "txtSlipMemo1"
        Me.txtSlipMemo1.Size = New System.Drawing.Size(962, 50)
        Me.txtSlipMemo1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.fGrid)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 153)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(968, 359)
        Me.Panel5.TabIndex = 1
        '
        'fGrid
        '
        Me.fGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fGrid.ColumnInfo = resources.GetString("fGrid.ColumnInfo")
        Me.fGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fGrid.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fGrid.Location = New System.Drawing.Point(0, 0)
        Me.fGrid.Name = "fGrid"
        Me.fGrid.Rows.Count = 2
        Me.fGrid.Rows.DefaultSize = 25
        Me.fGrid.Size = New System.Drawing.Size(968, 359)
        Me.fGrid.StyleInfo = resources.GetString("fGrid.StyleInfo")
        Me.fGrid.TabIndex = 0
        Me.fGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Silver
        '
        'fm입고전표
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(968, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "fm입고전표"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "입고전표"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbDayList.ResumeLayout(False)
        CType(Me.fGridDayList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.fGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSlipStatus As System.Windows.Forms.Label
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnToDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents lblSlipCode As System.Windows.Forms.Label
    Friend WithEvents lbl매입처검색 As System.Windows.Forms.Label
    Friend WithEvents lblClientCode As System.Windows.Forms.Label
    Friend WithEvents dtSlipDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents gbDayList As System.Windows.Forms.GroupBox
    Friend WithEvents fGridDayList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSlipMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents fGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
