Module modFindGds
    Public Sub mFindGdsValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs, ByRef vGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal StartEditValue As String, ByVal vClientCode As String)
        Dim vItemName As String = ""
        Dim Strings() As String
        Dim LastWordIndex As Integer
        Dim NextItem As String = ""

        ' Whitespace-only input below row 1 repeats the row above, whose name becomes NextItem; at
        ' row 1 or above the edit is cleared and cancelled.
        If vGrid.Editor.Text.Length >= 1 And vGrid.Editor.Text.Trim = "" Then
            If e.Row > 1 Then
                NextItem = vGrid(e.Row - 1, "품목명")    '입력한 행이 첫행이 아니고 지지우면 윗행의 품명값이 nextitem에 입력됨
            Else
                NextItem = ""
                vGrid.Editor.Text = ""
                e.Cancel = True
                Exit Sub
            End If
        End If

        vItemName = vGrid.Editor.Text.Trim

        If StartEditValue = vItemName And NextItem = "" Then Exit Sub  '값을 변화시키지 않았다면 패스함
        ' Only the 품목명 column opens the search.
        If e.Col <> vGrid.Cols("품목명").Index Then Exit Sub

        ' A blank name with no carry-over resets and renumbers rows without searching.
        If vItemName = "" And NextItem = "" Then  '공백보내고(편집가능성 있음) 다음행도 없으면 행초기화
            Call modGlobalFunction.InitSlipGridRow(vGrid, e.Row)
            Call modGlobalFunction.GridNumbering(vGrid)
            Exit Sub  'fm품목검색창은 열지마라
        ElseIf NextItem <> "" Then  'nextitem이 생성된것은 입력행이 첫행이 아니면서 지지울경우(지우고 공백처리) 윗행의 품명값을 받아오므로
            Strings = Split(NextItem, " ")
            ' UBound is word count minus one; repeated or leading spaces yield empty words that
            ' still count.
            LastWordIndex = UBound(Strings)     '배열의 깊이 0~2 = 단어1개~3개
            ' E.g. "ABCDE" gives "ABC", and "ABCD" gives "AB".
            If LastWordIndex = 0 Or LastWordIndex = 1 Then   '입력한 문자가 1~2개 단어일 경우
                If Len(Strings(0)) < 3 Then    '첫번째 단어길이 2자 이하면
                    SendValue1 = Strings(0)    '첫번째 단어만 검색
                ElseIf Len(Strings(0)) < 5 Then   '첫번째 단어길이 3~4자면
                    SendValue1 = Left(Strings(0), 2)  '첫번째 단어 앞에서2자만 검색
                ElseIf Len(Strings(0)) >= 5 Then  '첫번째 단어 길이 5자 이상이면
                    SendValue1 = Left(Strings(0), 3)  '첫번째 단어 앞에서3자만 검색
                End If
            ElseIf LastWordIndex = 2 Then   '입력한 문자가 3개 단어일 경우
                SendValue1 = Strings(0)
                If Len(Strings(1)) < 3 Then    '2번째 단어 길이 2자 이하면
                    SendValue1 = SendValue1 & " " & Strings(1)    '첫번째 2번째 단어 다검색
                ElseIf Len(Strings(1)) >= 3 Then   '2번째 단어 길이 3자 이상이면
                    SendValue1 = SendValue1 & " " & Left(Strings(1), 1)  '첫번째 단어 다 , 2번째 단어 앞에서1자만 검색
                End If
            ElseIf LastWordIndex > 2 Then   '입력한 문자가 4개 이상 단어일 경우
                SendValue1 = Strings(0)
                SendValue1 = SendValue1 & " " & Strings(1)
                If Len(Strings(2)) < 3 Then    '3번째 단어 길이 2자 이하면
                    SendValue1 = SendValue1 & " " & Strings(2)    '첫번째~3번째 단어 다검색
                ElseIf Len(Strings(2)) >= 3 Then   '3번째 단어 길이 3자 이상이면
                    SendValue1 = SendValue1 & " " & Left(Strings(2), 1)  '첫번째 2번째 단어 다 , 3번째 단어 앞에서1자만 검색
                End If
            End If
            SendValue2 = vClientCode.Trim  '거래처코드2로 검색
        Else
            SendValue1 = vItemName
            SendValue2 = vClientCode.Trim
        End If

        ' Every path reaching here has set both SendValue1 and SendValue2 first.
        fm품목검색.ShowDialog()
    End Sub


End Module
