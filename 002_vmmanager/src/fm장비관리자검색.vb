Imports System.Data.SqlClient

''' <summary>
''' Field manager search (fm출고전표, fm현장등록관리). SendValue1 = part of a name, "" for all. A pick sets
''' ReciveValue1 = EMP_ID and ReciveValue2 = EMP_NAME; otherwise ReciveValue1 stays "".
''' </summary>
Public Class fm장비관리자검색

    Private Sub fm장비관리자검색_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Resetting the return values before the search means a pick from an earlier search does
        ' not carry over when this dialog closes without one.
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        Try
            Dim sql As String = ""
            sql &= "SELECT [EMP_ID] AS 장비관리자코드, [EMP_NAME] AS 장비관리자명, [EMP_TEL] AS 전화, " & vbCrLf
            ' Any status other than 1 or 2 leaves 근무상태 NULL.
            sql &= "CASE [EMP_STATUS] WHEN 1 THEN '근무중' WHEN 2 THEN '퇴사' END AS 근무상태 " & vbCrLf
            sql &= "FROM [RF_EMP_INFO_FIELD] " & vbCrLf
            sql &= "WHERE [EMP_NAME] LIKE '%' + @name + '%' " & vbCrLf
            sql &= "ORDER BY [EMP_NAME] " & vbCrLf
            Using da As New SqlDataAdapter(sql, SqlConnectString.ConnectionString)
                ' The name is passed as a parameter, but % or _ typed in it still act as LIKE
                ' wildcards.
                da.SelectCommand.Parameters.AddWithValue("@name", SendValue1)
                da.Fill(tbl)
            End Using
            fgrid장비관리자검색.DataSource = tbl
            GridNumbering(fgrid장비관리자검색)
            ' The code column is hidden but stays in the grid, because the pick handler reads it
            ' by name.
            fgrid장비관리자검색.Cols("장비관리자코드").Visible = False
            fgrid장비관리자검색.AutoSizeCols()
            ' Row 0 is the header, so selecting row 1 lets Enter or the button pick the first
            ' match straight away.
            If fgrid장비관리자검색.Rows.Count > 1 Then fgrid장비관리자검색.Row = 1
        Catch ex As Exception
            MessageBox.Show("장비관리자 검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid장비관리자검색.DoubleClick
        Dim r As Integer = fgrid장비관리자검색.Row
        ' A row below 1 means the header or no selection, so nothing is set and the dialog stays
        ' open.
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid장비관리자검색(r, "장비관리자코드"))
        ReciveValue2 = Convert.ToString(fgrid장비관리자검색(r, "장비관리자명"))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid장비관리자검색_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid장비관리자검색.KeyDown
        ' Marking the key as handled keeps the grid from acting on Enter itself, so Enter only
        ' makes the pick.
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm장비관리자검색_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
