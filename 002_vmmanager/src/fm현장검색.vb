Imports System.Data.SqlClient

''' <summary>
''' Site search (fm장비등록관리, fm사용자등록관리, fm사용자등록및카드할당개별); lists all sites. A pick sets
''' ReciveValue1 = SITE_ID and ReciveValue2 = SITE_NAME; otherwise ReciveValue1 stays "".
''' </summary>
Public Class fm현장검색

    ''' <summary>
    ''' InitReciveValue runs first, so a failed query or a close without a pick leaves the reset
    ''' values in place.
    ''' </summary>
    Private Sub fm현장검색_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        Try
            Dim sql As String = ""
            ' Every site is listed with no filter, sorted by name, under Korean column names that
            ' the rest of the form reads.
            sql &= "SELECT [SITE_ID] AS 현장코드, [SITE_NAME] AS 현장명, [SITE_ADDRESS] AS 현장주소, " & vbCrLf
            sql &= "[SITE_TEL] AS 현장전화, [SITE_MEMO] AS 현장메모 " & vbCrLf
            sql &= "FROM [RF_SITE_INFO] " & vbCrLf
            sql &= "ORDER BY [SITE_NAME] " & vbCrLf
            Using da As New SqlDataAdapter(sql, SqlConnectString.ConnectionString)
                da.Fill(tbl)
            End Using
            fgrid현장검색.DataSource = tbl
            GridNumbering(fgrid현장검색)
            ' The code is hidden rather than removed so that btnSelect_Click can still read it.
            fgrid현장검색.Cols("현장코드").Visible = False
            fgrid현장검색.AutoSizeCols()
            ' Row 0 is the header, so with no sites the grid keeps no selected data row.
            If fgrid현장검색.Rows.Count > 1 Then fgrid현장검색.Row = 1
        Catch ex As Exception
            MessageBox.Show("현장 검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid현장검색.DoubleClick
        Dim r As Integer = fgrid현장검색.Row
        ' Below 1 means the header row or no selection, and then nothing is returned.
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid현장검색(r, "현장코드"))
        ReciveValue2 = Convert.ToString(fgrid현장검색(r, "현장명"))
        ' Setting DialogResult closes the dialog and returns OK to the caller's ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid현장검색_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid현장검색.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm현장검색_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
