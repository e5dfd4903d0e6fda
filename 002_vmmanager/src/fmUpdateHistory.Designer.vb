<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmUpdateHistory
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
        Me.rtbHistory = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkNoAutoView = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbHistory
        '
        Me.rtbHistory.BackColor = System.Drawing.SystemColors.Window
        Me.rtbHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbHistory.Location = New System.Drawing.Point(0, 0)
        Me.rtbHistory.Name = "rtbHistory"
        Me.rtbHistory.ReadOnly = True
        Me.rtbHistory.Size = New System.Drawing.Size(584, 411)
        Me.rtbHistory.TabIndex = 1
        Me.rtbHistory.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkNoAutoView)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 411)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 50)
        Me.Panel1.TabIndex = 0
        '
        'chkNoAutoView
        '
        Me.chkNoAutoView.AutoSize = True
        Me.chkNoAutoView.Location = New System.Drawing.Point(12, 17)
        Me.chkNoAutoView.Name = "chkNoAutoView"
        Me.chkNoAutoView.Size = New System.Drawing.Size(230, 16)
        Me.chkNoAutoView.TabIndex = 1
        Me.chkNoAutoView.Text = "다음 업데이트 전까지 자동으로 보지 않기"
        Me.chkNoAutoView.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(462, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(110, 36)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "닫기(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'fmUpdateHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.Add(Me.rtbHistory)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmUpdateHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VM 업데이트 정보"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rtbHistory As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkNoAutoView As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
