Imports System.Data.OleDb
''' <summary>
''' Add/edit form for one subscriber and the subscriber's meters. pXmbagrum = 0 adds a new
''' subscriber; a value above 0 is the WaterUsers ID to edit, or with pCopy = True the subscriber
''' whose data is saved as a new one.
''' </summary>
Public Class UsersAddEdit
    Public pZapros As String
    Public pXmbagrum As Long
    Public pCopy As Boolean
    ' Բեռնված ջրաչափերի ID-ները. պահպանելիս գրիդում չմնացածները նշվում են հեռացված
    Private pJrachapner As New List(Of Long)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub UsersAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Zroyakan()
        ' An ID above 0 loads that subscriber; 0 leaves the boxes empty for a new entry.
        If pXmbagrum > 0 Then
            CuycTurBazayic(pXmbagrum)
        End If
    End Sub

    'Դաշտերը մաքրելու համար
    Private Sub Zroyakan()
        txtAzganun.Text = "" : txtAnun.Text = "" : txtHayranun.Text = ""
        txtBnakaran.Text = "" : txtHeraxos.Text = "" : txtPaymanagir.Text = ""
        ' The address list is refilled each time, so a new address saved before shows up.
        CucakHascenern(cmbHasce)
        cmbHasce.Text = ""
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        DateTimePicker1.Value = Date.Today
        DataGridView1.Rows.Clear()
        pJrachapner.Clear()
    End Sub

    'Տվյալների բազայից բաժանորդի և նրա ջրաչափերի կարդացումը
    Public Sub CuycTurBazayic(ByVal pID As Long)
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand("SELECT * FROM WaterUsers WHERE ID = @ID;", dbConnection)
        dbCommand.Parameters.Add("@ID", OleDbType.Integer).Value = CInt(pID)
        Try
            dbConnection.Open()
            Dim Murabax As OleDbDataReader = dbCommand.ExecuteReader()
            Murabax.Read()
            txtAzganun.Text = Murabax("LastName").ToString
            txtAnun.Text = Murabax("FirstName").ToString
            txtHayranun.Text = Murabax("MiddleName").ToString
            cmbHasce.Text = Murabax("Address").ToString
            txtBnakaran.Text = Murabax("Apartment").ToString
            DateTimePicker1.Value = Murabax("RegistrationDate")
            txtHeraxos.Text = Murabax("Phone").ToString
            txtPaymanagir.Text = Murabax("PaymanagriHamr").ToString
            Murabax.Close()

            ' Only meters not removed (Օperate = False) are shown, as in the list's expanded row.
            dbCommand.CommandText = "SELECT ID, Code, Pointer FROM WaterMeter WHERE (WaterUserID = @ID) AND (Օperate = False) ORDER BY ID;"
            Murabax = dbCommand.ExecuteReader()
            While Murabax.Read()
                DataGridView1.Rows.Add(Murabax("ID").ToString, Murabax("Code").ToString, Murabax("Pointer").ToString)
                pJrachapner.Add(CLng(Murabax("ID")))
            End While
            Murabax.Close()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A code or reading still being typed in the grid is committed first.
        DataGridView1.EndEdit()
        ' Last name, first name and address are required; each meter needs its code and a numeric
        ' starting reading.
        Dim Haxordagrutyun As String = ""
        If Trim(txtAzganun.Text) = "" Then
            Haxordagrutyun = "Լրացրու ազգանունը:"
        ElseIf Trim(txtAnun.Text) = "" Then
            Haxordagrutyun = "Լրացրու անունը:"
        ElseIf Trim(cmbHasce.Text) = "" Then
            Haxordagrutyun = "Լրացրու հասցեն:"
        End If
        For Each Tox As DataGridViewRow In DataGridView1.Rows
            If Haxordagrutyun = "" And Not Tox.IsNewRow Then
                If Trim(Tox.Cells("Code").Value & "") = "" Or Not IsNumeric(Tox.Cells("Pointer").Value) Then
                    Haxordagrutyun = "Լրացրու ջրաչափի կոդը և սկզբնական ցուցիչը:"
                End If
            End If
        Next
        If Haxordagrutyun <> "" Then
            Dim VardaFORM As New FormHaxordagrutyun
            VardaFORM.Lab_SMS.Text = Haxordagrutyun
            VardaFORM.ShowDialog()
            Exit Sub
        End If

        ' A copy also inserts a new subscriber, with new meters, even though pXmbagrum holds the ID
        ' it was opened from.
        Dim Insert As Boolean = (pXmbagrum = 0 Or pCopy = True)
        Dim pID As Long = pXmbagrum
        Dim myConnection As New OleDbConnection(connectionString)
        Dim myCommand As New OleDbCommand()
        myCommand.Connection = myConnection
        If Insert Then
            myCommand.CommandText = "INSERT INTO [WaterUsers] ([LastName], [FirstName], [MiddleName], [Address], [Apartment], [RegistrationDate], [Phone], [PaymanagriHamr], [Օperate]) " & _
                "VALUES (@LastName, @FirstName, @MiddleName, @Address, @Apartment, @RegistrationDate, @Phone, @PaymanagriHamr, False);"
        Else
            myCommand.CommandText = "UPDATE [WaterUsers] SET [LastName]=@LastName, [FirstName]=@FirstName, [MiddleName]=@MiddleName, [Address]=@Address, [Apartment]=@Apartment, " & _
                "[RegistrationDate]=@RegistrationDate, [Phone]=@Phone, [PaymanagriHamr]=@PaymanagriHamr WHERE ID = @ID;"
        End If
        ' OLE DB matches parameters by position, not by name, so they are added in the order of
        ' the placeholders.
        myCommand.Parameters.Add("@LastName", OleDbType.VarWChar).Value = Trim(txtAzganun.Text)
        myCommand.Parameters.Add("@FirstName", OleDbType.VarWChar).Value = Trim(txtAnun.Text)
        myCommand.Parameters.Add("@MiddleName", OleDbType.VarWChar).Value = Trim(txtHayranun.Text)
        myCommand.Parameters.Add("@Address", OleDbType.VarWChar).Value = Trim(cmbHasce.Text)
        myCommand.Parameters.Add("@Apartment", OleDbType.VarWChar).Value = Trim(txtBnakaran.Text)
        myCommand.Parameters.Add("@RegistrationDate", OleDbType.Date).Value = DateTimePicker1.Value.Date
        myCommand.Parameters.Add("@Phone", OleDbType.VarWChar).Value = Trim(txtHeraxos.Text)
        myCommand.Parameters.Add("@PaymanagriHamr", OleDbType.VarWChar).Value = Trim(txtPaymanagir.Text)
        If Not Insert Then myCommand.Parameters.Add("@ID", OleDbType.Integer).Value = CInt(pID)

        Dim rowsAffected As Integer
        Try
            myConnection.Open()
            rowsAffected = myCommand.ExecuteNonQuery()
            If Insert Then
                ' Jet returns the last identity per connection, so the new ID is read on the
                ' insert's own connection.
                pID = CLng(New OleDbCommand("Select @@Identity", myConnection).ExecuteScalar())
            End If

            ' A meter row with no ID (or any row of a new subscriber) is inserted; the others are
            ' updated and remembered as kept.
            Dim Mnacac As New List(Of Long)
            For Each Tox As DataGridViewRow In DataGridView1.Rows
                If Not Tox.IsNewRow Then
                    Dim Nor As Boolean = Insert Or Val(Tox.Cells("ID").Value & "") = 0
                    Dim JrCommand As New OleDbCommand("", myConnection)
                    If Nor Then
                        JrCommand.CommandText = "INSERT INTO [WaterMeter] ([WaterUserID], [Code], [Pointer], [Օperate]) VALUES (@WaterUserID, @Code, @Pointer, False);"
                        JrCommand.Parameters.Add("@WaterUserID", OleDbType.Integer).Value = CInt(pID)
                    Else
                        JrCommand.CommandText = "UPDATE [WaterMeter] SET [Code]=@Code, [Pointer]=@Pointer WHERE ID = @ID;"
                    End If
                    JrCommand.Parameters.Add("@Code", OleDbType.VarWChar).Value = Trim(Tox.Cells("Code").Value)
                    JrCommand.Parameters.Add("@Pointer", OleDbType.Double).Value = Val(Tox.Cells("Pointer").Value)
                    If Not Nor Then
                        JrCommand.Parameters.Add("@ID", OleDbType.Integer).Value = CInt(Tox.Cells("ID").Value)
                        Mnacac.Add(CLng(Tox.Cells("ID").Value))
                    End If
                    JrCommand.ExecuteNonQuery()
                End If
            Next

            ' Soft delete: a meter taken out of the grid is marked Օperate = True, as the list's
            ' delete marks a subscriber's meters. A copy leaves the original's meters alone.
            If Not Insert Then
                For Each JrID As Long In pJrachapner.Except(Mnacac)
                    Dim JrCommand As New OleDbCommand("UPDATE [WaterMeter] SET Օperate = True WHERE ID = @ID;", myConnection)
                    JrCommand.Parameters.Add("@ID", OleDbType.Integer).Value = CInt(JrID)
                    JrCommand.ExecuteNonQuery()
                Next
            End If
        Catch ex As Exception
            ' -1 marks a failed save, so the list is not refreshed and the dialog stays open.
            rowsAffected = -1
            MsgBox(ex.Message)
        Finally
            If Not (myConnection Is Nothing) Then
                myConnection.Close()
            End If
        End Try

        If rowsAffected > 0 Then
            ' The list gets its filter back and selects the saved subscriber. After a new entry the
            ' boxes are cleared for the next one; after an edit or copy the dialog closes.
            Jrogtagorcox.pZapros = pZapros
            Jrogtagorcox.pSelectTox = pID
            Jrogtagorcox.TarmacruTvyalnern()
            If pXmbagrum = 0 Then
                Call Zroyakan()
            Else
                Me.Close()
            End If
        End If
    End Sub
End Class
