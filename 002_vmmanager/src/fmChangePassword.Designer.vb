<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmChangePassword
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtChangePass2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtChangePass1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtCurrentPass = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCurrentID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(286, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "참고: 비밀번호 최대 길이는 (영,숫자) 4~15자입니다"
        '
        'txtChangePass2
        '
        Me.txtChangePass2.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtChangePass2.Location = New System.Drawing.Point(146, 197)
        Me.txtChangePass2.MaxLength = 15
        Me.txtChangePass2.Name = "txtChangePass2"
        Me.txtChangePass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtChangePass2.Size = New System.Drawing.Size(158, 21)
        Me.txtChangePass2.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 12)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "변경 비밀번호 확인"
        '
        'txtChangePass1
        '
        Me.txtChangePass1.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtChangePass1.Location = New System.Drawing.Point(146, 165)
        Me.txtChangePass1.MaxLength = 15
        Me.txtChangePass1.Name = "txtChangePass1"
        Me.txtChangePass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtChangePass1.Size = New System.Drawing.Size(158, 21)
        Me.txtChangePass1.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "변경 비밀번호"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(201, 266)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 34)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "취소(Esc)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(49, 266)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(111, 34)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "변경"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtCurrentPass
        '
        Me.txtCurrentPass.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtCurrentPass.Location = New System.Drawing.Point(146, 78)
        Me.txtCurrentPass.MaxLength = 15
        Me.txtCurrentPass.Name = "txtCurrentPass"
        Me.txtCurrentPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtCurrentPass.Size = New System.Drawing.Size(158, 21)
        Me.txtCurrentPass.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "현재 비밀번호"
        '
        'lblCurrentID
        '
        Me.lblCurrentID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentID.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCurrentID.Location = New System.Drawing.Point(146, 46)
        Me.lblCurrentID.Name = "lblCurrentID"
        Me.lblCurrentID.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblCurrentID.Size = New System.Drawing.Size(158, 21)
        Me.lblCurrentID.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "현재 사용자 ID"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel4.Location = New System.Drawing.Point(35, 114)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(272, 3)
        Me.Panel4.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Location = New System.Drawing.Point(35, 233)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 3)
        Me.Panel1.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.Location = New System.Drawing.Point(35, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(272, 3)
        Me.Panel2.TabIndex = 31
        '
        'fmChangePassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(343, 318)
        Me.Text = "로그인 비밀번호 변경"
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtChangePass2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtChangePass1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtCurrentPass)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCurrentID)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "fmChangePassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtChangePass2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtChangePass1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtCurrentPass As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
