''' <summary>
''' The program's name, version and description, read from the assembly (My.Application.Info).
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title
        Label2.Text = "Տարբերակ " & My.Application.Info.Version.ToString
        Label3.Text = My.Application.Info.Description
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
