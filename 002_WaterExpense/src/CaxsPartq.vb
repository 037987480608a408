' Lists water-expense records (Debts joined to WaterUsers) in DataGridView2 and lets the user
' filter, add, edit, delete and export them. Every load goes through one path: a WHERE fragment
' kept in pZapros is put into a fixed SELECT, DataGridErevaTvyal binds the result of Populate to
' the grid, and the count label is refreshed. Menu items replace pZapros with month-based filters.
' The runtime-wired CaxsPartqFind form builds pZapros from condition items collected in its
' ListBox. The add/edit dialog receives the current pZapros. The find-form handlers reach that
' form's controls by their position in Parent.Controls, so the control order there must not
' change.
Imports System.Data.OleDb
Public Class CaxsPartq
    ''' <summary>
    ''' WHERE fragment, including its leading " WHERE ", placed between the join and ORDER BY in
    ''' every query here; an empty string loads every row.
    ''' </summary>
    Public pZapros As String
    ''' <summary>
    ''' When above zero and the reload returned rows, TarmacruTvyalnern passes this value to
    ''' NshiGridiToxn together with 0.
    ''' </summary>
    Public pSelectTox As Long

    Private Sub CaxsPartq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The starting filter shows the current month and year of Amsativ, for users whose Օperate
        ' flag is False.
        pZapros = " WHERE WaterUsers.Օperate = False ANd MONTH(Amsativ) = " & Month(Now()) & " AND YEAR(Amsativ) = " & Year(Now)

        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        ' With auto-generation off, only the columns added below appear, each bound through
        ' DataPropertyName to an alias of the SELECT.
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        Dim ClmWaterUsersID, ClmCaxsId As DataGridViewTextBoxColumn
        Dim ClmjrogtName, ClmWaterExpense, ClmMoney, ClmAmsativ As DataGridViewTextBoxColumn

        ' The hidden debt ID column is added first, so it sits at index 0; double-click, edit and
        ' delete all read Cells(0) as Debts.ID.
        ClmCaxsId = New DataGridViewTextBoxColumn
        With ClmCaxsId
            .DataPropertyName = "CaxsId"
            .HeaderText = "CaxsId"
            .Name = "CaxsId"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(ClmCaxsId)


        ClmWaterUsersID = New DataGridViewTextBoxColumn
        With ClmWaterUsersID
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(ClmWaterUsersID)

        ClmjrogtName = New DataGridViewTextBoxColumn
        With ClmjrogtName
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 260
        End With
        DataGridView2.Columns.Add(ClmjrogtName)


        ClmWaterExpense = New DataGridViewTextBoxColumn
        With ClmWaterExpense
            .DataPropertyName = "WaterExpense"
            .HeaderText = "Ծախսը խ/մ․"
            .Name = "WaterExpense"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 80
        End With
        DataGridView2.Columns.Add(ClmWaterExpense)

        ClmMoney = New DataGridViewTextBoxColumn
        With ClmMoney
            .DataPropertyName = "money"
            .HeaderText = "Գումարը"
            .Name = "money"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(ClmMoney)

        ClmAmsativ = New DataGridViewTextBoxColumn
        With ClmAmsativ
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(ClmAmsativ)

        Dim SQL As String
        ' IIf turns a Null middle name into an empty string before concatenation, so the whole
        ' name does not come out Null. The aliases WaterUsersID, jrogt and CaxsId must match the
        ' DataPropertyName values above. The same SELECT text is repeated in three other places.
        SQL = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ " & " " & _
"FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"

        DataGridErevaTvyal(SQL)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
    End Sub
    ''' <summary>
    ''' Detaches the old source before binding the new table, so the grid shows only columns from
    ''' the fresh result, then writes the row count to Label_Qanak.
    ''' </summary>
    Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()

        DataGridView2.AutoGenerateColumns = False

        DataGridView2.DataSource = Populate(pDG_SQL)
        DataGridView2.Refresh()
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount


    End Sub
    ''' <summary>
    ''' Opens a connection from connectionString, fills a new DataTable with the SELECT, and closes
    ''' the connection in Finally. Because of that, the connection is closed even when Fill throws,
    ''' and the exception still reaches the caller.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim connection As OleDbConnection
        Dim command As OleDbCommand

        ' Connect to the data source.
        connection = New OleDbConnection(connectionString)
        ' Open is outside the Try, so a failed open leaves nothing to close and propagates
        ' directly.
        connection.Open()

        ' Define the SQL command.
        command = New OleDbCommand(sqlCommand, connection)

        ' Create the data adapter and fill the table.
        da = New OleDbDataAdapter
        da.SelectCommand = command
        dt = New DataTable
        ' Invariant locale keeps the table's comparisons and sorting independent of the machine
        ' culture.
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            da.Fill(dt)
        Finally
            connection.Close()
        End Try

        ' Return the table.
        Return dt
    End Function
    ''' <summary>
    ''' Reloads with the current pZapros; used by the menu filters after they replace it.
    ''' </summary>
    Sub TarmacruTvyalnern()
        Dim SQL As String
        SQL = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ " & " " & _
"FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"

        DataGridErevaTvyal(SQL)
        ' And evaluates both sides; the grid must have rows before NshiGridiToxn is called.
        If DataGridView2.RowCount > 0 And pSelectTox > 0 Then
            NshiGridiToxn(DataGridView2, pSelectTox, 0)
        End If
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        OutTvyalnerExcel(DataGridView2, True)
    End Sub

    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Indices 1, 3 and 4 are WaterUsersID, WaterExpense and money in the order the columns
        ' were added; changing that order shifts the alignment.
        If e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If
    End Sub
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' RowIndex -1 is the header row, which holds no record.
        If e.RowIndex > -1 Then
            Dim CelVox As Object = DataGridView2.Rows(e.RowIndex).Cells(0).Value
            ' An empty cell becomes "" through Convert.ToString and then 0 through Val, the same
            ' value the add button passes.
            CaxsPartqAddEdit.pXmbagrum = Val(Convert.ToString(CelVox))
            CaxsPartqAddEdit.Button1.Text = "Խմբագրել"
            CaxsPartqAddEdit.pZapros = pZapros
            CaxsPartqAddEdit.pCopy = False
            CaxsPartqAddEdit.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' pXmbagrum 0 and the "Ավելացնել" caption put the shared dialog into add mode.
        CaxsPartqAddEdit.pXmbagrum = 0
        CaxsPartqAddEdit.Button1.Text = "Ավելացնել"
        CaxsPartqAddEdit.pZapros = pZapros
        CaxsPartqAddEdit.ShowDialog()
    End Sub

    Private Sub AmsovToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmsovToolStripMenuItem.Click
        ' Reapplies the starting current-month filter.
        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & Month(Now()) & " AND YEAR(Amsativ) = " & Year(Now)
        TarmacruTvyalnern()
    End Sub

    Private Sub BolornToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BolornToolStripMenuItem.Click
        ' Drops the date condition but keeps the Օperate = False condition.
        pZapros = " WHERE WaterUsers.Օperate = False "
        TarmacruTvyalnern()
    End Sub

    Private Sub mnuNaxordAmis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNaxordAmis.Click
        Dim KamaxorAmsativy, KamaxorAmTARI As Integer
        KamaxorAmsativy = Month(Now())
        KamaxorAmTARI = Year(Now)
        ' Month 1 rolls back to month 12 of the previous year; for example, month 5 gives month 4
        ' of the same year.
        If KamaxorAmsativy = 1 Then
            KamaxorAmsativy = 12
            KamaxorAmTARI = KamaxorAmTARI - 1
        Else
            KamaxorAmsativy = KamaxorAmsativy - 1
        End If
        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & KamaxorAmsativy & " AND YEAR(Amsativ) = " & KamaxorAmTARI
        TarmacruTvyalnern()
    End Sub

    Private Sub DataGridView2_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp
        ' Only a right-click on a data row opens the menu; that row is marked selected first, so
        ' Delete includes it.
        If e.RowIndex > -1 And e.Button = MouseButtons.Right Then
            DataGridView2.Rows(e.RowIndex).Selected = True
            ' MousePosition is in screen coordinates and is converted to grid coordinates for
            ' Show.
            Dim p As Point = DataGridView2.PointToClient(MousePosition)
            ' Mono's ContextMenuStrip.Show(control, x, y) leaves SourceControl empty, so the menu's
            ' commands read DataGridView2 itself.
            ContextMenuStrip1.Show(DataGridView2, p.X, p.Y)
        End If
    End Sub

    Private Sub DelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem.Click
        ' The menu opens at the click point, so its top-left corner, converted back to grid
        ' coordinates, hit-tests to the cell that was right-clicked; outside a cell nothing
        ' happens.
        Dim cms As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim cp As Point = DataGridView2.PointToClient(cms)
        Dim ht As DataGridView.HitTestInfo = DataGridView2.HitTest(cp.X, cp.Y)
        If ht.ColumnIndex < 0 OrElse ht.RowIndex < 0 Then
            Exit Sub
        End If
        Dim ms As New FormAyoVoch
        ms.Lab_MMS.Text = "Ցանկանում ե՞ք հեռացնել տվյալը"
        ' FormAyoVoch reports the answer through popAyoVoch, read after the modal dialog closes.
        ms.ShowDialog()
        If popAyoVoch Then
            Dim i As Long
            Dim Zapros1, Zapros2 As String
            Dim celVox As Object
            Dim Arajinkatarva As Integer
            ' Deletes every selected row, not only the clicked one, with one DELETE per row keyed
            ' by the ID in Cells(0).
            For i = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(i).Selected Then
                    celVox = DataGridView2.Rows(i).Cells(0).Value
                    Zapros1 = "DELETE FROM [Debts] " & " WHERE ID = " & celVox.ToString & "; "
                    ' A result of 0 stops the loop with a message; rows deleted before that point
                    ' stay deleted and the grid is not reloaded.
                    Arajinkatarva = MutqagriBazayum(Zapros1)
                    If Arajinkatarva = 0 Then
                        Dim ms1 As New FormHaxordagrutyun
                        ms1.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                        ms1.ShowDialog()
                        Exit Sub
                    End If
                End If
            Next i
            ' If no row was selected, the loop leaves Arajinkatarva at 0 and this message is
            ' shown.
            If Arajinkatarva = 0 Then
                Dim ms2 As New FormHaxordagrutyun
                ms2.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                ms2.ShowDialog()
            Else

                ' Reloads with the unchanged pZapros, so the same filter stays in effect after
                ' deletion.
                Zapros2 = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ " & " " & _
                                        "FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"
                DataGridErevaTvyal(Zapros2)
            End If
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Dim cms As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim cp As Point = DataGridView2.PointToClient(cms)
        Dim ht As DataGridView.HitTestInfo = DataGridView2.HitTest(cp.X, cp.Y)
        If ht.ColumnIndex < 0 OrElse ht.RowIndex < 0 Then
            Exit Sub
        End If
        ' Edits the row under the hit-tested point, not the whole selection.
        CaxsPartqAddEdit.pXmbagrum = Val(DataGridView2.Rows(ht.RowIndex).Cells(0).Value)
        CaxsPartqAddEdit.Button1.Text = "Խմբագրել"
        CaxsPartqAddEdit.pZapros = pZapros
        CaxsPartqAddEdit.pCopy = False
        CaxsPartqAddEdit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the search form as an MDI child of FormMain. Each combo item pairs a field name used
    ''' in the SQL with its Armenian caption. The form's buttons are bound to handlers of this form,
    ''' so the search result lands in DataGridView2.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim CucakElement As ImClacner.MyCucakEl
        Dim myNewForm As New CaxsPartqFind
        myNewForm.pKanchoxPatuhan = 3
        myNewForm.MdiParent = FormMain
        CucakElement = New ImClacner.MyCucakEl("Amsativ", "Ամսաթիվ")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("LastName", "Ազգանուն")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("FirstName", "Անուն")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("MiddleName", "Հայրանուն")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("Address", "Հասցե")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("WaterExpense", "Ծախսված ջուր")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        CucakElement = New ImClacner.MyCucakEl("money", "Գումարի չափ")
        myNewForm.ComboBox1.Items.Add(CucakElement)
        AddHandler myNewForm.ComboBox1.SelectedIndexChanged, AddressOf BacboxSelectedIndexChanged
        AddHandler myNewForm.ButtonFilter.Click, AddressOf HarcumFindClick
        AddHandler myNewForm.ButtonMutq.Click, AddressOf MutqagriTvyaln
        myNewForm.Show()
    End Sub
    Private Sub BacboxSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any runtime error in this handler, such as a missing selection or a control of another
        ' type at the expected index, is skipped and execution continues.
        On Error Resume Next

        Dim BacGC_lable As ImClacner.MyCucakEl = sender.SelectedItem
        Dim ComboBox_Arjeq As ComboBox = sender
        ' Index 4 of the find form's controls is the value combo and index 5 is the date picker;
        ' MutqagriTvyaln relies on the same positions.
        Dim GorcBacGC As ComboBox = ComboBox_Arjeq.Parent.Controls.Item(4)
        Dim GorcDt As DateTimePicker = ComboBox_Arjeq.Parent.Controls.Item(5)
        Select Case BacGC_lable.ID
            ' A date field shows only the date picker.
            Case "Amsativ"
                GorcDt.Visible = True
                GorcBacGC.Visible = False
            Case "LastName"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Items.Clear()
                GorcBacGC.Text = ""
            Case "FirstName"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Items.Clear()
                GorcBacGC.Text = ""
            Case "MiddleName"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Items.Clear()
                GorcBacGC.Text = ""
            Case "Address"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Text = ""
                ' Address is the only field whose value list is prefilled, with addresses from
                ' WaterUsers; the other text and number fields start empty for typed input.
                ComboBox_Lcru(GorcBacGC, "WaterUsers", "Address", "Address", "", True)
            Case "WaterExpense"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Items.Clear()
                GorcBacGC.Text = ""
            Case "money"
                GorcDt.Visible = False
                GorcBacGC.Visible = True
                GorcBacGC.Items.Clear()
                GorcBacGC.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Joins the ID of every ListBox item with spaces into one WHERE clause, then reloads and
    ''' closes the search form. The items alternate between conditions and And/Or connectors as
    ''' MutqagriTvyaln adds them; for example, "LastName = 'A'", "And", "money &gt; 100" give "
    ''' WHERE  LastName = 'A' And money &gt; 100".
    ''' </summary>
    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Button_Arjeq As Button = sender
        Dim G_Capaknery As String
        Dim List_Box1 As ListBox = Button_Arjeq.Parent.Controls.Item(3)
        Dim BacGC_lable As ImClacner.MyCucakEl
        pZapros = ""
        G_Capaknery = ""
        For i As Integer = 0 To List_Box1.Items.Count - 1
            BacGC_lable = List_Box1.Items.Item(i)
            G_Capaknery = G_Capaknery & " " & BacGC_lable.ID
        Next
        ' An empty list leaves pZapros empty, so every record loads, including users with Օperate
        ' True, unlike the menu filters.
        If Trim(G_Capaknery) <> "" Then
            pZapros = " WHERE " & G_Capaknery
        End If
        Dim SQL As String
        SQL = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ " & " " & _
"FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(SQL)
        sender.Parent.Close()
    End Sub
    ''' <summary>
    ''' Turns the chosen field, operator and value into one condition item whose ID holds the SQL
    ''' text and whose second argument holds the caption; it first adds an And/Or connector when the
    ''' list already holds a condition. The positions used are 3 for the list, 4 for the value
    ''' combo, 5 for the date picker, 6 for the operator, 9 for the And/Or container and 10 for the
    ''' field combo.
    ''' </summary>
    Private Sub MutqagriTvyaln(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Button_Arjeq As Button = sender
        Dim BacGC_Arjeq, SQL_Arjeq As ComboBox
        Dim BacGC_lable, Norm_BacGC As ImClacner.MyCucakEl
        Dim krxank_lab, SQL_lab As String
        Dim List_Box1 As ListBox = Button_Arjeq.Parent.Controls.Item(3)
        BacGC_Arjeq = Button_Arjeq.Parent.Controls.Item(6)
        SQL_Arjeq = Button_Arjeq.Parent.Controls.Item(10)
        Dim GorcBacGC As ComboBox = Button_Arjeq.Parent.Controls.Item(4)
        Dim RadAnd As RadioButton = Button_Arjeq.Parent.Controls.Item(9).Controls.Item(1)
        Dim GorcDt As DateTimePicker = Button_Arjeq.Parent.Controls.Item(5)
        ' A condition needs both a field and an operator; without either nothing is added.
        If SQL_Arjeq.SelectedItem Is Nothing Or BacGC_Arjeq.SelectedItem Is Nothing Then Exit Sub
        ' The caption starts with the field item's text and the operator text; the value is
        ' appended in each case below.
        krxank_lab = SQL_Arjeq.SelectedItem.ToString & " " & BacGC_Arjeq.SelectedItem.ToString
        Norm_BacGC = SQL_Arjeq.SelectedItem
        SQL_lab = Norm_BacGC.ID
        Select Case Norm_BacGC.ID
            Case "Amsativ"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                ' The date becomes an Access #month/day/year# literal; the escaped slash stays a
                ' literal slash instead of the culture's date separator.
                SQL_lab = SQL_lab & " #" & Format(GorcDt.Value, "MM\/dd\/yyyy") & "#"
                krxank_lab = krxank_lab & " " & GorcDt.Value
            Case "LastName"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                If BacGC_Arjeq.Text = "LIKE" Then
                    ' LIKE wraps the value in % for a contains-match; doubling single quotes keeps
                    ' an apostrophe in a name from ending the string literal.
                    SQL_lab = SQL_lab & " '" & "%" & Replace(Trim(GorcBacGC.Text), "'", "''") & "%'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                Else
                    SQL_lab = SQL_lab & " '" & Replace(Trim(GorcBacGC.Text), "'", "''") & "'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If
            Case "FirstName"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                If BacGC_Arjeq.Text = "LIKE" Then
                    SQL_lab = SQL_lab & " '" & "%" & Replace(Trim(GorcBacGC.Text), "'", "''") & "%'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                Else
                    SQL_lab = SQL_lab & " '" & Replace(Trim(GorcBacGC.Text), "'", "''") & "'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If
            Case "MiddleName"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                If BacGC_Arjeq.Text = "LIKE" Then
                    SQL_lab = SQL_lab & " '" & "%" & Replace(Trim(GorcBacGC.Text), "'", "''") & "%'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                Else
                    SQL_lab = SQL_lab & " '" & Replace(Trim(GorcBacGC.Text), "'", "''") & "'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If
            Case "Address"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                If BacGC_Arjeq.Text = "LIKE" Then
                    SQL_lab = SQL_lab & " '" & "%" & Replace(Trim(GorcBacGC.Text), "'", "''") & "%'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                Else
                    SQL_lab = SQL_lab & " '" & Replace(Trim(GorcBacGC.Text), "'", "''") & "'"
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If

            Case "WaterExpense"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                ' Numeric fields are inserted without quotes, so non-numeric text is refused here.
                ' The number is read in the culture IsNumeric checked it in and written with a dot.
                If IsNumeric(GorcBacGC.Text) = False Then
                    Dim ms4 As New FormHaxordagrutyun
                    ms4.Lab_SMS.Text = "Ներմուծեք թիվ"
                    ms4.ShowDialog()
                    Exit Sub
                Else
                    ' For example, "12,5" in a comma-decimal culture parses as 12.5 and is written
                    ' as 12.5.
                    SQL_lab = SQL_lab & " " & CDbl(GorcBacGC.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If
            Case "money"
                SQL_lab = SQL_lab & " " & BacGC_Arjeq.SelectedItem.ToString
                If IsNumeric(GorcBacGC.Text) = False Then
                    Dim ms5 As New FormHaxordagrutyun
                    ms5.Lab_SMS.Text = "Ներմուծեք թիվ"
                    ms5.ShowDialog()
                    Exit Sub
                Else
                    SQL_lab = SQL_lab & " " & CDbl(GorcBacGC.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    krxank_lab = krxank_lab & " " & Trim(GorcBacGC.Text)
                End If
        End Select
        ' The connector goes in before the new condition only when the list already holds a
        ' condition; the first item never carries one.
        If List_Box1.Items.Count > 0 Then
            Dim MyCucakElement_AndOR As ImClacner.MyCucakEl
            Dim AndOR, AndOR_lab As String
            ' RadAnd is item 1 inside control 9; when it is unchecked, Or is used.
            If RadAnd.Checked Then
                AndOR = "And"
                AndOR_lab = "և"
            Else
                AndOR = "Or"
                AndOR_lab = "Կամ"
            End If
            MyCucakElement_AndOR = New ImClacner.MyCucakEl(AndOR, AndOR_lab)

            List_Box1.Items.Add(MyCucakElement_AndOR)
        End If

        BacGC_lable = New ImClacner.MyCucakEl(SQL_lab, krxank_lab)
        List_Box1.Items.Add(BacGC_lable)
        ' Resets the inputs for the next condition; the value combo is made visible again even
        ' after a date condition.
        GorcBacGC.Visible = True
        BacGC_Arjeq.SelectedIndex = -1
        SQL_Arjeq.SelectedIndex = -1
        GorcBacGC.Text = ""
    End Sub

End Class
