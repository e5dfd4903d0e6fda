Imports System.Data.SqlClient

''' <summary>
''' Supplier search (fm입고전표). SendValue1 = part of a 매입처명. A pick sets ReciveValue1 = 매입처코드 and
''' ReciveValue2 = 매입처명; otherwise ReciveValue1 stays "".
''' </summary>
Public Class fm매입처검색

    ''' <summary>
    ''' InitReciveValue runs before anything else, so closing without a pick leaves the return
    ''' values empty for the caller.
    ''' </summary>
    Private Sub fm매입처검색_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        Try
            Dim sql As String = ""
            sql &= "SELECT [매입처코드], [매입처명], [매입처담당자명], [일반전화], [휴대전화], [메모] " & vbCrLf
            sql &= "FROM [매입처] " & vbCrLf
            sql &= "WHERE [매입처명] LIKE '%' + @name + '%' " & vbCrLf
            sql &= "ORDER BY [매입처명] " & vbCrLf
            Using da As New SqlDataAdapter(sql, SqlConnectString.ConnectionString)
                ' The text goes in as a parameter and is wrapped in % on the server, so an empty
                ' SendValue1 matches every supplier whose name is not NULL.
                da.SelectCommand.Parameters.AddWithValue("@name", SendValue1)
                da.Fill(tbl)
            End Using
            fgrid매입처검색.DataSource = tbl
            GridNumbering(fgrid매입처검색)
            ' The code column stays in the table because btnSelect_Click reads it, but it is
            ' hidden from view.
            fgrid매입처검색.Cols("매입처코드").Visible = False
            fgrid매입처검색.AutoSizeCols()
            ' Row 0 is the header, so a count above 1 means there is at least one result, and row
            ' 1 is preselected so Enter can pick it at once.
            If fgrid매입처검색.Rows.Count > 1 Then fgrid매입처검색.Row = 1
        Catch ex As Exception
            MessageBox.Show("매입처 검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid매입처검색.DoubleClick
        Dim r As Integer = fgrid매입처검색.Row
        ' A row below 1 means no data row is selected, so nothing is returned and the dialog stays
        ' open.
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid매입처검색(r, "매입처코드"))
        ReciveValue2 = Convert.ToString(fgrid매입처검색(r, "매입처명"))
        ' Setting DialogResult closes the modal form and returns OK to ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid매입처검색_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid매입처검색.KeyDown
        ' Enter does the same as the select button, and Handled keeps the grid from also acting on
        ' the key.
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm매입처검색_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
