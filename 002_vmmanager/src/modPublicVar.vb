''' <summary>
''' Holds the shared "*" and "#" constants and one shared clsDelegateFunc instance.
''' </summary>
Module modPublicVar

    Public Const headMark As String = "*"
    Public Const tailMark As String = "#"

    Public df As New clsDelegateFunc

End Module
