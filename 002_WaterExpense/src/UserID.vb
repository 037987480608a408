''' <summary>
''' Lists water users in a read-only grid. Load clears the grid, defines six text columns bound by
''' DataPropertyName to the query's fields, and loads users from WaterUsers whose Օperate field is
''' false. These are sorted by last, first and middle name, then ID. DataGridErevaTvyal rebinds the
''' grid to whatever SELECT it is given, and Populate runs that SQL through an OleDbDataAdapter into
''' a new DataTable.
''' </summary>
Public Class UserID



    Private Sub UserID_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Refresh()

        ' With generation off, only the columns added below are shown; the query returns exactly
        ' the six fields they bind to.
        DataGridView1.AutoGenerateColumns = False

        DataGridView1.RowHeadersVisible = True
        DataGridView1.RowHeadersWidth = 22

        ' Each column's DataPropertyName must equal a field name in the query result or the column
        ' stays empty. Name is the key other code uses to find the column.
        Dim col1 As New DataGridViewTextBoxColumn
        With col1
            .DataPropertyName = "ID"
            .HeaderText = "Համար"
            .Name = "ID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
            .ReadOnly = True
        End With
        Me.DataGridView1.Columns.Add(col1)

        Dim col2 As New DataGridViewTextBoxColumn
        With col2
            .DataPropertyName = "LastName"
            .HeaderText = "Ազգանուն"
            .Name = "LastName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ReadOnly = True
            .Width = 120
        End With
        Me.DataGridView1.Columns.Add(col2)

        Dim col3 As New DataGridViewTextBoxColumn
        With col3
            .DataPropertyName = "FirstName"
            .HeaderText = "Անուն"
            .Name = "FirstName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 120
            .ReadOnly = True

        End With
        Me.DataGridView1.Columns.Add(col3)
        Dim col4 As New DataGridViewTextBoxColumn
        With col4
            .DataPropertyName = "MiddleName"
            .HeaderText = "Հայրանուն"
            .Name = "MiddleName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 120
            .ReadOnly = True
        End With
        Me.DataGridView1.Columns.Add(col4)
        Dim col5 As New DataGridViewTextBoxColumn
        With col5
            .DataPropertyName = "Address"
            .HeaderText = "Հասցե"
            .Name = "Address"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 150
            .ReadOnly = True
        End With
        Me.DataGridView1.Columns.Add(col5)
        Dim col6 As New DataGridViewTextBoxColumn
        With col6
            .DataPropertyName = "Apartment"
            .HeaderText = "Տուն"
            .Name = "Apartment"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
            .ReadOnly = True
        End With
        Me.DataGridView1.Columns.Add(col6)

        Dim SQL As String
        ' Keep the first letter of Օperate exactly as written here; retyping it as a Latin O would
        ' name a different field.
        SQL = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment FROM WaterUsers WHERE (Օperate=false) ORDER BY LastName, FirstName, MiddleName, ID; "

        DataGridErevaTvyal(SQL)
        ' RowHeaderSelect selects a whole row when its header is clicked and a single cell when a
        ' cell is clicked.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect


    End Sub
    ''' <summary>
    ''' DataSource is cleared before Rows.Clear, because clearing the rows of a data-bound grid
    ''' throws InvalidOperationException.
    ''' </summary>
    Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()

        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = Populate(pDG_SQL)
        DataGridView1.Refresh()
    End Sub
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim sqlConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection(connectionString)
        ' The connection is opened before the Try, so a failure to open reaches the caller. Once
        ' it is open, the Finally closes it even if Fill throws.
        sqlConnection.Open()
        Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlCommand, sqlConnection)
        Dim adp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
        adp.SelectCommand = command
        Dim table As DataTable = New DataTable()
        ' The invariant locale makes the table's culture-sensitive string comparison and sorting
        ' independent of the machine's culture.
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            ' Fill builds the table's columns from the result set. It leaves an already-open
            ' connection open, which is why the Close below is needed.
            adp.Fill(table)
        Finally
            sqlConnection.Close()
        End Try
        Return table
    End Function


End Class
