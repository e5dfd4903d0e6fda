Imports System.Data.SqlClient

Partial Public Class vmmanagerADO
    ''' <summary>
    ''' SetDBRecord
    ''' DBRecord를 DBParam으로 변환하여 vmmanagerADO에 저장한다.
    ''' </summary>
    ''' <param name="pRecord"></param>
    ''' <remarks>
    ''' 파라메터 이름을 만들때 '@'를 앞에 붙여주고 DB테이블과 같도록 대문자로 만들어준다.
    ''' 
    ''' </remarks>
    Public Sub SetDBRecord(ByVal pRecord As DBRecord)
        ' A Nothing record sets no parameters.
        If pRecord Is Nothing Then Exit Sub

        Dim key As String
        Dim val As Object
        Dim tKey As String
        For Each elem As KeyValuePair(Of String, Object) In pRecord
            key = elem.Key
            val = elem.Value

            ' A record key "qty" becomes the parameter "@QTY".
            tKey = "@" & key.ToUpper
            SetParam(tKey, val)
        Next
    End Sub


    Public Sub SetParam(ByVal sKey As String, ByVal sVal As Object)
        sKey = sKey.ToUpper

        Dim param As SqlParameter = _SPROC.CreateParameter

        param.ParameterName = sKey
        param.Value = sVal

        ' Each call adds to _SPROC's parameter list, and nothing here clears earlier entries.
        _SPROC.Parameters.Add(param)

    End Sub
End Class
