Imports System.IO

''' <summary>
''' Shows StartupPath\new.rtf. Once shown it is copied to old.rtf, so fmLogin shows it again only
''' when new.rtf changes (with the check box set) or every time (with it clear).
''' Opened only by ShowDialog; btnExit (DialogResult Cancel, also Esc) closes it.
''' </summary>
Public Class fmUpdateHistory

    Private ReadOnly NewRtf As String = Path.Combine(Application.StartupPath, "new.rtf")

    Private Sub fmUpdateHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkNoAutoView.Checked = (Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, REGKEY_NOAUTOVIEW_UPDATE_HISTORY, "0") = "1")
        Try
            rtbHistory.LoadFile(NewRtf)
            File.Copy(NewRtf, Path.Combine(Application.StartupPath, "old.rtf"), True)
        Catch ex As Exception
            If rtbHistory.TextLength = 0 Then rtbHistory.Text = "업데이트 정보가 없습니다."
        End Try
    End Sub

    Private Sub fmUpdateHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, REGKEY_NOAUTOVIEW_UPDATE_HISTORY, If(chkNoAutoView.Checked, "1", "0"))
        Me.Dispose()
    End Sub

End Class
