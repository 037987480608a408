''' <summary>
''' Message form that centers Lab_SMS horizontally on load and closes when Button1 is clicked.
''' </summary>
Public Class FormHaxordagrutyun

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FormHaxordagrutyun_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lab_SMS.Left = CInt((Me.Width - Lab_SMS.Width) / 2)
    End Sub
End Class
