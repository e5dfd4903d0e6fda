' Stand-in for ComponentOne C1Report: modGlobalVal only declares a shared instance; nothing calls into it.
Namespace C1.C1Report
    Public Class C1Report
    End Class
End Namespace
