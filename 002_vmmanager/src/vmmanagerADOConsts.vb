' Numeric constants mirroring ADO enumeration values: cursor location, execute and connect
' options, command types, data types and parameter directions. Each value counts only within its
' own group, so the same numbers repeat across groups, and the &H option values are bit flags
' combined with Or.
Partial Public Class vmmanagerADO
    ''' <summary>
    ''' RecordSet Type for ADO
    ''' </summary>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Public Const adClientSide = 3
    ''' <summary>
    ''' Both this and adAsyncExecute are 16; one is a connect option, the other an execute option.
    ''' </summary>
    Public Const adAsyncConnect = &H10
    Public Const adAsyncExecute = &H10
    Public Const adAsyncFetch = &H20
    Public Const adAsyncFetchNonBlocking = &H40
    Public Const adBoolean = 11
    Public Const adBSTR = 8
    ''' <summary>
    ''' adCmdText Or adExecuteNoRecords = 1 Or 128 = 129, which equals adChar, so values from
    ''' different groups must not be mixed.
    ''' </summary>
    Public Const adExecuteNoRecords = &H80
    Public Const adBigInt = 20
    Public Const adBinary = 128
    ''' <summary>
    ''' Modifier Or'd with a type code: adByRef Or adInteger = 16384 + 3 = 16387.
    ''' </summary>
    Public Const adByRef = &H4000
    Public Const adChar = 129
    Public Const adCmdText = 1
    Public Const adCmdTable = 2
    Public Const adCmdStoredProc = 4
    Public Const adCmdUnknown = 8
    Public Const adCmdTableDirect = 512
    Public Const adCurrency = 6
    Public Const adDate = 7
    Public Const adDBDate = 133
    Public Const adDBTime = 134
    Public Const adDBTimeStamp = 135
    Public Const adDecimal = 14
    Public Const adDouble = 5
    Public Const adEmpty = 0
    Public Const adError = 10
    Public Const adFileTime = 64
    Public Const adGUID = 72
    Public Const adIDispatch = 9
    Public Const adInteger = 3
    Public Const adIUnknown = 13
    Public Const adLongVarBinary = 205
    Public Const adLongVarChar = 201
    Public Const adLongVarWChar = 203
    Public Const adNumeric = 131
    Public Const adParamInput = &H1
    Public Const adParamOutput = &H2
    Public Const adParamInputOutput = &H3
    Public Const adParamReturnValue = &H4
    Public Const adSingle = 4
    Public Const adSmallInt = 2
    Public Const adTinyInt = 16
    Public Const adUnsignedBigInt = 21
    Public Const adUnsignedInt = 19
    Public Const adUnsignedSmallInt = 18
    Public Const adUnsignedTinyInt = 17
    Public Const adUserDefined = 132
    Public Const adVariant = 12
    Public Const adVarBinary = 204
    Public Const adVarChar = 200
    Public Const adVarWChar = 202
    Public Const adWChar = 130
End Class
