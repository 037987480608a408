' Form for entering a new water payment or editing an existing one in the Payments table.
' pXmbagrum chooses the mode: zero inserts a new row, a positive value loads that payment and
' updates it. Every subscriber lookup goes through CuycTurBazayic, whether it comes from Enter in
' txtHamar, a pick in the UserID dialog, a date change or Load. That method collapses the form
' first and expands it only when the subscriber's data loads. Button1 checks the input, saves the
' payment, can add a row to the print grid, and refreshes Vcharumner.
Imports System.Data.OleDb
Public Class VcharumnerAddEdit
    ''' <summary>
    ''' Only copied to Vcharumner.pZapros after a successful edit; nothing else here reads it.
    ''' </summary>
    Public pZapros As String
    ''' <summary>
    ''' ID of the Payments row being edited; zero means a new payment. It selects INSERT or UPDATE,
    ''' makes Load prefill the form, and stops date-change lookups.
    ''' </summary>
    Public pXmbagrum As Long

    ''' <summary>
    ''' Collapses the form to a 70-pixel strip and clears every shown value. Each lookup starts
    ''' here, so a lookup that fails leaves the form collapsed and empty.
    ''' </summary>
    Private Sub Zroyakan()
        Me.GroupBox1.Visible = False
        Me.Button1.Visible = False
        Me.Button2.Visible = False

        labAnun.Text = "" : labAzganun.Text = "" : labHayranun.Text = "" : labHasce.Text = ""
        labCucmunq.Text = "" : labCaxsLitr.Text = "" : labCaxsDram.Text = "" : labPartqAmis.Text = ""
        labPartq.Text = "" : txtGumar.Text = ""
        Me.Height = 70
    End Sub

    ''' <summary>
    ''' Undoes Zroyakan, restoring height 363; only the last step of a successful lookup calls it.
    ''' </summary>
    Private Sub Gorcox()
        Me.GroupBox1.Visible = True : Me.Button1.Visible = True : Me.Button2.Visible = True
        Me.Height = 363
    End Sub

    Private Sub VcharumnerAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SapqiHamar As String
        ' Mono takes the anchored distances when the form is already collapsed (Zroyakan), so
        ' bottom-anchored buttons and group would come back below the form; they keep the
        ' designer's place.
        Me.Button1.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        Me.Button2.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        Me.GroupBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.DateTimePicker1.Value = Date.Today
        Me.txtHamar.Text = ""
        Call Zroyakan()

        ' Edit mode: reads the payment's WaterUserID so the usual lookup fills the labels and then
        ' the stored amount and date.
        If pXmbagrum > 0 Then
            Dim util As ClassDataUtil
            util = New ClassDataUtil
            SapqiHamar = util.VeradarcruArgeqn("SELECT WaterUserID FROM Payments Where ID = " & pXmbagrum & ";", "WaterUserID")
            Me.txtHamar.Text = SapqiHamar
            Call CuycTurBazayic(Val(txtHamar.Text))
        End If

    End Sub

    Private Sub txtHamar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHamar.KeyDown
        ' Val keeps only the leading number, e.g. "15abc" gives 15, and text with no leading
        ' number gives 0.
        If e.KeyCode = Keys.Enter Then Call CuycTurBazayic(Val(txtHamar.Text))
    End Sub

    ''' <summary>
    ''' Reads one active subscriber (Օperate = 0) by ID, fills the name, address, usage and balance
    ''' labels, then expands the form. Any exception inside the Try is caught silently, leaving the
    ''' form collapsed.
    ''' </summary>
    Sub CuycTurBazayic(ByVal pID As Long)
        Call Zroyakan()
        Dim util As ClassDataUtil
        util = New ClassDataUtil
        Dim QANAK As ImClacner.ClasQanakGumar
        Dim vSql As String = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment FROM WaterUsers WHERE (ID=@ID) AND (Օperate=0);"
        Const ParameterID0 As String = "@ID"
        Dim myCommand As New OleDbCommand(vSql)
        'Add ID
        myCommand.Parameters.Add(ParameterID0, OleDbType.Integer).Value = Convert.ToInt32(pID)
        Dim myConnection As New OleDbConnection(connectionString)
        myCommand.CommandType = CommandType.Text
        myCommand.Connection = myConnection
        Try
            myConnection.Open()
            Dim myDataReader As OleDbDataReader
            myDataReader = myCommand.ExecuteReader()
            ' When no row matches, Read returns False and the first column access throws, which
            ' the Catch absorbs.
            myDataReader.Read()

            labAnun.Text = myDataReader("FirstName").ToString
            labAzganun.Text = myDataReader("LastName").ToString
            labHayranun.Text = myDataReader("MiddleName").ToString
            labHasce.Text = myDataReader("Address").ToString & " " & myDataReader("Apartment").ToString

            labCucmunq.Text = JrachaperTvyalner(myDataReader("ID").ToString)
            ' The usage figures depend on the picker's date, which is why a date change runs the
            ' lookup again.
            QANAK = IDCaxsPartq(myDataReader("ID").ToString, Me.DateTimePicker1.Value)

            labCaxsLitr.Text = QANAK.Qanak
            labCaxsDram.Text = QANAK.Gumar

            ' Built from today's date, not the picker, e.g. month 3 gives "1/3/" followed by the
            ' year.
            Me.labPartqAmis.Text = "1" & "/" & DateAndTime.Month(Date.Now()) & "/" & DateAndTime.Year(Date.Now())
            Me.labPartq.Text = util.VeradarcruArgeqn("Select Balans From UserBalans Where ID = " & myDataReader("ID").ToString, "Balans")
            ' Runs before Gorcox, so in edit mode the stored amount and date are in place when the
            ' form expands.
            If pXmbagrum > 0 Then Call LracruXmbagrmanDashtern()
            Call Gorcox()
            myDataReader.Close()
        Catch ex As System.Exception
        Finally
            myConnection.Close()
            myConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Subscribes to the dialog grid's CellMouseDown, so clicking a row chooses the subscriber.
    ''' </summary>
    Private Sub Button1ll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1ll.Click
        Dim vUserID As Water_Expense.UserID
        vUserID = New Water_Expense.UserID
        AddHandler vUserID.DataGridView1.CellMouseDown, AddressOf Ogtagorcoxinshum
        vUserID.ShowDialog()
    End Sub

    Private Sub Ogtagorcoxinshum(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' Header clicks report RowIndex -1 and are ignored.
        If e.RowIndex > -1 Then
            Dim MyGrid As DataGridView
            ' Takes the first control of the clicked grid's parent, and reads the ID from its
            ' first cell.
            MyGrid = sender.Parent.Controls(0)
            If MyGrid.RowCount > 0 Then
                txtHamar.Text = MyGrid.Rows(e.RowIndex).Cells(0).Value
                Call CuycTurBazayic(Val(txtHamar.Text))
            End If
            ' Closing the grid's parent ends the ShowDialog started in Button1ll_Click.
            sender.Parent.Close()
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' In edit mode LracruXmbagrmanDashtern sets the picker during a lookup; without this guard
        ' that change would start the lookup again.
        If pXmbagrum > 0 Then Exit Sub
        Call CuycTurBazayic(Val(txtHamar.Text))
    End Sub

    ''' <summary>
    ''' Checks run in this order: numeric ID, existing active subscriber, positive amount. Each
    ''' failure shows a message form and stops.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If IsNumeric(txtHamar.Text()) = False Then
            Dim vValueMsg00 As Water_Expense.FormHaxordagrutyun
            vValueMsg00 = New Water_Expense.FormHaxordagrutyun
            vValueMsg00.Lab_SMS.Text = "Նշի Բաժանորդի համարը:"
            vValueMsg00.ShowDialog()
            Exit Sub
        End If
        Dim Qanak As String
        Dim vDataUtil As ClassDataUtil
        vDataUtil = New ClassDataUtil
        Qanak = vDataUtil.VeradarcruArgeqn("Select count(ID) As qanak From WaterUsers Where Օperate = 0 And ID = " & Me.txtHamar.Text, "qanak")
        If Val(Qanak) = 0 Then
            Dim vValueMsg01 As Water_Expense.FormHaxordagrutyun
            vValueMsg01 = New Water_Expense.FormHaxordagrutyun
            vValueMsg01.Lab_SMS.Text = "Այդպիսի Բաժանորդի համար չկա:"
            vValueMsg01.ShowDialog()
            Exit Sub
        End If
        If txtGumar.Value <= 0 Then
            Dim vValueMsg01 As Water_Expense.FormHaxordagrutyun
            vValueMsg01 = New Water_Expense.FormHaxordagrutyun
            vValueMsg01.Lab_SMS.Text = "Լրացրու վճարում դաշտը:"
            vValueMsg01.ShowDialog()
            Exit Sub
        End If

        Dim myConnection As OleDbConnection
        Dim myCommand As OleDbCommand
        Dim rez As Integer
        myConnection = New OleDb.OleDbConnection()
        myConnection.ConnectionString = connectionString
        myCommand = New OleDb.OleDbCommand()
        ' The same three parameters serve both statements; the update's target ID is part of the
        ' SQL text.
        If pXmbagrum = 0 Then
            myCommand.CommandText = "INSERT INTO [Payments] ([WaterUserID], [money], [Amsativ]) VALUES (@WaterUserID, @money, @Amsativ);"
        Else
            myCommand.CommandText = "UPDATE [Payments] SET [WaterUserID]=@WaterUserID, [money]=@money, [Amsativ]=@Amsativ WHERE ID = " & pXmbagrum & ";"
        End If

        myCommand.CommandType = CommandType.Text
        myCommand.Connection = myConnection

        ' OleDb binds parameters by position, not by name, so the Add order must match the
        ' placeholder order in both statements.
        Dim p1 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@WaterUserID", OleDbType.Integer, 8)
        p1.Value = Me.txtHamar.Text
        myCommand.Parameters.Add(p1)

        Dim p2 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@money", OleDbType.Double)
        p2.Value = txtGumar.Value
        myCommand.Parameters.Add(p2)

        Dim p3 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@Amsativ", OleDbType.Date)
        p3.Value = Me.DateTimePicker1.Value
        myCommand.Parameters.Add(p3)

        Try
            myConnection.Open()
            rez = myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
            ' -1 marks failure, so none of the steps after a save run.
            rez = -1
            MsgBox(ex.Message)
        Finally
            If Not myConnection Is Nothing Then
                myConnection.Close()
            End If
        End Try
        ' Only a changed row counts as success, e.g. an UPDATE whose ID no longer exists returns 0
        ' and the form stays open with no message.
        If rez > 0 Then
            ' Printing comes before Zroyakan because PrintListAdd reads the labels and amount that
            ' Zroyakan clears.
            If Me.CheckBox1.Checked Then
                VcharumnerPrint.MdiParent = FormMain
                VcharumnerPrint.Show()
                Call PrintListAdd(VcharumnerPrint.DataGridView2)
            End If
            If pXmbagrum = 0 Then
                Call Zroyakan()
                Me.txtHamar.Text() = ""
                Vcharumner.TarmacruTvyalnern()
            Else
                ' Hands the edited ID to Vcharumner as pSelectTox before it refreshes, then closes
                ' this form.
                Vcharumner.pZapros = pZapros
                Vcharumner.pSelectTox = pXmbagrum
                Vcharumner.TarmacruTvyalnern()
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored amount and date of payment pXmbagrum after clearing the usage labels. On
    ''' error it simply returns.
    ''' </summary>
    Private Sub LracruXmbagrmanDashtern()
        Dim vSql As String = "SELECT money, Amsativ FROM Payments WHERE (ID = " & pXmbagrum & ");"
        Dim myConnection As OleDbConnection
        myConnection = New OleDbConnection(connectionString)
        Dim myCommand As OleDbCommand
        myCommand = New OleDbCommand(vSql, myConnection)
        Dim MyReader As OleDbDataReader
        Me.labCaxsLitr.Text = "" : Me.labCaxsDram.Text = ""
        Try
            myConnection.Open()
            MyReader = myCommand.ExecuteReader()
            MyReader.Read()
            ' The text is converted to Date when assigned. The resulting ValueChanged returns
            ' early because pXmbagrum is positive.
            Me.DateTimePicker1.Value = MyReader("Amsativ").ToString
            Me.txtGumar.Text = MyReader("money").ToString
            MyReader.Close()
        Catch ex As Exception
            Exit Sub
        Finally
            If Not myConnection Is Nothing Then myConnection.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends one row built from the current fields; the row count before Add is the new row's
    ''' index, e.g. 3 rows put it at index 3.
    ''' </summary>
    Private Sub PrintListAdd(ByVal pGrid As DataGridView)
        Dim IndexRow As Integer = pGrid.RowCount()
        pGrid.Rows.Add()
        pGrid.Rows(IndexRow).Cells(0).Value = Me.txtHamar.Text
        pGrid.Rows(IndexRow).Cells(1).Value = Me.labHasce.Text
        pGrid.Rows(IndexRow).Cells(2).Value = Me.labAzganun.Text & " " & Me.labAnun.Text & " " & Me.labHayranun.Text
        pGrid.Rows(IndexRow).Cells(3).Value = Me.labCucmunq.Text
        pGrid.Rows(IndexRow).Cells(4).Value = Me.labCaxsLitr.Text
        pGrid.Rows(IndexRow).Cells(5).Value = Me.labCaxsDram.Text
        pGrid.Rows(IndexRow).Cells(6).Value = Me.txtGumar.Text
        pGrid.Rows(IndexRow).Cells(7).Value = Me.labPartqAmis.Text
        ' Balance after this payment, e.g. balance "1500" and payment 400 give 1100; an empty
        ' balance counts as 0.
        pGrid.Rows(IndexRow).Cells(8).Value = Val(Me.labPartq.Text) - Me.txtGumar.Value
        pGrid.Rows(IndexRow).Cells(9).Value = Format(Me.DateTimePicker1.Value, "dd/MM/yyyy")
    End Sub

End Class
