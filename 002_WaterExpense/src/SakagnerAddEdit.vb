''' <summary>
''' Adds or edits one row of the Tariff table, holding an amount in TextBox2 and a date in
''' DateTimePicker1. The caller sets pXmbagrum before the form loads: zero means a new row, and a
''' positive value is the ID of the row that Load reads into the controls and that saving later
''' updates. Button1 checks the amount, then runs an INSERT or UPDATE with OleDb parameters. On
''' success it reloads the Sakagner form through TarmacruTvyalnern, first handing it pZapros and the
''' edited ID when editing. pZapros is only passed through to Sakagner.
''' </summary>
Public Class SakagnerAddEdit
    'Ներմուծվող արժեքներ
    Public pZapros As String
    Public pXmbagrum As Long


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub SakagnerAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = ""

        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        DateTimePicker1.Value = Date.Today

        ' Only a positive ID loads a row; zero leaves an empty amount and today's date as the
        ' starting state for a new row.
        If pXmbagrum > 0 Then
            CuycTurBazayic(pXmbagrum)
        End If
    End Sub
    'Տվյալների բազայի մեջ տվյալների կարդացման օպերատոր
    Public Sub CuycTurBazayic(ByVal pID As Long)
        Dim sql As String, cmd As OleDb.OleDbCommand, con As OleDb.OleDbConnection
        sql = "select * From Tariff where ID=@ID"
        cmd = New OleDb.OleDbCommand(sql)
        ' CInt throws OverflowException for an ID outside Int32 range, and this line runs before
        ' the Try, so that exception is not caught here.
        cmd.Parameters.Add("@ID", OleDb.OleDbType.Integer).Value = CInt(pID)

        'կապի ստեղծումը
        con = New OleDb.OleDbConnection(connectionString)
        'cmd-ի տվյալների տիպի սահմանումը
        cmd.CommandType = CommandType.Text
        'cmd կազմի connection ֆիյլ սահմանումը
        cmd.Connection = con

        ' A failure while opening, reading or converting the row is shown in a message box, and
        ' the Finally closes and disposes the connection in either case.
        Try
            'կապի բացումը
            con.Open()
            'SQL հրահանգի իրականացումը դատարկ reader-ի կողմից
            Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
            reader.Read()
            TextBox2.Text = reader("Gumar").ToString
            DateTimePicker1.Value = reader("Amsativ").ToString
            reader.Close()

        Catch ex As Exception
            'Բաց թողնված կապի սխալի դեպքում սխալի մասին հաղորդագրության ստեցումը 
            MsgBox(ex.Message)
        Finally
            'կապի փակումը տվյալների բազայի
            con.Close()
            con.Dispose()
        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty or non-numeric amount shows a message dialog and returns before any connection
        ' is made.
        If Not IsNumeric(TextBox2.Text) Then
            Dim F1 As New FormHaxordagrutyun
            F1.Lab_SMS.Text = "Լրացրու գումարը:"
            F1.ShowDialog()
            Exit Sub
        End If

        Dim objConn As OleDb.OleDbConnection
        objConn = New OleDb.OleDbConnection
        objConn.ConnectionString = connectionString

        Dim objCommand As OleDb.OleDbCommand
        objCommand = New OleDb.OleDbCommand

        ' pXmbagrum chooses the statement: 0 inserts a new row, and any other value updates the
        ' row with that ID.
        If pXmbagrum = 0 Then
            objCommand.CommandText = "INSERT INTO [Tariff] ([Gumar], [Amsativ]) VALUES (@Gumar, @Amsativ);"
        Else
            objCommand.CommandText = "UPDATE [Tariff] SET [Gumar]=@Gumar, [Amsativ]=@Amsativ WHERE ID = " & pXmbagrum & ";"
        End If

        objCommand.CommandType = CommandType.Text
        objCommand.Connection = objConn

        ' OleDb binds parameters by position, not by name, so @Gumar must be added before @Amsativ
        ' to match their order in both SQL texts.
        Dim myParam1 As New OleDb.OleDbParameter("@Gumar", OleDb.OleDbType.Double)
        ' CDbl reads the amount in the culture that IsNumeric checked it in: "1,500" is 1500.
        myParam1.Value = CDbl(TextBox2.Text)
        objCommand.Parameters.Add(myParam1)

        Dim myParam2 As New OleDb.OleDbParameter("@Amsativ", OleDb.OleDbType.Date)
        myParam2.Value = DateTimePicker1.Value
        objCommand.Parameters.Add(myParam2)


        Dim mEkAnal As Integer
        Try
            objConn.Open()
            mEkAnal = objCommand.ExecuteNonQuery
        Catch myErr As Exception
            ' -1 marks a failure so the success branch is skipped. ExecuteNonQuery returns the
            ' rows affected, so an UPDATE whose ID matches no row returns 0 and is skipped too.
            mEkAnal = -1
            MsgBox(myErr.Message)
        Finally
            If objConn IsNot Nothing Then
                objConn.Close()
            End If
        End Try
        ' After an insert the amount is cleared and the form stays open for the next entry. After
        ' an edit the form closes once Sakagner has been refreshed.
        If mEkAnal > 0 Then
            If pXmbagrum = 0 Then
                TextBox2.Text = ""
            Else
                Sakagner.pZapros = pZapros
                Sakagner.pSelectTox = pXmbagrum
            End If
            Sakagner.TarmacruTvyalnern()
            If pXmbagrum > 0 Then
                Me.Close()
            End If
        End If
    End Sub


End Class
