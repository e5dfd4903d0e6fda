<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm카드등록관리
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm카드등록관리))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl최종등록카드번호 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StripStatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btn등록시작 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnSaveXls = New System.Windows.Forms.Button()
        Me.btnLoadXls = New System.Windows.Forms.Button()
        Me.fgrid카드파일 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.xlBook = New C1.C1Excel.C1XLBook()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.fgrid카드파일, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl최종등록카드번호)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(630, 69)
        Me.Panel1.TabIndex = 2
        '
        'lbl최종등록카드번호
        '
        Me.lbl최종등록카드번호.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl최종등록카드번호.Font = New System.Drawing.Font("굴림", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl최종등록카드번호.Location = New System.Drawing.Point(245, 16)
        Me.lbl최종등록카드번호.Name = "lbl최종등록카드번호"
        Me.lbl최종등록카드번호.Size = New System.Drawing.Size(290, 41)
        Me.lbl최종등록카드번호.TabIndex = 3
        Me.lbl최종등록카드번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(59, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "서버에 등록된 마지막 카드번호"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripStatusLbl})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 596)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(630, 22)
        Me.StatusStrip.TabIndex = 3
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StripStatusLbl
        '
        Me.StripStatusLbl.Name = "StripStatusLbl"
        Me.StripStatusLbl.Size = New System.Drawing.Size(615, 17)
        Me.StripStatusLbl.Spring = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExit)
        Me.Panel3.Controls.Add(Me.btn등록시작)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 540)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(630, 56)
        Me.Panel3.TabIndex = 20
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(447, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(183, 56)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btn등록시작
        '
        Me.btn등록시작.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn등록시작.Location = New System.Drawing.Point(0, 0)
        Me.btn등록시작.Name = "btn등록시작"
        Me.btn등록시작.Size = New System.Drawing.Size(203, 56)
        Me.btn등록시작.TabIndex = 0
        Me.btn등록시작.Text = "(2) 등록시작"
        Me.btn등록시작.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.btnSaveXls)
        Me.Panel4.Controls.Add(Me.btnLoadXls)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 503)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(630, 37)
        Me.Panel4.TabIndex = 21
        '
        'btnSaveXls
        '
        Me.btnSaveXls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSaveXls.Location = New System.Drawing.Point(0, 0)
        Me.btnSaveXls.Name = "btnSaveXls"
        Me.btnSaveXls.Size = New System.Drawing.Size(201, 33)
        Me.btnSaveXls.TabIndex = 2
        Me.btnSaveXls.Text = "양식파일 내려받기"
        Me.btnSaveXls.UseVisualStyleBackColor = True
        '
        'btnLoadXls
        '
        Me.btnLoadXls.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLoadXls.Location = New System.Drawing.Point(443, 0)
        Me.btnLoadXls.Name = "btnLoadXls"
        Me.btnLoadXls.Size = New System.Drawing.Size(183, 33)
        Me.btnLoadXls.TabIndex = 0
        Me.btnLoadXls.Text = "(1) RF카드파일 불러오기"
        Me.btnLoadXls.UseVisualStyleBackColor = True
        '
        'fgrid카드파일
        '
        Me.fgrid카드파일.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgrid카드파일.AllowEditing = False
        Me.fgrid카드파일.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fgrid카드파일.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgrid카드파일.AutoClipboard = True
        Me.fgrid카드파일.ColumnInfo = "10,1,0,0,0,125,Columns:1{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid카드파일.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid카드파일.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid카드파일.Location = New System.Drawing.Point(0, 69)
        Me.fgrid카드파일.Name = "fgrid카드파일"
        Me.fgrid카드파일.Rows.Count = 1
        Me.fgrid카드파일.Rows.DefaultSize = 25
        Me.fgrid카드파일.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid카드파일.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid카드파일.Size = New System.Drawing.Size(630, 434)
        Me.fgrid카드파일.StyleInfo = resources.GetString("fgrid카드파일.StyleInfo")
        Me.fgrid카드파일.TabIndex = 22
        Me.fgrid카드파일.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'xlBook
        '
        '
        'fm카드등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(630, 618)
        Me.ControlBox = False
        Me.Controls.Add(Me.fgrid카드파일)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "fm카드등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "카드등록관리"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.fgrid카드파일, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl최종등록카드번호 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StripStatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btn등록시작 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveXls As System.Windows.Forms.Button
    Friend WithEvents btnLoadXls As System.Windows.Forms.Button
    Friend WithEvents fgrid카드파일 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents xlBook As C1.C1Excel.C1XLBook
End Class
