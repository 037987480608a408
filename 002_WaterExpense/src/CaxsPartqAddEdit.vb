' A dialog that adds or edits one row of the Debts table, holding a subscriber number, a water
' volume, a sum of money and a month date. When pXmbagrum is positive, Load fills the fields from
' that row through CuycTurBazayic. Saving checks that the number belongs to a WaterUsers row with
' Օperate = 0 and that volume or sum is non-zero. It then inserts a row (new or pCopy) or updates
' the row with ID pXmbagrum, and refreshes CaxsPartq. Callers set pXmbagrum, pCopy and pZapros
' before the form loads.
Imports System.Data
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Class CaxsPartqAddEdit
    ''' <summary>
    ''' After a successful edit, this is copied into CaxsPartq.pZapros before CaxsPartq refreshes
    ''' its data.
    ''' </summary>
    Public pZapros As String
    Public pXmbagrum, pID_PX As Long ' խմբագրելու րետ խմբի ID-ն է
    ''' <summary>
    ''' When True with pXmbagrum set, the loaded row is saved with INSERT as a new row and the
    ''' original is left as it was.
    ''' </summary>
    Public pCopy As Boolean

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fields are cleared and the date is set to today first, so that in edit mode CuycTurBazayic
    ''' can overwrite them with the stored values.
    ''' </summary>
    Private Sub CaxsPartqAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtHamar.Text = ""
        txtQanak.Text = ""
        txtGumar.Text = ""

        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        DateTimePicker1.Value = Date.Today
        If pXmbagrum > 0 Then
            CuycTurBazayic(pXmbagrum)
        End If
    End Sub

    ''' <summary>
    ''' The picker's grid mouse-down event is wired to Ogtagorcoxinshum before the modal call, so a
    ''' click on a row fills txtHamar and closes the picker.
    ''' </summary>
    Private Sub Button1ll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1ll.Click
        Dim VardaFORM As New UserID
        AddHandler VardaFORM.DataGridView1.CellMouseDown, AddressOf Ogtagorcoxinshum
        VardaFORM.ShowDialog()
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 is the header row, which is ignored. Any data row puts its first cell into
    ''' txtHamar and closes the picker form, which is reached as the grid's parent.
    ''' </summary>
    Private Sub Ogtagorcoxinshum(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        If e.RowIndex > -1 Then
            Dim Table1 As DataGridView = sender.Parent.Controls(0)
            If Table1.RowCount > 0 Then
                txtHamar.Text = Table1.Rows(e.RowIndex).Cells(0).Value
            End If

            sender.Parent.Close()
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not IsNumeric(txtHamar.Text) Then
            Dim VardaFORM As New FormHaxordagrutyun
            VardaFORM.Lab_SMS.Text = "Նշի Բաժանորդի համարը:"
            VardaFORM.ShowDialog()
            Exit Sub
        End If

        Dim ClassData As New ClassDataUtil
        ' The count comes back as text in the column "qanak". Val turns it into a number, and 0
        ' means no active subscriber has this ID.
        Dim sqlCount As String = ClassData.VeradarcruArgeqn("Select count(ID) As qanak From WaterUsers Where Օperate = 0 And ID = " & txtHamar.Text, "qanak")
        If Val(sqlCount) = 0 Then
            Dim VardaFORM As New FormHaxordagrutyun
            VardaFORM.Lab_SMS.Text = "Այդպիսի Բաժանորդի համար չկա:"
            VardaFORM.ShowDialog()
            Exit Sub
        End If

        ' Only one of volume or amount is required; Value reads a box without a number (such as
        ' "Error") as 0, so the other is saved as 0. It reads the number as the box's culture
        ' writes it: "1,800" is 1800.
        If txtQanak.Value = 0 And txtGumar.Value = 0 Then
            Dim VardaFORM As New FormHaxordagrutyun
            VardaFORM.Lab_SMS.Text = "Լրացրու ջրի ծախսը կամ ծախսված ջրի գումարը:"
            VardaFORM.ShowDialog()
            Exit Sub
        End If

        Dim myConnection As New OleDbConnection

        myConnection.ConnectionString = connectionString
        Dim myCommand As New OleDbCommand()

        ' pXmbagrum = 0 means add mode. In edit mode, the row ID is written straight into the
        ' UPDATE text.
        If pXmbagrum = 0 Or pCopy = True Then
            myCommand.CommandText = "INSERT INTO [Debts] ([WaterUserID], [WaterExpense], [money], [Amsativ]) VALUES (@WaterUserID, @WaterExpense, @money, @Amsativ);"
        Else
            myCommand.CommandText = "UPDATE [Debts] SET [WaterUserID]=@WaterUserID, [WaterExpense]=@WaterExpense, [money]=@money, [Amsativ]=@Amsativ WHERE ID = " & pXmbagrum & ";"

        End If
        myCommand.CommandType = CommandType.Text
        myCommand.Connection = myConnection

        ' OleDb binds parameters by position, so they are added in the same order as their
        ' placeholders appear in both SQL texts.
        Dim parameter0 As New OleDbParameter("@WaterUserID", OleDbType.Integer, 8)
        parameter0.Value = txtHamar.Text
        myCommand.Parameters.Add(parameter0)

        Dim parameter01 As New OleDbParameter("@WaterExpense", OleDbType.Double)
        parameter01.Value = txtQanak.Value
        myCommand.Parameters.Add(parameter01)

        Dim parameter1 As New OleDbParameter("@money", OleDbType.Double)
        parameter1.Value = txtGumar.Value
        myCommand.Parameters.Add(parameter1)

        Dim parameterTIVY As New OleDbParameter("@Amsativ", OleDbType.Date)
        parameterTIVY.Value = DateTimePicker1.Value
        myCommand.Parameters.Add(parameterTIVY)

        'Check the number of affected rows and report
        Dim rowsAffected As Integer
        ' On an exception rowsAffected becomes -1, so the success branch is skipped and the form
        ' keeps what the user typed.
        Try
            myConnection.Open()
            rowsAffected = myCommand.ExecuteNonQuery()
        Catch ex As Exception
            rowsAffected = -1
            MsgBox(ex.Message)
        Finally
            If Not (myConnection Is Nothing) Then
                myConnection.Close()
            End If
        End Try

        ' An UPDATE that matches no row returns 0, which also skips the success branch without any
        ' message.
        If rowsAffected > 0 Then
            ' In add mode the three text boxes are cleared for the next entry, while the date is
            ' kept and the form stays open.
            If pXmbagrum = 0 Then
                txtHamar.Text = ""
                txtQanak.Text = ""
                txtGumar.Text = ""
                CaxsPartq.TarmacruTvyalnern()
            Else
                ' In edit mode the query and the edited ID are handed to CaxsPartq before its
                ' refresh, and then the dialog closes.
                CaxsPartq.pZapros = pZapros
                CaxsPartq.pSelectTox = pXmbagrum
                CaxsPartq.TarmacruTvyalnern()
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This reads the Debts row with ID pID into the four controls. If no row exists, Read returns
    ''' False and the column access throws, which ends in the MsgBox.
    ''' </summary>
    Public Sub CuycTurBazayic(ByVal pID As Long)
        Dim SqlSelect As String = "select * From Debts where ID=@ID"
        Dim dbCommand As New OleDb.OleDbCommand(SqlSelect)
        dbCommand.Parameters.Add("@ID", OleDb.OleDbType.Integer).Value = CInt(pID)
        Dim dbConnection As New OleDb.OleDbConnection(connectionString)
        dbCommand.CommandType = CommandType.Text
        dbCommand.Connection = dbConnection
        Try
            dbConnection.Open()
            Dim Murabax As OleDbDataReader = dbCommand.ExecuteReader
            Murabax.Read()

            txtHamar.Text = Murabax("WaterUserID").ToString
            txtQanak.Text = Murabax("WaterExpense").ToString
            txtGumar.Text = Murabax("money").ToString
            DateTimePicker1.Value = Murabax("Amsativ").ToString

            Murabax.Close()

        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed and disposed whether or not the read succeeded.
            dbConnection.Close()
            dbConnection.Dispose()

        End Try

    End Sub
End Class
