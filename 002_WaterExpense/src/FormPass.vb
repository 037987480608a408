''' <summary>
''' Changes the login password: the old one must match the stored one and the new one must be
''' typed the same twice; otherwise a message says which is wrong and nothing is saved.
''' </summary>
Public Class FormPass

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Haxordagrutyun As New FormHaxordagrutyun

        If Not FormLogin.CackagirHamapatasxan(TextBox1.Text) Then
            Haxordagrutyun.Lab_SMS.Text = "Հին ծածկագիրը սխալ է:"
            Haxordagrutyun.ShowDialog()
            Exit Sub
        End If
        If TextBox2.Text <> TextBox3.Text Then
            Haxordagrutyun.Lab_SMS.Text = "Նոր ծածկագրերը չեն համընկնում:"
            Haxordagrutyun.ShowDialog()
            Exit Sub
        End If

        Dim objConn As New OleDb.OleDbConnection(connectionString)
        Dim objCommand As New OleDb.OleDbCommand("UPDATE [Cackagir] SET [Cackagir] = @Cackagir", objConn)
        objCommand.Parameters.Add("@Cackagir", OleDb.OleDbType.VarWChar).Value = TextBox2.Text

        Dim mEkAnal As Integer
        Try
            objConn.Open()
            mEkAnal = objCommand.ExecuteNonQuery
        Catch myErr As Exception
            mEkAnal = -1
            MsgBox(myErr.Message)
        Finally
            objConn.Close()
        End Try

        If mEkAnal > 0 Then
            Haxordagrutyun.Lab_SMS.Text = "Ծածկագիրը փոխված է:"
            Haxordagrutyun.ShowDialog()
            Me.Close()
        End If
    End Sub
End Class
