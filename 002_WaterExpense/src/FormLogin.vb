''' <summary>
''' The program's login. Main opens FormMain only when this dialog ends with DialogResult.OK: the
''' typed password must match the one stored in the Cackagir table. Three wrong tries, or Ելք,
''' end the dialog without OK.
''' </summary>
Public Class FormLogin

    Private Sub FormLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each login dialog starts with three tries.
        pCackagriStugum = 0
        TextBox1.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CackagirHamapatasxan(TextBox1.Text) Then
            Me.DialogResult = DialogResult.OK
            Exit Sub
        End If

        pCackagriStugum = pCackagriStugum + 1
        Dim Haxordagrutyun As New FormHaxordagrutyun
        Haxordagrutyun.Lab_SMS.Text = "Ծածկագիրը սխալ է:"
        Haxordagrutyun.ShowDialog()

        ' The third wrong password ends the dialog without OK, and so the program.
        If pCackagriStugum >= 3 Then
            Me.Close()
            Exit Sub
        End If
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    'Ստուգում է, արդյոք pCackagir-ը համընկնում է տվյալների բազայում պահված ծածկագրին
    ' The comparison is made in the database, so a failed read counts as a wrong password.
    ' FormPass uses it for the old password.
    Public Shared Function CackagirHamapatasxan(ByVal pCackagir As String) As Boolean
        Dim objConn As New OleDb.OleDbConnection(connectionString)
        Dim objCommand As New OleDb.OleDbCommand("SELECT COUNT(*) FROM [Cackagir] WHERE [Cackagir] = @Cackagir", objConn)
        objCommand.Parameters.Add("@Cackagir", OleDb.OleDbType.VarWChar).Value = pCackagir

        Try
            objConn.Open()
            Return CInt(objCommand.ExecuteScalar()) > 0
        Catch ex As Exception
            Return False
        Finally
            objConn.Close()
        End Try
    End Function
End Class
