' Edits where the program looks for its database: the host, port and name come from the
' application's registry entries, can be typed or filled from three presets, and are written back
' on save. Load fills the boxes, Save stores all three, and every way of closing ends in disposal.
Imports Microsoft.Win32

Public Class fmChangeDbPath

    Private Sub fmChangeDbPath_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtChangeDbPath.Focus()
    End Sub

    Private Sub fmChangeDbPath_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means this instance cannot be shown again, so callers need a new form
        ' each time.
        Me.Dispose()
    End Sub

    Private Sub fmChangeDbPath_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        panDebug1.Visible = False

        ' An absent value reads as "None", which is copied into the edit box and would pass the
        ' empty check on Save.
        lblCurrentDbPath.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "None")

        txtChangeDbPath.Text = lblCurrentDbPath.Text

        txtChangeDbPort.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", "")

        txtChangeDBName.Text = Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", "")


        txtChangeDbPath.Focus()
        txtChangeDbPath.SelectAll()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' Only the host is required; port and name may be stored empty.
        If Trim(txtChangeDbPath.Text) = "" Then
            MessageBox.Show("경로를 입력하세요.", "필수입력오류", MessageBoxButtons.OK)
            Exit Sub
        End If

        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", txtChangeDbPath.Text.Trim)
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", txtChangeDbPort.Text.Trim)
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", txtChangeDBName.Text.Trim)

        Me.Close()

    End Sub

    Private Sub lblLocalServer_Click(sender As Object, e As EventArgs) Handles lblLocalServer.Click
        ' Presets only fill the boxes; nothing reaches the registry until Save.
        txtChangeDbPath.Text = "localhost"
        txtChangeDbPort.Text = ""
        txtChangeDBName.Text = "CARDDB_999"

        txtChangeDBName.Focus()
    End Sub

    Private Sub lblRealServer_Click(sender As Object, e As EventArgs) Handles lblRealServer.Click
        txtChangeDbPath.Text = "203.0.113.10"
        txtChangeDbPort.Text = "49512"
        txtChangeDBName.Text = "CARDDB_999"
        txtChangeDBName.Focus()
    End Sub

    Private Sub lblHomeServer_Click(sender As Object, e As EventArgs) Handles lblHomeServer.Click
        txtChangeDbPath.Text = "HOME"
        txtChangeDbPort.Text = ""
        txtChangeDBName.Text = "CARDDB_999"
        txtChangeDBName.Focus()
    End Sub

  
End Class
