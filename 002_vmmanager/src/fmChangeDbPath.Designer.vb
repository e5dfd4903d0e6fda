<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmChangeDbPath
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
        Me.lblCurrentDbPath = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtChangeDbPath = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtChangeDbPort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtChangeDBName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panDebug1 = New System.Windows.Forms.Panel()
        Me.lblHomeServer = New System.Windows.Forms.Label()
        Me.lblRealServer = New System.Windows.Forms.Label()
        Me.lblLocalServer = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panDebug1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Location = New System.Drawing.Point(53, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "현재경로"
        '
        'lblCurrentDbPath
        '
        Me.lblCurrentDbPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentDbPath.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCurrentDbPath.Location = New System.Drawing.Point(111, 53)
        Me.lblCurrentDbPath.Name = "lblCurrentDbPath"
        Me.lblCurrentDbPath.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblCurrentDbPath.Size = New System.Drawing.Size(258, 21)
        Me.lblCurrentDbPath.TabIndex = 1
        Me.lblCurrentDbPath.Text = "Label2"
        Me.lblCurrentDbPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(61, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "새 경로"
        '
        'txtChangeDbPath
        '
        Me.txtChangeDbPath.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtChangeDbPath.Location = New System.Drawing.Point(111, 85)
        Me.txtChangeDbPath.MaxLength = 50
        Me.txtChangeDbPath.Name = "txtChangeDbPath"
        Me.txtChangeDbPath.Size = New System.Drawing.Size(258, 21)
        Me.txtChangeDbPath.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(111, 189)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(139, 39)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(256, 189)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(111, 39)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "취소(Esc)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Location = New System.Drawing.Point(65, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(298, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "경로가 IP Address 이거나 Localhost는 1433포트 사용"
        Me.Label2.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Location = New System.Drawing.Point(79, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(284, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "경로가 URL이면 공유기  49512 -> 1433  포트포워딩"
        Me.Label4.Visible = False
        '
        'txtChangeDbPort
        '
        Me.txtChangeDbPort.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtChangeDbPort.Location = New System.Drawing.Point(111, 117)
        Me.txtChangeDbPort.MaxLength = 50
        Me.txtChangeDbPort.Name = "txtChangeDbPort"
        Me.txtChangeDbPort.Size = New System.Drawing.Size(86, 21)
        Me.txtChangeDbPort.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(77, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "포트"
        '
        'txtChangeDBName
        '
        Me.txtChangeDBName.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtChangeDBName.Location = New System.Drawing.Point(111, 149)
        Me.txtChangeDBName.MaxLength = 50
        Me.txtChangeDBName.Name = "txtChangeDBName"
        Me.txtChangeDBName.Size = New System.Drawing.Size(139, 21)
        Me.txtChangeDBName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(45, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "접속 DB명"
        '
        'panDebug1
        '
        Me.panDebug1.Controls.Add(Me.Label7)
        Me.panDebug1.Controls.Add(Me.lblHomeServer)
        Me.panDebug1.Controls.Add(Me.lblRealServer)
        Me.panDebug1.Controls.Add(Me.lblLocalServer)
        Me.panDebug1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panDebug1.Location = New System.Drawing.Point(0, 0)
        Me.panDebug1.Name = "panDebug1"
        Me.panDebug1.Size = New System.Drawing.Size(429, 50)
        Me.panDebug1.TabIndex = 13
        '
        'lblHomeServer
        '
        Me.lblHomeServer.AutoSize = True
        Me.lblHomeServer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHomeServer.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblHomeServer.Location = New System.Drawing.Point(18, 30)
        Me.lblHomeServer.Name = "lblHomeServer"
        Me.lblHomeServer.Size = New System.Drawing.Size(106, 12)
        Me.lblHomeServer.TabIndex = 11
        Me.lblHomeServer.Text = "Home 서버 주소로"
        '
        'lblRealServer
        '
        Me.lblRealServer.AutoSize = True
        Me.lblRealServer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRealServer.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblRealServer.Location = New System.Drawing.Point(304, 30)
        Me.lblRealServer.Name = "lblRealServer"
        Me.lblRealServer.Size = New System.Drawing.Size(106, 12)
        Me.lblRealServer.TabIndex = 10
        Me.lblRealServer.Text = "RealServer 주소로"
        '
        'lblLocalServer
        '
        Me.lblLocalServer.AutoSize = True
        Me.lblLocalServer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLocalServer.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblLocalServer.Location = New System.Drawing.Point(162, 30)
        Me.lblLocalServer.Name = "lblLocalServer"
        Me.lblLocalServer.Size = New System.Drawing.Size(104, 12)
        Me.lblLocalServer.TabIndex = 9
        Me.lblLocalServer.Text = "Local 서버 주소로"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.ForeColor = System.Drawing.Color.Crimson
        Me.Label7.Location = New System.Drawing.Point(66, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(297, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "디버그 모드에서만 보임, 실제 제품출시시에는 감춰짐."
        '
        'fmChangeDbPath
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(429, 299)
        Me.ControlBox = False
        Me.Controls.Add(Me.panDebug1)
        Me.Controls.Add(Me.txtChangeDBName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtChangeDbPort)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtChangeDbPath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCurrentDbPath)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "fmChangeDbPath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "데이타베이스 경로 변경"
        Me.TopMost = True
        Me.panDebug1.ResumeLayout(False)
        Me.panDebug1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents lblCurrentDbPath As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtChangeDbPath As TextBox
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtChangeDbPort As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtChangeDBName As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents panDebug1 As Panel
    Friend WithEvents lblRealServer As Label
    Friend WithEvents lblLocalServer As Label
    Friend WithEvents lblHomeServer As Label
    Friend WithEvents Label7 As Label
End Class
