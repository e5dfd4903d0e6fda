''' <summary>
''' Exception type carrying only a message, passed straight to Exception.
''' </summary>
Public Class DBADOStatementException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
