<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm사용자지급종료일지정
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm사용자지급종료일지정))
        Me.pan명령패널 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btn저장 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn적용 = New System.Windows.Forms.Button()
        Me.btn적용취소 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ym최종지급년월 = New vDatetimeTerm.vYearMonth()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn새로고침 = New System.Windows.Forms.Button()
        Me.chk모두보이기 = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.fgrid사용자지급종료일지정 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.사용자지급종료일지정리스트BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CARDDB_999DataSet = New vmmanager.CARDDB_999DataSet()
        Me.사용자지급종료일지정리스트TableAdapter = New vmmanager.CARDDB_999DataSetTableAdapters.사용자지급종료일지정리스트TableAdapter()
        Me.pan명령패널.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.fgrid사용자지급종료일지정, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.사용자지급종료일지정리스트BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pan명령패널
        '
        Me.pan명령패널.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pan명령패널.Controls.Add(Me.Panel3)
        Me.pan명령패널.Controls.Add(Me.Panel5)
        Me.pan명령패널.Controls.Add(Me.Panel1)
        Me.pan명령패널.Controls.Add(Me.Panel2)
        Me.pan명령패널.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan명령패널.Location = New System.Drawing.Point(0, 0)
        Me.pan명령패널.Name = "pan명령패널"
        Me.pan명령패널.Size = New System.Drawing.Size(1261, 84)
        Me.pan명령패널.TabIndex = 30
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(716, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(427, 80)
        Me.Panel3.TabIndex = 28
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(372, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(55, 80)
        Me.Panel8.TabIndex = 25
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btn저장)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(279, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(93, 80)
        Me.Panel7.TabIndex = 24
        '
        'btn저장
        '
        Me.btn저장.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn저장.Location = New System.Drawing.Point(0, 0)
        Me.btn저장.Name = "btn저장"
        Me.btn저장.Size = New System.Drawing.Size(93, 80)
        Me.btn저장.TabIndex = 21
        Me.btn저장.Text = "저장"
        Me.btn저장.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(279, 80)
        Me.Panel4.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "* 최종 지급일은 그달의 말일입니다."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "* 특정그룹만 지정할 경우 필터를 사용하세요."
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnExit)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(1143, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(114, 80)
        Me.Panel5.TabIndex = 27
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(31, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(83, 80)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn적용)
        Me.Panel1.Controls.Add(Me.btn적용취소)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ym최종지급년월)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(285, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(431, 80)
        Me.Panel1.TabIndex = 24
        '
        'btn적용
        '
        Me.btn적용.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn적용.Location = New System.Drawing.Point(289, 0)
        Me.btn적용.Name = "btn적용"
        Me.btn적용.Size = New System.Drawing.Size(71, 78)
        Me.btn적용.TabIndex = 21
        Me.btn적용.Text = "적용"
        Me.btn적용.UseVisualStyleBackColor = True
        '
        'btn적용취소
        '
        Me.btn적용취소.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn적용취소.Location = New System.Drawing.Point(360, 0)
        Me.btn적용취소.Name = "btn적용취소"
        Me.btn적용취소.Size = New System.Drawing.Size(69, 78)
        Me.btn적용취소.TabIndex = 20
        Me.btn적용취소.Text = "적용취소"
        Me.btn적용취소.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "최종지급"
        '
        'ym최종지급년월
        '
        Me.ym최종지급년월.Location = New System.Drawing.Point(62, 21)
        Me.ym최종지급년월.Month = "12"
        Me.ym최종지급년월.Name = "ym최종지급년월"
        Me.ym최종지급년월.Size = New System.Drawing.Size(224, 34)
        Me.ym최종지급년월.TabIndex = 0
        Me.ym최종지급년월.Year = "2018"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btn새로고침)
        Me.Panel2.Controls.Add(Me.chk모두보이기)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(285, 80)
        Me.Panel2.TabIndex = 23
        '
        'btn새로고침
        '
        Me.btn새로고침.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn새로고침.Location = New System.Drawing.Point(202, 0)
        Me.btn새로고침.Name = "btn새로고침"
        Me.btn새로고침.Size = New System.Drawing.Size(81, 78)
        Me.btn새로고침.TabIndex = 20
        Me.btn새로고침.Text = "새로고침"
        Me.btn새로고침.UseVisualStyleBackColor = True
        '
        'chk모두보이기
        '
        Me.chk모두보이기.AutoSize = True
        Me.chk모두보이기.Location = New System.Drawing.Point(10, 30)
        Me.chk모두보이기.Name = "chk모두보이기"
        Me.chk모두보이기.Size = New System.Drawing.Size(192, 16)
        Me.chk모두보이기.TabIndex = 19
        Me.chk모두보이기.Text = "종료일 지정된 사용자도 보이기"
        Me.chk모두보이기.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.lblStatus)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 650)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1261, 37)
        Me.Panel6.TabIndex = 32
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lblStatus.Size = New System.Drawing.Size(1257, 33)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fgrid사용자지급종료일지정
        '
        Me.fgrid사용자지급종료일지정.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgrid사용자지급종료일지정.AllowEditing = False
        Me.fgrid사용자지급종료일지정.AllowFiltering = True
        Me.fgrid사용자지급종료일지정.AutoClipboard = True
        Me.fgrid사용자지급종료일지정.ColumnInfo = resources.GetString("fgrid사용자지급종료일지정.ColumnInfo")
        Me.fgrid사용자지급종료일지정.DataSource = Me.사용자지급종료일지정리스트BindingSource
        Me.fgrid사용자지급종료일지정.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid사용자지급종료일지정.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid사용자지급종료일지정.Location = New System.Drawing.Point(0, 84)
        Me.fgrid사용자지급종료일지정.Name = "fgrid사용자지급종료일지정"
        Me.fgrid사용자지급종료일지정.Rows.Count = 1
        Me.fgrid사용자지급종료일지정.Rows.DefaultSize = 25
        Me.fgrid사용자지급종료일지정.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid사용자지급종료일지정.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        Me.fgrid사용자지급종료일지정.Size = New System.Drawing.Size(1261, 566)
        Me.fgrid사용자지급종료일지정.StyleInfo = resources.GetString("fgrid사용자지급종료일지정.StyleInfo")
        Me.fgrid사용자지급종료일지정.TabIndex = 33
        Me.fgrid사용자지급종료일지정.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        '사용자지급종료일지정리스트BindingSource
        '
        Me.사용자지급종료일지정리스트BindingSource.DataMember = "사용자지급종료일지정리스트"
        Me.사용자지급종료일지정리스트BindingSource.DataSource = Me.CARDDB_999DataSet
        '
        'CARDDB_999DataSet
        '
        Me.CARDDB_999DataSet.DataSetName = "CARDDB_999DataSet"
        Me.CARDDB_999DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        '사용자지급종료일지정리스트TableAdapter
        '
        Me.사용자지급종료일지정리스트TableAdapter.ClearBeforeFill = True
        '
        'fm사용자지급종료일지정
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1261, 687)
        Me.Controls.Add(Me.fgrid사용자지급종료일지정)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.pan명령패널)
        Me.Name = "fm사용자지급종료일지정"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "사용자지급종료일지정(일괄)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pan명령패널.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.fgrid사용자지급종료일지정, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.사용자지급종료일지정리스트BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CARDDB_999DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan명령패널 As System.Windows.Forms.Panel
    Friend WithEvents CARDDB_999DataSet As CARDDB_999DataSet
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btnExit As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ym최종지급년월 As vDatetimeTerm.vYearMonth
    Friend WithEvents Panel2 As Panel
    Friend WithEvents chk모두보이기 As CheckBox
    Friend WithEvents btn새로고침 As Button
    Friend WithEvents btn적용 As Button
    Friend WithEvents btn적용취소 As Button
    Friend WithEvents 사용자지급종료일지정리스트BindingSource As BindingSource
    Friend WithEvents 사용자지급종료일지정리스트TableAdapter As CARDDB_999DataSetTableAdapters.사용자지급종료일지정리스트TableAdapter
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lblStatus As Label
    Friend WithEvents fgrid사용자지급종료일지정 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents btn저장 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
End Class
