<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vDatetimeTerm
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Me.btnNextYear = New System.Windows.Forms.Button()
        Me.btnNowYear = New System.Windows.Forms.Button()
        Me.btnPrevYear = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnNowMonth = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnToday = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtStart = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'btnNextYear
        '
        Me.btnNextYear.Location = New System.Drawing.Point(320, 44)
        Me.btnNextYear.Name = "btnNextYear"
        Me.btnNextYear.Size = New System.Drawing.Size(38, 22)
        Me.btnNextYear.TabIndex = 39
        Me.btnNextYear.Text = "익년"
        Me.btnNextYear.UseVisualStyleBackColor = True
        '
        'btnNowYear
        '
        Me.btnNowYear.Location = New System.Drawing.Point(279, 44)
        Me.btnNowYear.Name = "btnNowYear"
        Me.btnNowYear.Size = New System.Drawing.Size(38, 22)
        Me.btnNowYear.TabIndex = 38
        Me.btnNowYear.Text = "금년"
        Me.btnNowYear.UseVisualStyleBackColor = True
        '
        'btnPrevYear
        '
        Me.btnPrevYear.Location = New System.Drawing.Point(238, 44)
        Me.btnPrevYear.Name = "btnPrevYear"
        Me.btnPrevYear.Size = New System.Drawing.Size(38, 22)
        Me.btnPrevYear.TabIndex = 37
        Me.btnPrevYear.Text = "전년"
        Me.btnPrevYear.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(320, 22)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(38, 22)
        Me.btnNextMonth.TabIndex = 36
        Me.btnNextMonth.Text = "익월"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnNowMonth
        '
        Me.btnNowMonth.Location = New System.Drawing.Point(279, 22)
        Me.btnNowMonth.Name = "btnNowMonth"
        Me.btnNowMonth.Size = New System.Drawing.Size(38, 22)
        Me.btnNowMonth.TabIndex = 35
        Me.btnNowMonth.Text = "금월"
        Me.btnNowMonth.UseVisualStyleBackColor = True
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(238, 22)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(38, 22)
        Me.btnPrevMonth.TabIndex = 34
        Me.btnPrevMonth.Text = "전월"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(320, 0)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(38, 22)
        Me.btnNextDay.TabIndex = 33
        Me.btnNextDay.Text = "익일"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'btnToday
        '
        Me.btnToday.Location = New System.Drawing.Point(279, 0)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(38, 22)
        Me.btnToday.TabIndex = 32
        Me.btnToday.Text = "금일"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(238, 0)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(38, 22)
        Me.btnPrevDay.TabIndex = 31
        Me.btnPrevDay.Text = "전일"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "종료일"
        '
        'dtEnd
        '
        Me.dtEnd.Location = New System.Drawing.Point(53, 35)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(175, 21)
        Me.dtEnd.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "시작일"
        '
        'dtStart
        '
        Me.dtStart.Location = New System.Drawing.Point(53, 11)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(175, 21)
        Me.dtStart.TabIndex = 28
        '
        'vDatetimeTerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnNextYear)
        Me.Controls.Add(Me.btnNowYear)
        Me.Controls.Add(Me.btnPrevYear)
        Me.Controls.Add(Me.btnNextMonth)
        Me.Controls.Add(Me.btnNowMonth)
        Me.Controls.Add(Me.btnPrevMonth)
        Me.Controls.Add(Me.btnNextDay)
        Me.Controls.Add(Me.btnToday)
        Me.Controls.Add(Me.btnPrevDay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtStart)
        Me.Name = "vDatetimeTerm"
        Me.Size = New System.Drawing.Size(366, 68)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNextYear As System.Windows.Forms.Button
    Friend WithEvents btnNowYear As System.Windows.Forms.Button
    Friend WithEvents btnPrevYear As System.Windows.Forms.Button
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnNowMonth As System.Windows.Forms.Button
    Friend WithEvents btnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtStart As System.Windows.Forms.DateTimePicker

End Class
