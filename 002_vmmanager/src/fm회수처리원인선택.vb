''' <summary>
''' Reason for recovering a card (fm사용자등록및카드할당개별). A pick sets ReciveValue1 = the CARD_STATUS code
''' as digits (0 is a usable card; 1 분실, 2 파손, 3 불량) and ReciveValue2 = the reason; otherwise
''' ReciveValue1 stays "".
''' </summary>
Public Class fm회수처리원인선택

    Private Sub fm회수처리원인선택_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        tbl.Columns.Add("코드", GetType(Integer))
        tbl.Columns.Add("회수원인", GetType(String))
        tbl.Rows.Add(1, "분실")
        tbl.Rows.Add(2, "파손")
        tbl.Rows.Add(3, "불량")
        fgrid회수처리원인선택.DataSource = tbl
        GridNumbering(fgrid회수처리원인선택)
        fgrid회수처리원인선택.AutoSizeCols()
        fgrid회수처리원인선택.Row = 1
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid회수처리원인선택.DoubleClick
        Dim r As Integer = fgrid회수처리원인선택.Row
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid회수처리원인선택(r, "코드"))
        ReciveValue2 = Convert.ToString(fgrid회수처리원인선택(r, "회수원인"))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid회수처리원인선택_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid회수처리원인선택.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm회수처리원인선택_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
