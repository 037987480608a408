''' <summary>
''' Shows and saves the community name, stored in the Cackagir table and kept in pHamaynqAnun.
''' </summary>
Public Class HamaynqInfo

    Private Sub HamaynqInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CDU As ClassDataUtil = New ClassDataUtil
        ' The stored name is read again each time the form opens, so pHamaynqAnun and the box
        ' match the table.
        pHamaynqAnun = CDU.VeradarcruArgeqn("SELECT HamaynqAnun FROM Cackagir", "HamaynqAnun")
        TextBox1.Text = pHamaynqAnun
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim objConn As New OleDb.OleDbConnection(connectionString)
        ' With no WHERE this sets the name on every row of Cackagir, the same table that holds the
        ' password.
        Dim objCommand As New OleDb.OleDbCommand("UPDATE [Cackagir] SET [HamaynqAnun] = @HamaynqAnun", objConn)
        objCommand.Parameters.Add("@HamaynqAnun", OleDb.OleDbType.VarWChar).Value = TextBox1.Text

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

        ' On an error (-1) or a table with no rows (0), pHamaynqAnun keeps its old value and the
        ' form stays open.
        If mEkAnal > 0 Then
            pHamaynqAnun = TextBox1.Text
            Me.Close()
        End If
    End Sub
End Class
