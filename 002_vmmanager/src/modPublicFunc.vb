Module modPublicFunc

    ''' <summary>
    ''' True only when s(0) has six numeric characters and s(1) two; codes 02 and 03 check further
    ''' fields.
    ''' </summary>
    Public Function ChkMsgFormat(ByVal s As String()) As Boolean
        Dim isOK As Boolean = False

        If s.Count >= 2 Then
            If IsNumeric(s(0)) = True _
                   And Len(s(0)) = 6 _
                   And IsNumeric(s(1)) = True _
                   And Len(s(1)) = 2 Then

                Select Case s(1)
                    Case "02"
                        If s.Count < 3 OrElse Len(s(2)) <> 8 Then Exit Function

                    Case "03"
                        ' Example: 123456, 03, ABCDEFGH, M, 7 passes. And binds tighter than
                        ' OrElse, so the three L/M/S tests act as one.
                        If s.Count < 5 OrElse Len(s(2)) <> 8 OrElse s(3) <> "L" And s(3) <> "M" And s(3) <> "S" OrElse Not IsNumeric(s(4)) Then Exit Function

                End Select
                isOK = True
            End If
        End If

        Return isOK

    End Function

    ''' <summary>
    ''' The value kept in LOGIN_PASS: a 16-character salt, ":", then the SHA-256 of salt and password
    ''' in upper-case hex. A stored value is checked by hashing the typed password with its salt.
    ''' </summary>
    Public Function PasswordHash(ByVal pass As String, Optional ByVal salt As String = Nothing) As String
        If salt Is Nothing Then
            Dim b(7) As Byte
            Security.Cryptography.RandomNumberGenerator.Create().GetBytes(b)
            salt = BitConverter.ToString(b).Replace("-", "")
        End If
        Using sha256 As New Security.Cryptography.SHA256Managed
            Return salt & ":" & BitConverter.ToString(sha256.ComputeHash(Text.Encoding.UTF8.GetBytes(salt & pass))).Replace("-", "")
        End Using
    End Function

End Module
