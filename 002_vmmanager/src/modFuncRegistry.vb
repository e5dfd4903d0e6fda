Imports Microsoft.Win32

Module modFuncRegistry
    ''' <summary>
    ''' Reads a value under HKEY_CURRENT_USER\rKey1\rKey2. When the key exists but the value does
    ''' not, dVal is written there as the stored default.
    ''' </summary>
    Public Function Reg_Get_Value(rKey1 As String, rKey2 As String, sVal As String, dVal As String) As String

        Try
            ' If either key is missing, OpenSubKey returns Nothing and the next call throws.
            ' Control then goes to the Catch, which returns dVal without creating the key.
            Dim ParentKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(rKey1)
            Dim RegKey As Microsoft.Win32.RegistryKey = ParentKey.OpenSubKey(rKey2)
            Dim StoredValue As String = RegKey.GetValue(sVal, Nothing)
            RegKey.Close()
            ParentKey.Close()
            If IsNothing(StoredValue) Then
                Reg_Set_Value(rKey1, rKey2, sVal, dVal)
                Return Registry.CurrentUser.GetValue(rKey1 & "\" & rKey2 & "\" & sVal, dVal)
            Else
                Return StoredValue
            End If
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "레지스트리 오류 / 사용함수:Reg_Get_Value")
            Return dVal
        End Try
    End Function
    ''' <summary>
    ''' Registry에 설정값 입력
    ''' </summary>
    ''' <param name="rKey1">상위 키</param>
    ''' <param name="rKey2">하위 키</param>
    ''' <param name="sVal">값 이름</param>
    ''' <param name="dVal">저장할 값</param>
    Public Sub Reg_Set_Value(rKey1 As String, rKey2 As String, sVal As String, dVal As String)
        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens existing keys and creates missing ones, so this works on a first
            ' run.
            Dim ParentKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey(rKey1)
            RegKey = ParentKey.CreateSubKey(rKey2)
            ParentKey.Close()
            Try
                RegKey.SetValue(sVal, dVal)
            Finally
                RegKey.Close()
            End Try
        Catch ex As Exception
            df.dListbox_add(fmMain.lstErrLog, "레지스트리 오류 / 사용함수:Reg_Set_Value")
        End Try
    End Sub
End Module
