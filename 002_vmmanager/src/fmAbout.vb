''' <summary>
''' Shows the trimmed program name and version on load; clicking the exit button or the picture
''' cancels and disposes the dialog.
''' </summary>
Public Class fmAbout

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click, PictureBox1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()

    End Sub

    Private Sub fmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblProgtitle.Text = Trim(GetProgramName)
        lblProgVer.Text = Trim(GetProgramVersion)

    End Sub

End Class
