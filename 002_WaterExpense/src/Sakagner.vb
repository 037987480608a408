' Shows the Tariff table in a grid sorted by Amsativ, colours amounts equal to the value
' AmsovSakagin returns for today, and lets the user export, add, edit and delete rows. Load builds
' three fixed columns: a hidden ID at index 0, Amsativ at 1 and Gumar at 2, and the handlers below
' depend on those indexes. Every reload goes through DataGridErevaTvyal, which rebinds the grid to
' a DataTable that Populate fills over a new OleDb connection. Add and edit open SakagnerAddEdit
' modally after setting its pXmbagrum to 0 or to the row's ID and passing the current-month filter
' in pZapros. Delete runs one DELETE per selected row and reloads the grid only if the last one
' reported a change.
Imports System.Data.OleDb

Public Class Sakagner

    ''' Սակագների Form

    Public pZapros As String
    ''' <summary>
    ''' When positive and the grid has rows, TarmacruTvyalnern passes this value to NshiGridiToxn
    ''' together with column index 0, the hidden ID column.
    ''' </summary>
    Public pSelectTox As Long

    ''' <summary>
    ''' Cached once at load, so cells coloured by CellFormatting keep comparing against today's
    ''' value even if the form stays open past midnight.
    ''' </summary>
    Private pSakagin As Double

    Private Sub Sakagner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pSakagin = Module_Himnakan.AmsovSakagin(Date.Now)
        ' Month and Year of today are concatenated in as numbers, so the clause matches only
        ' records dated in the current calendar month whose Օperate is False; it is not used for
        ' this grid's own query.
        pZapros = " WHERE WaterUsers.Օperate = False ANd MONTH(Amsativ) = " & Month(Date.Now) & " AND YEAR(Amsativ) = " & Year(Date.Now)

        '''' DataGridView2
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        ' With auto-generation off, SELECT * binds only to the three columns added below, matched
        ' by DataPropertyName, and extra table fields stay hidden.
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        Dim pColGumar, pColAmsativ As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim pColID As New System.Windows.Forms.DataGridViewTextBoxColumn

        ' Hidden but kept as column 0, because the edit, delete and double-click paths all read
        ' the row ID from Cells(0).
        With pColID
            .DataPropertyName = "ID"
            .HeaderText = "ID"
            .Name = "ID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(pColID)

        pColAmsativ = New System.Windows.Forms.DataGridViewTextBoxColumn
        With pColAmsativ
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 100
        End With
        DataGridView2.Columns.Add(pColAmsativ)

        pColGumar = New System.Windows.Forms.DataGridViewTextBoxColumn
        With pColGumar
            .DataPropertyName = "Gumar"
            .HeaderText = "Գումար"
            .Name = "Gumar"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        DataGridView2.Columns.Add(pColGumar)

        ' ***********************************************************************************
        ' ***********************************************************************************
        Dim sqlCommand As String
        sqlCommand = "SELECT * FROM Tariff ORDER BY Amsativ"
        DataGridErevaTvyal(sqlCommand)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

        ' ***********************************************************************************
        ' ***********************************************************************************

    End Sub

    Public Sub DataGridErevaTvyal(ByVal pDG_SQL As String)

        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.AutoGenerateColumns = False
        ' The manually added columns survive the DataSource swap, which is why Columns(1) set on
        ' the next lines is still Amsativ.
        DataGridView2.DataSource = Populate(pDG_SQL)
        DataGridView2.Refresh()
        ' format the date
        DataGridView2.Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
    End Sub

    Private Function Populate( _
    ByVal sqlCommand As String) As DataTable

        ' this function accepts a command to run against the database
        ' and returns a datatable of the results

        Dim MyConn As OleDbConnection
        Dim MyAdapter As OleDbDataAdapter


        ' create and open the connection object
        MyConn = New OleDbConnection(connectionString)
        MyConn.Open()

        ' create the command object
        Dim command As OleDbCommand = New OleDbCommand( _
        sqlCommand, MyConn)

        ' the data adapter will run our command and fill the datatable
        MyAdapter = New OleDbDataAdapter()
        MyAdapter.SelectCommand = command

        ' create the datatable
        Dim dataTable As DataTable = New DataTable()
        ' Invariant culture keeps the table's string comparisons and sorting independent of the
        ' user's regional settings.
        dataTable.Locale = System.Globalization.CultureInfo.InvariantCulture

        ' fill the datatable
        Try
            MyAdapter.Fill(dataTable)
        Finally
            ' Closing in Finally releases the connection even when Fill throws; a failure in Open
            ' happens before the Try and propagates without a close.
            MyConn.Close()
        End Try

        ' return the datatable
        Return dataTable

    End Function

    Public Sub TarmacruTvyalnern()

        Dim sqlCommand As String

        sqlCommand = "SELECT * FROM Tariff ORDER BY Amsativ"
        DataGridErevaTvyal(sqlCommand)

        ' Both conditions must hold, so an empty table or a pSelectTox of 0 skips the call.
        If (DataGridView2.RowCount > 0) And pSelectTox > 0 Then
            NshiGridiToxn(DataGridView2, pSelectTox, 0)
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        OutTvyalnerExcel(DataGridView2, False)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Zero is passed on the add path; the edit paths below pass the clicked row's ID instead.
        SakagnerAddEdit.pXmbagrum = 0
        SakagnerAddEdit.Button1.Text = "Ավելացնել"
        SakagnerAddEdit.pZapros = pZapros
        SakagnerAddEdit.ShowDialog()
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick

        ' A RowIndex of -1 is the column header, which has no ID to edit.
        If e.RowIndex > -1 Then
            Dim pID As Object = DataGridView2.Rows(e.RowIndex).Cells(0).Value
            ' Convert.ToString turns Nothing or DBNull into an empty string, which Val reads as 0;
            ' an ID of 17 becomes "17" and then 17.
            SakagnerAddEdit.pXmbagrum = Val(Convert.ToString(pID))
            SakagnerAddEdit.Button1.Text = "Խմբագրել"
            SakagnerAddEdit.pZapros = pZapros
            SakagnerAddEdit.ShowDialog()
        End If

    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        ' The menu opens at the mouse point, so its top-left corner converted to grid coordinates
        ' locates the row that was right-clicked.
        Dim pPoint As Point = DataGridView2.PointToClient(New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top))

        Dim info As DataGridView.HitTestInfo = DataGridView2.HitTest(pPoint.X, pPoint.Y)
        ' A click outside any cell leaves the menu command doing nothing.
        If info.ColumnIndex < 0 OrElse info.RowIndex < 0 Then
            Exit Sub
        End If

        SakagnerAddEdit.pXmbagrum = Val(DataGridView2.Rows(info.RowIndex).Cells(0).Value)
        SakagnerAddEdit.Button1.Text = "Խմբագրել"
        SakagnerAddEdit.pZapros = pZapros

        SakagnerAddEdit.ShowDialog()

    End Sub

    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting

        ' Column 2 is Gumar; with a cached value of 180, any amount equal to 180 is drawn in red.
        If e.ColumnIndex = 2 Then
            If pSakagin = e.Value Then
                e.CellStyle.ForeColor = Color.Red
            End If
        End If

    End Sub

    Private Sub DataGridView2_CellMouseUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp

        If e.RowIndex > -1 And e.Button = Windows.Forms.MouseButtons.Right Then

            ' Selecting the row makes it part of the set that the delete command walks; rows
            ' already selected stay selected.
            DataGridView2.Rows(e.RowIndex).Selected = True
            Dim pPoint As Point = DataGridView2.PointToClient(Control.MousePosition)
            ' Mono's ContextMenuStrip.Show(control, x, y) leaves SourceControl empty, so the menu's
            ' commands read DataGridView2 itself.
            ContextMenuStrip1.Show(DataGridView2, pPoint.X, pPoint.Y)
        End If

    End Sub

    Private Sub DelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem.Click

        Dim pPoint As Point = DataGridView2.PointToClient(New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top))

        Dim info As DataGridView.HitTestInfo = DataGridView2.HitTest(pPoint.X, pPoint.Y)
        ' The hit test only gates the command; the loop below deletes every selected row, not just
        ' the one under the menu.
        If info.ColumnIndex < 0 OrElse info.RowIndex < 0 Then
            Exit Sub
        End If

        Dim FormAyo As New FormAyoVoch
        Dim q As Long
        Dim pTeced As Object
        Dim pErkar As String
        Dim pLiakat As Integer

        FormAyo.Lab_MMS.Text = "Ցանկանում ե՞ք հեռացնել տվյալը"
        FormAyo.ShowDialog()
        ' popAyoVoch is read after the modal dialog closes to learn the answer.
        If popAyoVoch = True Then
            For q = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(q).Selected = True Then
                    pTeced = DataGridView2.Rows(q).Cells(0).Value
                    ' The ID is concatenated as text, so an ID of 5 gives "DELETE FROM [Tariff]
                    ' WHERE ID = 5; ".
                    pErkar = "DELETE FROM [Tariff] " & _
                                 " WHERE ID = " & pTeced.ToString & "; "
                    pLiakat = MutqagriBazayum(pErkar)
                    ' A zero count stops at once without reloading, so rows deleted earlier in the
                    ' loop stay deleted while the grid still lists them.
                    If pLiakat = 0 Then
                        Dim FormHax As New FormHaxordagrutyun
                        FormHax.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                        FormHax.ShowDialog()
                        Exit Sub
                    End If
                End If
            Next
            ' pLiakat starts at 0, so if no row is selected the error message appears even though
            ' nothing was attempted.
            If pLiakat = 0 Then
                Dim FormHax As New FormHaxordagrutyun
                FormHax.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                FormHax.ShowDialog()
            Else
                Dim sqlCommand As String
                sqlCommand = "SELECT * FROM Tariff ORDER BY Amsativ"
                DataGridErevaTvyal(sqlCommand)
            End If
        End If

    End Sub
End Class
