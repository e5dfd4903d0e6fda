''' <summary>
''' Control setters callable from any thread (df in modPublicVar). A control whose handle is not
''' made yet is set directly; any failure is swallowed, since callers use these inside Catch blocks.
''' </summary>
Public Class clsDelegateFunc

    Public Sub dListbox_add(lst As ListBox, s As String)
        Try
            If lst.InvokeRequired Then
                lst.Invoke(New Action(Of ListBox, String)(AddressOf dListbox_add), lst, s)
                Exit Sub
            End If
            lst.Items.Add(s)
            lst.SelectedIndex = lst.Items.Count - 1
        Catch ex As Exception
        End Try
    End Sub

    Public Sub dLabel_text(lbl As Label, s As String)
        Try
            If lbl.InvokeRequired Then
                lbl.Invoke(New Action(Of Label, String)(AddressOf dLabel_text), lbl, s)
                Exit Sub
            End If
            lbl.Text = s
            lbl.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub dGrid_celltext(grd As C1.Win.C1FlexGrid.C1FlexGrid, row As Integer, colName As String, value As String)
        Try
            If grd.InvokeRequired Then
                grd.Invoke(New Action(Of C1.Win.C1FlexGrid.C1FlexGrid, Integer, String, String)(AddressOf dGrid_celltext), grd, row, colName, value)
                Exit Sub
            End If
            grd(row, colName) = value
        Catch ex As Exception
        End Try
    End Sub

End Class
