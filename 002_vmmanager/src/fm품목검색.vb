Imports System.Data.SqlClient

''' <summary>
''' Item search (modFindGds, for the slip grids). SendValue1 = part of a 품목명. SendValue2 (the slip's
''' supplier or manager code) has nothing to filter on in [품목]. A pick sets ReciveValue1 = 품목코드,
''' ReciveValue2 = 품목명, ReciveValue4 = 규격 (대형/중형/소형/기타); otherwise ReciveValue1 stays "".
''' </summary>
Public Class fm품목검색

    ''' <summary>
    ''' SendValue1 goes in as a parameter, so quotes in it cannot change the SQL, but % and _ in it
    ''' still act as LIKE wildcards; an empty string matches every non-null name.
    ''' </summary>
    Private Sub fm품목검색_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        Try
            Dim sql As String = ""
            sql &= "SELECT [품목코드], [품목명], " & vbCrLf
            ' Any 규격코드 other than L, M or S, including NULL, is shown as 기타.
            sql &= "CASE [규격코드] WHEN 'L' THEN '대형' WHEN 'M' THEN '중형' WHEN 'S' THEN '소형' ELSE '기타' END AS 규격, " & vbCrLf
            ' 생산상태코드 1 and 2 get labels; any other value, or NULL, becomes 기타.
            sql &= "[구분], CASE [생산상태코드] WHEN 1 THEN '생산중' WHEN 2 THEN '단종' ELSE '기타' END AS 생산상태 " & vbCrLf
            sql &= "FROM [품목] " & vbCrLf
            sql &= "WHERE [품목명] LIKE '%' + @name + '%' " & vbCrLf
            sql &= "ORDER BY [품목명] " & vbCrLf
            Using da As New SqlDataAdapter(sql, SqlConnectString.ConnectionString)
                da.SelectCommand.Parameters.AddWithValue("@name", SendValue1)
                da.Fill(tbl)
            End Using
            fgrid품목검색.DataSource = tbl
            GridNumbering(fgrid품목검색)
            ' The code column stays in the grid's data and is only hidden, so the pick can still
            ' read it.
            fgrid품목검색.Cols("품목코드").Visible = False
            fgrid품목검색.AutoSizeCols()
            ' Row 0 is the header, so only a result with at least one item selects row 1.
            If fgrid품목검색.Rows.Count > 1 Then fgrid품목검색.Row = 1
        Catch ex As Exception
            MessageBox.Show("품목 검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid품목검색.DoubleClick
        Dim r As Integer = fgrid품목검색.Row
        ' Rows below 1 are the header or no selection, so nothing is returned then.
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid품목검색(r, "품목코드"))
        ReciveValue2 = Convert.ToString(fgrid품목검색(r, "품목명"))
        ' ReciveValue4 gets the label, not the code: 규격코드 'M' comes back as 중형.
        ReciveValue4 = Convert.ToString(fgrid품목검색(r, "규격"))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid품목검색_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid품목검색.KeyDown
        ' Enter is marked handled so the grid does not also move the cursor before the pick is
        ' read.
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm품목검색_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
