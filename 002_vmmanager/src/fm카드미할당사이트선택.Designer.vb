<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm카드미할당사이트선택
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm카드미할당사이트선택))
        Me.fgrid카드미할당사이트선택 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.fgrid카드미할당사이트선택, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgrid카드미할당사이트선택
        '
        Me.fgrid카드미할당사이트선택.AllowEditing = False
        Me.fgrid카드미할당사이트선택.ColumnInfo = resources.GetString("fgrid카드미할당사이트선택.ColumnInfo")
        Me.fgrid카드미할당사이트선택.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrid카드미할당사이트선택.Font = New System.Drawing.Font("굴림", 12.0!)
        Me.fgrid카드미할당사이트선택.Location = New System.Drawing.Point(0, 0)
        Me.fgrid카드미할당사이트선택.Name = "fgrid카드미할당사이트선택"
        Me.fgrid카드미할당사이트선택.Rows.Count = 1
        Me.fgrid카드미할당사이트선택.Rows.DefaultSize = 25
        Me.fgrid카드미할당사이트선택.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgrid카드미할당사이트선택.Size = New System.Drawing.Size(480, 370)
        Me.fgrid카드미할당사이트선택.StyleInfo = resources.GetString("fgrid카드미할당사이트선택.StyleInfo")
        Me.fgrid카드미할당사이트선택.TabIndex = 0
        Me.fgrid카드미할당사이트선택.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSelect)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 50)
        Me.Panel1.TabIndex = 1
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(248, 7)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(110, 36)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "선택"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(364, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(110, 36)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'fm카드미할당사이트선택
        '
        Me.AcceptButton = Me.btnSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(480, 420)
        Me.Controls.Add(Me.fgrid카드미할당사이트선택)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fm카드미할당사이트선택"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "카드 미할당 현장 선택"
        CType(Me.fgrid카드미할당사이트선택, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fgrid카드미할당사이트선택 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
