''' <summary>
''' Fills the caption, title and version labels from the application's assembly information when the
''' box loads, and closes it on OK.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " + My.Application.Info.Title
        TitleLabel.Text = My.Application.Info.Title
        VersionLabel.Text = "Version " + My.Application.Info.Version.ToString()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
