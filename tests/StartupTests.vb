Imports vmmanager

Public Class StartupTests
    <Fact>
    Public Sub LoginOfTheSeedUserOpensAndAWrongPasswordIsRefused()
        Connect()
        Dim f = Open(New fmLogin)
        CType(f.Controls.Find("txtID", True)(0), TextBox).Text = "user"
        CType(f.Controls.Find("txtPassword", True)(0), TextBox).Text = "0000"
        Click(f, "btnLogin")
        Assert.Contains("Password", LastMessage())
        Assert.False(LoginTryResult)
        CType(f.Controls.Find("txtPassword", True)(0), TextBox).Text = "1111"
        Click(f, "btnLogin")
        Assert.True(LoginTryResult)
    End Sub
End Class
