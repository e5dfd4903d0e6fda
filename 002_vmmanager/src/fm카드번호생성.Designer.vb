<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm카드번호생성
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl최종생성번호 = New System.Windows.Forms.Label()
        Me.lbl신규생성시작번호 = New System.Windows.Forms.Label()
        Me.udNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnGenNumber = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl처리결과 = New System.Windows.Forms.Label()
        CType(Me.udNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "최종생성 카드번호"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "신규생성 시작번호"
        '
        'lbl최종생성번호
        '
        Me.lbl최종생성번호.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl최종생성번호.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl최종생성번호.Location = New System.Drawing.Point(153, 40)
        Me.lbl최종생성번호.Name = "lbl최종생성번호"
        Me.lbl최종생성번호.Size = New System.Drawing.Size(215, 39)
        Me.lbl최종생성번호.TabIndex = 2
        Me.lbl최종생성번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl신규생성시작번호
        '
        Me.lbl신규생성시작번호.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl신규생성시작번호.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl신규생성시작번호.Location = New System.Drawing.Point(153, 96)
        Me.lbl신규생성시작번호.Name = "lbl신규생성시작번호"
        Me.lbl신규생성시작번호.Size = New System.Drawing.Size(215, 39)
        Me.lbl신규생성시작번호.TabIndex = 3
        Me.lbl신규생성시작번호.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'udNumber
        '
        Me.udNumber.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.udNumber.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udNumber.Location = New System.Drawing.Point(153, 152)
        Me.udNumber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udNumber.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udNumber.Name = "udNumber"
        Me.udNumber.ReadOnly = True
        Me.udNumber.Size = New System.Drawing.Size(190, 38)
        Me.udNumber.TabIndex = 4
        Me.udNumber.TabStop = False
        Me.udNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udNumber.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "신규생성 번호갯수"
        '
        'btnGenNumber
        '
        Me.btnGenNumber.Location = New System.Drawing.Point(37, 287)
        Me.btnGenNumber.Name = "btnGenNumber"
        Me.btnGenNumber.Size = New System.Drawing.Size(154, 45)
        Me.btnGenNumber.TabIndex = 6
        Me.btnGenNumber.Text = "생성시작"
        Me.btnGenNumber.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(224, 287)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(154, 45)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("굴림", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.Location = New System.Drawing.Point(346, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 24)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "장"
        '
        'lbl처리결과
        '
        Me.lbl처리결과.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lbl처리결과.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl처리결과.Font = New System.Drawing.Font("굴림", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbl처리결과.Location = New System.Drawing.Point(37, 215)
        Me.lbl처리결과.Name = "lbl처리결과"
        Me.lbl처리결과.Size = New System.Drawing.Size(341, 48)
        Me.lbl처리결과.TabIndex = 9
        Me.lbl처리결과.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl처리결과.Visible = False
        '
        'fm카드번호생성
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(414, 358)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl처리결과)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnGenNumber)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.udNumber)
        Me.Controls.Add(Me.lbl신규생성시작번호)
        Me.Controls.Add(Me.lbl최종생성번호)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fm카드번호생성"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "카드번호생성"
        CType(Me.udNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl최종생성번호 As System.Windows.Forms.Label
    Friend WithEvents lbl신규생성시작번호 As System.Windows.Forms.Label
    Friend WithEvents udNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGenNumber As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl처리결과 As System.Windows.Forms.Label
End Class
