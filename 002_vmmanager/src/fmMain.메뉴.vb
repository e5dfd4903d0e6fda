' Wires the main form's menus, buttons and value pickers to their actions, and rebuilds grid total
' rows whenever a grid is sorted or filtered. Menu items open other forms as modal dialogs. Export
' buttons check that a grid has rows, then pass it to ExportXLS with a file name built from the
' current date or the picker range. Picker changes reload the matching grid. Option Compare Text
' makes the InStr column-name tests below ignore case.
Option Compare Text
Imports C1.Win.C1FlexGrid

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.

#Region " Functions & Sub Routine "
    ''' <summary>
    ''' Adds Sum total rows captioned 소계 to the stock grid, then freezes and renumbers rows
    ''' according to where the totals sit. TotPosAbove picks whether the total row goes above or
    ''' below the data. Each caller in this document passes False, so totals go below and no rows
    ''' stay frozen. A group-on column of -1 at level 0 totals the whole grid rather than each
    ''' group.
    ''' </summary>
    Private Sub SubTotalCalc품목재고현황(ByRef grdResult As C1.Win.C1FlexGrid.C1FlexGrid, ByVal TotPosAbove As Boolean)
        '        FlexGrid 에 Subtotal 행을 삽입한다.
        If TotPosAbove Then
            '        Subtotal 행을 상단에 위치시킨다.
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.AboveData
        Else
            '        Subtotal 행을 하단에 위치시킨다.
            grdResult.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        End If

        '        Column 별로 Total 를 구한다.
        For Each Coll As C1.Win.C1FlexGrid.Column In grdResult.Cols
            ' An exception from one column is swallowed here, so the loop moves on and still
            ' totals the remaining columns.
            Try
                ' Matching is by substring, so a column only needs to contain one of these
                ' fragments. For example, a column named 금월지급_전체 matches both the first line's
                ' 금월지급_전체 test and the bare 금월지급 test. It still gets one Subtotal call, because
                ' OrElse stops at the first hit.
                If InStr(Coll.Name, "시작재고_전체") <> 0 OrElse InStr(Coll.Name, "금월입고_전체") <> 0 OrElse InStr(Coll.Name, "금월지급_전체") <> 0 OrElse InStr(Coll.Name, "전체현재고") <> 0 OrElse
                    InStr(Coll.Name, "시작재고_사무실") <> 0 OrElse InStr(Coll.Name, "금월입고_사무실") <> 0 OrElse InStr(Coll.Name, "사무실재고") <> 0 OrElse
                    InStr(Coll.Name, "시작재고_직원") <> 0 OrElse InStr(Coll.Name, "금월직원출고") <> 0 OrElse InStr(Coll.Name, "금월지급") <> 0 OrElse InStr(Coll.Name, "직원재고") <> 0 Then
                    ' Level 0 with group column -1 produces one grand total row over all data
                    ' rows. The sum goes in this column's cell and the row is captioned 소계.
                    grdResult.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, Coll.Index, "소계")
                End If
            Catch ex As Exception

            End Try
        Next

        '       Scroll 시 Subtotal 행이 사라지지 않도록 고정시킨다.
        If TotPosAbove Then
            ' One frozen row keeps the total row, which now sits above the data, in view while the
            ' grid scrolls.
            grdResult.Rows.Frozen = 1
        Else
            ' With totals below the data there is nothing to pin, so the frozen count is reset to
            ' zero.
            grdResult.Rows.Frozen = 0
        End If

        ' SubtotalPosition was just set from TotPosAbove, so this branch follows the same choice.
        ' GridNumbering2 gets 2 when the total row is above the data and 1 otherwise.
        If grdResult.SubtotalPosition = SubtotalPositionEnum.AboveData Then
            GridNumbering2(grdResult, 2)
        Else
            GridNumbering2(grdResult, 1)
        End If
    End Sub

#End Region 'Function & Sub Routine

#Region " Navigation & Search Action "
    ''' <summary>
    ''' Sorting or filtering rearranges or hides data rows. Totals are recomputed after each one so
    ''' they match the rows now shown, with False placing them below the data.
    ''' </summary>
    Private Sub fgrid사용자별품목지급집계_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid사용자별품목지급집계.AfterSort
        GlobalSubTotalCalc(fgrid사용자별품목지급집계, False)
    End Sub

    Private Sub fgrid사용자별품목지급집계_AfterFilter(sender As Object, e As EventArgs) Handles fgrid사용자별품목지급집계.AfterFilter
        GlobalSubTotalCalc(fgrid사용자별품목지급집계, False)
    End Sub

    Private Sub fgrid장비별품목지급집계_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid장비별품목지급집계.AfterSort
        GlobalSubTotalCalc(fgrid장비별품목지급집계, False)
    End Sub

    Private Sub fgrid장비별품목지급집계_AfterFilter(sender As Object, e As EventArgs) Handles fgrid장비별품목지급집계.AfterFilter
        GlobalSubTotalCalc(fgrid장비별품목지급집계, False)
    End Sub

    ''' <summary>
    ''' The stock grid uses its own routine above rather than GlobalSubTotalCalc. It is rerun after
    ''' every sort and filter, like the other grids.
    ''' </summary>
    Private Sub fgrid품목재고현황_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid품목재고현황.AfterSort
        SubTotalCalc품목재고현황(fgrid품목재고현황, False)
    End Sub

    Private Sub fgrid품목재고현황_AfterFilter(sender As Object, e As EventArgs) Handles fgrid품목재고현황.AfterFilter
        SubTotalCalc품목재고현황(fgrid품목재고현황, False)
    End Sub

    Private Sub fgrid현장정보_AfterFilter(sender As Object, e As EventArgs) Handles fgrid현장정보.AfterFilter
        GlobalSubTotalCalc(fgrid현장정보, False)
    End Sub

    Private Sub fgrid현장정보_AfterSort(sender As Object, e As SortColEventArgs) Handles fgrid현장정보.AfterSort
        GlobalSubTotalCalc(fgrid현장정보, False)
    End Sub
#End Region  ' Navigation & Search Action 

#Region " System Menu & Program Action "
    ''' <summary>
    ''' Each menu handler opens a form modally. ShowDialog blocks this form until the dialog closes.
    ''' </summary>
    Private Sub 현장등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 현장등록관리ToolStripMenuItem.Click
        fm현장등록관리.ShowDialog()
    End Sub

    Private Sub VM업데이트정보ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VM업데이트정보ToolStripMenuItem.Click
        fmUpdateHistory.ShowDialog()
    End Sub

    Private Sub 장비관리자등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 장비관리자등록관리ToolStripMenuItem.Click
        fm장비관리자등록관리.ShowDialog()
    End Sub

    Private Sub 장비등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 장비등록관리ToolStripMenuItem.Click
        fm장비등록관리.ShowDialog()
    End Sub

    Private Sub btnExportXls현장정보_Click(sender As Object, e As EventArgs) Handles btnExportXls현장정보.Click
        ' A count of 1 or less means the grid has nothing beyond its first row. The user is then
        ' told to refresh or query first, and no file is written.
        If fgrid현장정보.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The file name is the grid title plus today's date formatted yyyy-MM-dd.
            ExportXLS(Me, fgrid현장정보, "현장정보_" & Format(Now, "yyyy-MM-dd"))
        End If
    End Sub

    Private Sub btnExportXls장비별품목지급집계_Click(sender As Object, e As EventArgs) Handles btnExportXls장비별품목지급집계.Click
        If fgrid장비별품목지급집계.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Strings.Left keeps the first 10 characters of each range end. The name therefore
            ' reads title(start~end), for example title(yyyy-MM-dd~yyyy-MM-dd) when the values
            ' begin with a date in that form.
            ExportXLS(Me, fgrid장비별품목지급집계, "장비별품목지급집계(" & Strings.Left(vdt장비별품목지급집계.DateFirst, 10) & "~" & Strings.Left(vdt장비별품목지급집계.DateLast, 10) & ")")
        End If
    End Sub

    Private Sub btnExportXls사용자별품목지급집계_Click(sender As Object, e As EventArgs) Handles btnExportXls사용자별품목지급집계.Click
        If fgrid사용자별품목지급집계.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ExportXLS(Me, fgrid사용자별품목지급집계, "사용자별품목지급집계(" & Strings.Left(vdt사용자별품목지급집계.DateFirst, 10) & "~" & Strings.Left(vdt사용자별품목지급집계.DateLast, 10) & ")")
        End If
    End Sub

    Private Sub btn보유카드발급현황_Click(sender As Object, e As EventArgs) Handles btn보유카드발급현황.Click
        If fgrid보유카드발급현황.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Unlike the 현장정보 export, this name ends with an underscore after the date.
            ExportXLS(Me, fgrid보유카드발급현황, "보유카드발급현황_" & Format(Now, "yyyy-MM-dd") & "_")
        End If
    End Sub

    Private Sub btn품목재고현황_Click(sender As Object, e As EventArgs) Handles btn품목재고현황.Click
        If fgrid품목재고현황.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The file name carries the month picker's YearMonth value, so it matches the month
            ' the stock grid was built for.
            ExportXLS(Me, fgrid품목재고현황, "품목재고현황(" & ym품목재고현황.YearMonth & ")")
        End If
    End Sub

    Private Sub 비밀번호변경ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 비밀번호변경ToolStripMenuItem.Click
        fmChangePassword.ShowDialog()
    End Sub

    Private Sub 매입처등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 매입처등록관리ToolStripMenuItem.Click
        fm매입처등록관리.ShowDialog()
    End Sub

    Private Sub 품목등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 품목등록관리ToolStripMenuItem.Click
        fm품목등록관리.ShowDialog()
    End Sub

    Private Sub 기초재고등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 기초재고등록관리ToolStripMenuItem.Click
        fm기초재고등록관리.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing the month rebuilds the stock grid for the new month. The date range pickers below
    ''' do the same for their grids.
    ''' </summary>
    Private Sub ym품목재고현황_ChangedValue() Handles ym품목재고현황.ChangedValue
        InitGrid품목재고현황()
    End Sub

    Private Sub vdt사용자별품목지급집계_ChangedValue() Handles vdt사용자별품목지급집계.ChangedValue
        InitGrid사용자별품목지급집계()
    End Sub

    Private Sub vdt장비별품목지급집계_ChangedValue() Handles vdt장비별품목지급집계.ChangedValue
        InitGrid장비별품목지급집계()
    End Sub

    Private Sub 재고마감ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 재고마감ToolStripMenuItem.Click
        fm재고마감.ShowDialog()
    End Sub

    Private Sub 입고전표ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 입고전표ToolStripMenuItem.Click
        fm입고전표.ShowDialog()
    End Sub

    Private Sub 출고전표ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 출고전표ToolStripMenuItem.Click
        fm출고전표.ShowDialog()
    End Sub

    Private Sub 시스템사용자등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 시스템사용자등록관리ToolStripMenuItem.Click
        fm시스템사용자등록관리.ShowDialog()
    End Sub

    Private Sub 설정ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 설정ToolStripMenuItem1.Click
        fm설정.ShowDialog()
    End Sub

    Private Sub btnRefresh사용자별카드발급현황_Click(sender As Object, e As EventArgs) Handles btnRefresh사용자별카드발급현황.Click
        ' Fill reloads the table from the database first. Numbering and column sizing come after
        ' it, so they apply to the freshly loaded rows.
        Me.사용자별카드발급현황리스트TableAdapter.Fill(Me.CARDDB_999DataSet.사용자별카드발급현황리스트)
        GridNumbering(fgrid사용자별카드발급현황)
        fgrid사용자별카드발급현황.AutoSizeCols()
    End Sub

    Private Sub btn사용자별카드발급현황_Click(sender As Object, e As EventArgs) Handles btn사용자별카드발급현황.Click
        If fgrid사용자별카드발급현황.Rows.Count <= 1 Then
            MessageBox.Show("내려받을 정보가 없습니다." & vbCrLf & "새로고침이나 집계,조회후 다시 진행하세요.", "내려받기 오류", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ExportXLS(Me, fgrid사용자별카드발급현황, "사용자별카드발급현황_" & Format(Now, "yyyy-MM-dd") & "_")
        End If
    End Sub

    Private Sub 로그오프ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 로그오프ToolStripMenuItem.Click
        ' Shell starts the launcher from REGKEY_APPPATH and returns without waiting for it. This
        ' form is then disposed, ending the current session's main window.
        Shell(REGKEY_APPPATH & "\SeldarioLauncher.exe", AppWinStyle.NormalFocus)
        Me.Dispose()
    End Sub

#End Region 'System Menu & Program Action

#Region " 비즈니스 로직 & Action "
    ''' <summary>
    ''' This region also just opens a modal dialog per menu item. The business work happens inside
    ''' those forms.
    ''' </summary>
    Private Sub 사용자지급종료일지정ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles 사용자지급종료일지정ToolStripMenuItem17.Click
        fm사용자지급종료일지정.ShowDialog()
    End Sub

    Private Sub 카드등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 카드등록관리ToolStripMenuItem.Click
        fm카드등록관리.ShowDialog()
    End Sub

    Private Sub 카드번호생성ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 카드번호생성ToolStripMenuItem.Click
        fm카드번호생성.ShowDialog()
    End Sub

    Private Sub 사용자등록관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 사용자등록관리ToolStripMenuItem.Click
        fm사용자등록관리.ShowDialog()
    End Sub

    Private Sub 사용자카드할당ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 사용자카드할당ToolStripMenuItem.Click
        fm사용자카드할당.ShowDialog()
    End Sub

    Private Sub 사용자등록및카드할당개별ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 사용자등록및카드할당개별ToolStripMenuItem.Click
        fm사용자등록및카드할당개별.ShowDialog()
    End Sub
#End Region  ' 비즈니스 로직 & Action

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, when disposing is True.
            ' They are skipped when components was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
