''' <summary>
''' Modal About dialog with the program's title, version and copyright. OK closes it.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " + My.Application.Info.Title
        InfoLabel.Text = My.Application.Info.Title + vbNewLine + "Version " + My.Application.Info.Version.ToString() _
                         + vbNewLine + My.Application.Info.Copyright
    End Sub
End Class
