<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm사용자카드할당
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm사용자카드할당))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StripStatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn카드할당시작 = New System.Windows.Forms.Button()
        Me.btn미할당사용자불러오기 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl현장명 = New System.Windows.Forms.Label()
        Me.lbl인쇄저장용현장명 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl현장ID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fgrid사용자카드할당 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lbl진행상태 = New System.Windows.Forms.Label()
        Me.StatusStrip.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgrid사용자카드할당, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripStatusLbl})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 616)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1010, 22)
        Me.StatusStrip.TabIndex = 24
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StripStatusLbl
        '
        Me.StripStatusLbl.Name = "StripStatusLbl"
        Me.StripStatusLbl.Size = New System.Drawing.Size(995, 17)
        Me.StripStatusLbl.Spring = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbl진행상태)
        Me.Panel3.Controls.Add(Me.btnExit)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 566)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1010, 50)
        Me.Panel3.TabIndex = 25
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(874, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(136, 50)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.btn카드할당시작)
        Me.Panel4.Controls.Add(Me.btn미할당사용자불러오기)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 516)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1010, 50)
        Me.Panel4.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(407, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(599, 46)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "  참고: (번호)순서대로 작업하세요.(소속 현장별로 작업함)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn카드할당시작
        '
        Me.btn카드할당시작.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn카드할당시작.Location = New System.Drawing.Point(245, 0)
        Me.btn카드할당시작.Name = "btn카드할당시작"
        Me.btn카드할당시작.Size = New System.Drawing.Size(162, 46)
        Me.btn카드할당시작.TabIndex = 11
        Me.btn카드할당시작.Text = "(2) 카드 할당 및 저장"
        Me.btn카드할당시작.UseVisualStyleBackColor = True
        '
        'btn미할당사용자불러오기
        '
        Me.btn미할당사용자불러오기.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn미할당사용자불러오기.Location = New System.Drawing.Point(0, 0)
        Me.btn미할당사용자불러오기.Name = "btn미할당사용자불러오기"
        Me.btn미할당사용자불러오기.Size = New System.Drawing.Size(245, 46)
        Me.btn미할당사용자불러오기.TabIndex = 10
        Me.btn미할당사용자불러오기.Text = "(1) 카드 미할당 사용자불러오기"
        Me.btn미할당사용자불러오기.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lbl현장명)
        Me.Panel1.Controls.Add(Me.lbl인쇄저장용현장명)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl현장ID)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 479)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1010, 37)
        Me.Panel1.TabIndex = 27
        '
        'lbl현장명
        '
        Me.lbl현장명.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl현장명.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl현장명.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현장명.Location = New System.Drawing.Point(245, 0)
        Me.lbl현장명.Name = "lbl현장명"
        Me.lbl현장명.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lbl현장명.Size = New System.Drawing.Size(680, 33)
        Me.lbl현장명.TabIndex = 6
        Me.lbl현장명.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl인쇄저장용현장명
        '
        Me.lbl인쇄저장용현장명.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl인쇄저장용현장명.Location = New System.Drawing.Point(925, 0)
        Me.lbl인쇄저장용현장명.Name = "lbl인쇄저장용현장명"
        Me.lbl인쇄저장용현장명.Size = New System.Drawing.Size(81, 33)
        Me.lbl인쇄저장용현장명.TabIndex = 5
        Me.lbl인쇄저장용현장명.Text = "인쇄용현장명"
        Me.lbl인쇄저장용현장명.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl인쇄저장용현장명.Visible = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(120, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "현장명(학교명) :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl현장ID
        '
        Me.lbl현장ID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl현장ID.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl현장ID.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl현장ID.Location = New System.Drawing.Point(56, 0)
        Me.lbl현장ID.Name = "lbl현장ID"
        Me.lbl현장ID.Size = New System.Drawing.Size(64, 33)
        Me.lbl현장ID.TabIndex = 2
        Me.lbl현장ID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "현장ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fgrid사용자카드할당
        '
        Me.fgrid사용자카드할당.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgrid사용자카드할당.AllowEditing = False
        Me.fgrid사용자카드할당.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid사용자카드할당.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgrid사용자카드할당.AutoClipboard = True
        Me.fgrid사용자카드할당.ColumnInfo = "10,1,0,0,0,125,Columns:1{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid사용자카드할당.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자카드할당.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자카드할당.Location = New System.Drawing.Point(0, 0)
        Me.fgrid사용자카드할당.Name = "fgrid사용자카드할당"
        Me.fgrid사용자카드할당.Rows.Count = 1
        Me.fgrid사용자카드할당.Rows.DefaultSize = 25
        Me.fgrid사용자카드할당.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid사용자카드할당.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자카드할당.Size = New System.Drawing.Size(1010, 479)
        Me.fgrid사용자카드할당.StyleInfo = resources.GetString("fgrid사용자카드할당.StyleInfo")
        Me.fgrid사용자카드할당.TabIndex = 28
        Me.fgrid사용자카드할당.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'lbl진행상태
        '
        Me.lbl진행상태.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl진행상태.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl진행상태.Font = New System.Drawing.Font("굴림", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl진행상태.Location = New System.Drawing.Point(0, 0)
        Me.lbl진행상태.Name = "lbl진행상태"
        Me.lbl진행상태.Size = New System.Drawing.Size(874, 50)
        Me.lbl진행상태.TabIndex = 15
        Me.lbl진행상태.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fm사용자카드할당
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1010, 638)
        Me.ControlBox = False
        Me.Controls.Add(Me.fgrid사용자카드할당)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm사용자카드할당"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "사용자카드할당"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgrid사용자카드할당, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StripStatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgrid사용자카드할당 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl현장ID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn카드할당시작 As System.Windows.Forms.Button
    Friend WithEvents btn미할당사용자불러오기 As System.Windows.Forms.Button
    Friend WithEvents lbl인쇄저장용현장명 As System.Windows.Forms.Label
    Friend WithEvents lbl현장명 As System.Windows.Forms.Label
    Friend WithEvents lbl진행상태 As System.Windows.Forms.Label
End Class
