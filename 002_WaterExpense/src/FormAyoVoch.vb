''' <summary>
''' Yes/no prompt: Button1 stores True and Button2 stores False in the shared popAyoVoch flag, then
''' each closes the form.
''' </summary>
Public Class FormAyoVoch
    Private Sub FormAyoVoch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centers the label horizontally, e.g. form width 400 and label width 100 give Left 150.
        Lab_MMS.Left = CInt((Me.Width - Lab_MMS.Width) / 2)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        popAyoVoch = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        popAyoVoch = False
        Me.Close()
    End Sub
End Class
