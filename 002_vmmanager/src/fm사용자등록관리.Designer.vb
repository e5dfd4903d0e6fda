<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm사용자등록관리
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

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm사용자등록관리))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StripStatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btn등록시작 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnSaveXls = New System.Windows.Forms.Button()
        Me.btnLoadXls = New System.Windows.Forms.Button()
        Me.xlBook = New C1.C1Excel.C1XLBook()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblFind현장 = New System.Windows.Forms.Label()
        Me.txt현장명 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fgrid사용자등록관리 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lbl현장코드 = New System.Windows.Forms.Label()
        Me.StatusStrip.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgrid사용자등록관리, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripStatusLbl})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 626)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(731, 22)
        Me.StatusStrip.TabIndex = 4
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StripStatusLbl
        '
        Me.StripStatusLbl.Name = "StripStatusLbl"
        Me.StripStatusLbl.Size = New System.Drawing.Size(716, 17)
        Me.StripStatusLbl.Spring = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExit)
        Me.Panel3.Controls.Add(Me.btn등록시작)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 570)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel3.Size = New System.Drawing.Size(731, 56)
        Me.Panel3.TabIndex = 21
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(521, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Padding = New System.Windows.Forms.Padding(2)
        Me.btnExit.Size = New System.Drawing.Size(208, 52)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btn등록시작
        '
        Me.btn등록시작.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn등록시작.Location = New System.Drawing.Point(2, 2)
        Me.btn등록시작.Name = "btn등록시작"
        Me.btn등록시작.Padding = New System.Windows.Forms.Padding(2)
        Me.btn등록시작.Size = New System.Drawing.Size(203, 52)
        Me.btn등록시작.TabIndex = 0
        Me.btn등록시작.Text = "(3) 등록시작"
        Me.btn등록시작.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnSaveXls)
        Me.Panel4.Controls.Add(Me.btnLoadXls)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 533)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel4.Size = New System.Drawing.Size(731, 37)
        Me.Panel4.TabIndex = 22
        '
        'btnSaveXls
        '
        Me.btnSaveXls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSaveXls.Location = New System.Drawing.Point(2, 2)
        Me.btnSaveXls.Name = "btnSaveXls"
        Me.btnSaveXls.Size = New System.Drawing.Size(203, 33)
        Me.btnSaveXls.TabIndex = 2
        Me.btnSaveXls.Text = "양식파일 내려받기"
        Me.btnSaveXls.UseVisualStyleBackColor = True
        '
        'btnLoadXls
        '
        Me.btnLoadXls.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLoadXls.Location = New System.Drawing.Point(521, 2)
        Me.btnLoadXls.Name = "btnLoadXls"
        Me.btnLoadXls.Size = New System.Drawing.Size(208, 33)
        Me.btnLoadXls.TabIndex = 0
        Me.btnLoadXls.Text = "(2) 카드 사용자파일 불러오기"
        Me.btnLoadXls.UseVisualStyleBackColor = True
        '
        'xlBook
        '
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl현장코드)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txt현장명)
        Me.Panel2.Controls.Add(Me.lblFind현장)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 497)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel2.Size = New System.Drawing.Size(731, 36)
        Me.Panel2.TabIndex = 24
        '
        'lblFind현장
        '
        Me.lblFind현장.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFind현장.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblFind현장.Location = New System.Drawing.Point(521, 2)
        Me.lblFind현장.Name = "lblFind현장"
        Me.lblFind현장.Size = New System.Drawing.Size(208, 32)
        Me.lblFind현장.TabIndex = 47
        Me.lblFind현장.Text = "(1) 등록 현장 검색"
        Me.lblFind현장.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt현장명
        '
        Me.txt현장명.Dock = System.Windows.Forms.DockStyle.Right
        Me.txt현장명.Enabled = False
        Me.txt현장명.Font = New System.Drawing.Font("굴림", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt현장명.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt현장명.Location = New System.Drawing.Point(205, 2)
        Me.txt현장명.MaxLength = 50
        Me.txt현장명.Name = "txt현장명"
        Me.txt현장명.ReadOnly = True
        Me.txt현장명.Size = New System.Drawing.Size(316, 32)
        Me.txt현장명.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(133, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 32)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "현장명"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fgrid사용자등록관리
        '
        Me.fgrid사용자등록관리.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.fgrid사용자등록관리.AllowEditing = False
        Me.fgrid사용자등록관리.AllowFiltering = True
        Me.fgrid사용자등록관리.AutoClipboard = True
        Me.fgrid사용자등록관리.ColumnInfo = "10,1,0,0,0,125,Columns:4{Style:""BackColor:Window;Margins:1, 0, 0, 0;TextEffect:Fla" & _
    "t;TextDirection:Normal;Trimming:None;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgrid사용자등록관리.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자등록관리.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자등록관리.Location = New System.Drawing.Point(0, 0)
        Me.fgrid사용자등록관리.Name = "fgrid사용자등록관리"
        Me.fgrid사용자등록관리.Rows.Count = 2
        Me.fgrid사용자등록관리.Rows.DefaultSize = 25
        Me.fgrid사용자등록관리.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgrid사용자등록관리.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자등록관리.Size = New System.Drawing.Size(731, 497)
        Me.fgrid사용자등록관리.StyleInfo = resources.GetString("fgrid사용자등록관리.StyleInfo")
        Me.fgrid사용자등록관리.TabIndex = 25
        Me.fgrid사용자등록관리.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'lbl현장코드
        '
        Me.lbl현장코드.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl현장코드.Location = New System.Drawing.Point(19, 9)
        Me.lbl현장코드.Name = "lbl현장코드"
        Me.lbl현장코드.Size = New System.Drawing.Size(108, 21)
        Me.lbl현장코드.TabIndex = 52
        Me.lbl현장코드.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl현장코드.Visible = False
        '
        'fm사용자등록관리
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(731, 648)
        Me.ControlBox = False
        Me.Controls.Add(Me.fgrid사용자등록관리)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fm사용자등록관리"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "사용자등록관리"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.fgrid사용자등록관리, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StripStatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btn등록시작 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveXls As System.Windows.Forms.Button
    Friend WithEvents btnLoadXls As System.Windows.Forms.Button
    Friend WithEvents xlBook As C1.C1Excel.C1XLBook
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblFind현장 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt현장명 As System.Windows.Forms.TextBox
    Friend WithEvents fgrid사용자등록관리 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbl현장코드 As System.Windows.Forms.Label
End Class
