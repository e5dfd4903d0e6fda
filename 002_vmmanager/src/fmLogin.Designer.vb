<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmLogin))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.stbar = New System.Windows.Forms.StatusStrip()
        Me.tslbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDbPath1 = New System.Windows.Forms.Label()
        Me.lblDbPath2 = New System.Windows.Forms.Label()
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tm = New System.Windows.Forms.Timer(Me.components)
        Me.chkKeepLastUserID = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(519, 334)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "사용자ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(519, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(517, 453)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'txtID
        '
        Me.txtID.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtID.Location = New System.Drawing.Point(592, 334)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(154, 21)
        Me.txtID.TabIndex = 4
        '
        'txtPassword
        '
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtPassword.Location = New System.Drawing.Point(592, 360)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtPassword.Size = New System.Drawing.Size(154, 21)
        Me.txtPassword.TabIndex = 5
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(592, 386)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(154, 36)
        Me.btnLogin.TabIndex = 6
        Me.btnLogin.Text = "로그인"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(592, 424)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(154, 25)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "취소(Esc)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'stbar
        '
        Me.stbar.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.stbar.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.stbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslbl})
        Me.stbar.Location = New System.Drawing.Point(0, 453)
        Me.stbar.Name = "stbar"
        Me.stbar.Size = New System.Drawing.Size(748, 22)
        Me.stbar.SizingGrip = False
        Me.stbar.TabIndex = 8
        Me.stbar.Text = "테스트"
        '
        'tslbl
        '
        Me.tslbl.AutoToolTip = True
        Me.tslbl.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tslbl.DoubleClickEnabled = True
        Me.tslbl.LinkColor = System.Drawing.Color.White
        Me.tslbl.Name = "tslbl"
        Me.tslbl.Size = New System.Drawing.Size(733, 17)
        Me.tslbl.Spring = True
        Me.tslbl.Text = "ToolStripStatusLabel1"
        Me.tslbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tslbl.ToolTipText = "날짜,시간변경할시 더블클릭하세요"
        '
        'lblDbPath1
        '
        Me.lblDbPath1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDbPath1.Location = New System.Drawing.Point(519, 1)
        Me.lblDbPath1.Name = "lblDbPath1"
        Me.lblDbPath1.Size = New System.Drawing.Size(175, 23)
        Me.lblDbPath1.TabIndex = 9
        Me.lblDbPath1.Text = "서버주소"
        Me.lblDbPath1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tip.SetToolTip(Me.lblDbPath1, "서버주소를 수정하려면 더블클릭하세요.")
        '
        'lblDbPath2
        '
        Me.lblDbPath2.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblDbPath2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDbPath2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDbPath2.Location = New System.Drawing.Point(519, 24)
        Me.lblDbPath2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDbPath2.Name = "lblDbPath2"
        Me.lblDbPath2.Size = New System.Drawing.Size(228, 23)
        Me.lblDbPath2.TabIndex = 10
        Me.lblDbPath2.Text = "Localhost"
        Me.lblDbPath2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tip.SetToolTip(Me.lblDbPath2, "서버주소를 수정하려면 더블클릭하세요.")
        '
        'tm
        '
        Me.tm.Enabled = True
        Me.tm.Interval = 1000
        '
        'chkKeepLastUserID
        '
        Me.chkKeepLastUserID.AutoSize = True
        Me.chkKeepLastUserID.Location = New System.Drawing.Point(592, 309)
        Me.chkKeepLastUserID.Name = "chkKeepLastUserID"
        Me.chkKeepLastUserID.Size = New System.Drawing.Size(152, 16)
        Me.chkKeepLastUserID.TabIndex = 11
        Me.chkKeepLastUserID.Text = "마지막 사용자 기억하기"
        Me.chkKeepLastUserID.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(696, 1)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(50, 23)
        Me.btnHelp.TabIndex = 12
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "도움말"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'fmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(748, 475)
        Me.Text = "로그인"
        Me.ControlBox = False
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkKeepLastUserID)
        Me.Controls.Add(Me.lblDbPath2)
        Me.Controls.Add(Me.lblDbPath1)
        Me.Controls.Add(Me.stbar)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stbar.ResumeLayout(False)
        Me.stbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents stbar As System.Windows.Forms.StatusStrip
    Friend WithEvents lblDbPath1 As System.Windows.Forms.Label
    Friend WithEvents lblDbPath2 As System.Windows.Forms.Label
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents tslbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tm As System.Windows.Forms.Timer

    Friend WithEvents chkKeepLastUserID As System.Windows.Forms.CheckBox

    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
