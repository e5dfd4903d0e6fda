Imports System.Data.SqlClient

''' <summary>
''' Sites that have users without a card (fm사용자카드할당). A pick sets ReciveValue1 = SITE_ID and
''' ReciveValue2 = SITE_NAME; otherwise ReciveValue1 stays "".
''' </summary>
Public Class fm카드미할당사이트선택

    ''' <summary>
    ''' InitReciveValue runs before the query, so the shared ReciveValue fields are reset even when
    ''' the search fails and the form is closed without a pick.
    ''' </summary>
    Private Sub fm카드미할당사이트선택_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitReciveValue()
        Dim tbl As New DataTable("tbl")
        Try
            Dim sql As String = ""
            sql &= "SELECT S.[SITE_ID] AS 현장코드, S.[SITE_NAME] AS 현장명, COUNT(U.[USER_ID]) AS 미할당사용자수 " & vbCrLf
            sql &= "FROM [RF_SITE_INFO] AS S " & vbCrLf
            ' The INNER JOIN drops sites with no users at all, and the LEFT JOIN with the IS NULL
            ' test below keeps only users with no row in RF_CARD_USER_INFO.
            sql &= "INNER JOIN [RF_USER_INFO] AS U ON S.[SITE_ID] = U.[SITE_ID] " & vbCrLf
            sql &= "LEFT JOIN [RF_CARD_USER_INFO] AS C ON U.[USER_ID] = C.[USER_ID] " & vbCrLf
            sql &= "WHERE C.[USER_ID] IS NULL " & vbCrLf
            ' Counting per site: a site with 5 users, 3 of them holding a card row, shows 미할당사용자수
            ' 2; a site whose users all have cards does not appear.
            sql &= "GROUP BY S.[SITE_ID], S.[SITE_NAME] " & vbCrLf
            sql &= "ORDER BY S.[SITE_NAME] " & vbCrLf
            Using da As New SqlDataAdapter(sql, SqlConnectString.ConnectionString)
                da.Fill(tbl)
            End Using
            fgrid카드미할당사이트선택.DataSource = tbl
            GridNumbering(fgrid카드미할당사이트선택)
            ' The code column is only hidden, not removed, so btnSelect_Click can still read it by
            ' name.
            fgrid카드미할당사이트선택.Cols("현장코드").Visible = False
            fgrid카드미할당사이트선택.AutoSizeCols()
            ' Row 0 is the header, so a count of 1 means no results and no data row gets selected.
            If fgrid카드미할당사이트선택.Rows.Count > 1 Then fgrid카드미할당사이트선택.Row = 1
        Catch ex As Exception
            MessageBox.Show("카드 미할당 현장 검색이 실패하였습니다." & vbCrLf & ex.Message, "검색 실패", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click, fgrid카드미할당사이트선택.DoubleClick
        Dim r As Integer = fgrid카드미할당사이트선택.Row
        ' Row 0 is the header row, and a value below 1 also covers the case where nothing is
        ' selected.
        If r < 1 Then Exit Sub
        ReciveValue1 = Convert.ToString(fgrid카드미할당사이트선택(r, "현장코드"))
        ReciveValue2 = Convert.ToString(fgrid카드미할당사이트선택(r, "현장명"))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub fgrid카드미할당사이트선택_KeyDown(sender As Object, e As KeyEventArgs) Handles fgrid카드미할당사이트선택.KeyDown
        ' Marking Enter handled keeps the grid from also acting on the key before the pick is
        ' read.
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnSelect.PerformClick()
    End Sub

    Private Sub fm카드미할당사이트선택_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
