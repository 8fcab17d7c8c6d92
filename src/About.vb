''' <summary>
''' Fills its two labels with the application's title and version when loaded, and closes when OK is
''' clicked.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Program's title and version
        Me.lTitle.Text = My.Application.Info.Title
        Me.lVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOK.Click
        Me.Close()
    End Sub
End Class
