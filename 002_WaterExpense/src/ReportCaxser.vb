''' <summary>
''' Shows Debts rows joined to their WaterUsers in DataGridView2, first for the month of the newest
''' Debts date, then for any range or filter the user picks. The public field pZapros holds the
''' WHERE clause. The load handler and Button1 fill it from the two date pickers, and
''' HarcumFindClick fills it from conditions built on a CaxsPartqFind form. Each path appends it to
''' the same SELECT and passes the text to DataGridErevaTvyal, which binds the table that Populate
''' fills. Button3 opens the find form and wires its controls to handlers here, which reach them by
''' position in its Controls collection.
''' </summary>
Public Class ReportCaxser
    ''' <summary>
    ''' Starts as Nothing. It stays Nothing when the load handler returns early on an empty Debts
    ''' table, and it becomes an empty string when a filter is applied with no conditions, so that
    ''' query returns every joined row.
    ''' </summary>
    Public pZapros As String
    Private Sub ReportCaxser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker2.Value = Date.Today
        DateTimePicker3.Value = Date.Today

        Dim ClDU As New ClassDataUtil
        Dim murh, pMecAmsativ As String
        ' Reads the newest Amsativ in Debts so the first view opens on that month rather than on
        ' today's date.
        pMecAmsativ = ClDU.VeradarcruArgeqn("Select Max(Amsativ) As Mecaguyn From Debts", "Mecaguyn")
        If Trim(pMecAmsativ) <> "" Then
            ' Rebuilds the newest Debts date as the first of its month, held as text in the
            ' current culture and read back in it.
            pMecAmsativ = DateSerial(Year(pMecAmsativ), Month(pMecAmsativ), 1)
            DateTimePicker2.Value = pMecAmsativ
            ' pMecAmsativ still holds the first of the month here, so the month and year are re-read
            ' from it. A 30-day month gives its 30th, making the range cover the whole month of
            ' the latest entry.
            Dim opr As Integer = Date.DaysInMonth(Year(pMecAmsativ), Month(pMecAmsativ))
            pMecAmsativ = DateSerial(Year(pMecAmsativ), Month(pMecAmsativ), opr)
            DateTimePicker3.Value = pMecAmsativ
        Else
            ' A blank result means no Debts date was found. The message is shown and the handler
            ' returns before any grid column is made, so the grid stays empty until another query
            ' runs.
            Dim frm As New FormHaxordagrutyun
            frm.Lab_SMS.Text = "Տվյալները բացակայում են:"
            frm.ShowDialog()
            Return
        End If

        ' The slash is escaped so it is written literally whatever the culture's date separator,
        ' giving the month-first #…# literal that Jet SQL reads. Day 5 of month 3 becomes 03/05.
        pZapros = " WHERE Debts.Amsativ >= #" & Format(DateTimePicker2.Value, "MM\/dd\/yyyy") & "# And Debts.Amsativ <= #" & Format(DateTimePicker3.Value, "MM\/dd\/yyyy") & "#"

        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        ' With auto-generation off, only the columns added below appear. Each is bound through
        ' DataPropertyName, which must match an alias or field name in the SELECT.
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        ' Hidden column that carries the Debts row ID, aliased CaxsId in the query.
        Dim column As New DataGridViewTextBoxColumn
        With column
            .DataPropertyName = "CaxsId"
            .HeaderText = "CaxsId"
            .Name = "CaxsId"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(column)

        Dim column1 As New DataGridViewTextBoxColumn
        With column1
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
        End With
        DataGridView2.Columns.Add(column1)

        Dim column22 As New DataGridViewTextBoxColumn
        With column22
            .DataPropertyName = "Hasce"
            .HeaderText = "Հասցե"
            .Name = "Hasce"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 200
        End With
        DataGridView2.Columns.Add(column22)

        Dim column2 As New DataGridViewTextBoxColumn
        With column2
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 180
        End With
        DataGridView2.Columns.Add(column2)

        Dim column3 As New DataGridViewTextBoxColumn
        With column3
            .DataPropertyName = "WaterExpense"
            .HeaderText = "Ծախսը խ/մ․"
            .Name = "WaterExpense"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 80
        End With
        DataGridView2.Columns.Add(column3)

        Dim column4 As New DataGridViewTextBoxColumn
        With column4
            .DataPropertyName = "money"
            .HeaderText = "Գումարը"
            .Name = "money"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 60
        End With
        DataGridView2.Columns.Add(column4)

        Dim column5 As New DataGridViewTextBoxColumn
        With column5
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(column5)

        ' In Jet SQL, + yields Null if any part is Null, so the optional parts are wrapped in
        ' iif(… IS NULL, '', …). LastName and FirstName are not wrapped, so a Null in either makes
        ' the whole jrogt value Null.
        murh = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ  FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(murh)

        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
    End Sub
    ''' <summary>
    ''' Shared sink for every query path. It unbinds and clears the grid first so rows from the
    ''' previous query never mix with the new ones, then writes the new row count into Label_Qanak.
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
    ''' Opens a fresh OleDb connection for each call and fills a new DataTable in one round trip.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim connection As New OleDb.OleDbConnection(connectionString)
        connection.Open()
        Dim command As New OleDb.OleDbCommand(sqlCommand, connection)
        Dim adapter As New OleDb.OleDbDataAdapter
        adapter.SelectCommand = command
        Dim table As New DataTable
        ' An invariant locale makes the table's own sorting and comparisons independent of the
        ' user's culture.
        table.Locale = Globalization.CultureInfo.InvariantCulture
        Try
            adapter.Fill(table)
        Finally
            connection.Close()
        End Try
        Return table
    End Function
    ''' <summary>
    ''' Reruns the common SELECT with whatever pZapros currently holds.
    ''' </summary>
    Sub TarmacruTvyalnern()
        Dim murh As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ  FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(murh)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The second argument is passed through unchanged; its meaning is set by OutTvyalnerExcel.
        OutTvyalnerExcel(DataGridView2, True)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rebuilds the date range from the pickers, replacing any filter HarcumFindClick left in
        ' pZapros.
        pZapros = " WHERE Debts.Amsativ >= #" & Format(DateTimePicker2.Value, "MM\/dd\/yyyy") & "# And Debts.Amsativ <= #" & Format(DateTimePicker3.Value, "MM\/dd\/yyyy") & "#"
        TarmacruTvyalnern()
    End Sub
    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Indexes follow the order the columns were added: 0 CaxsId, 1 WaterUsersID, 2 Hasce, 3
        ' jrogt, 4 WaterExpense, 5 money, 6 Amsativ. The ID number, expense and sum are
        ' right-aligned.
        If (e.ColumnIndex = 1) Or (e.ColumnIndex = 4) Or (e.ColumnIndex = 5) Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The find form becomes an MDI child of FormMain, so it stays open beside this report.
        Dim fr As New CaxsPartqFind
        fr.pKanchoxPatuhan = 3
        fr.MdiParent = FormMain

        Dim BacX As ImClacner.MyCucakEl

        ' Each MyCucakEl pairs a column name, later written into the WHERE clause, with the label
        ' the user sees.
        BacX = New ImClacner.MyCucakEl("Amsativ", "Ամսաթիվ")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("LastName", "Ազգանուն")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("FirstName", "Անուն")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("MiddleName", "Հայրանուն")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("Address", "Հասցե")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("WaterExpense", "Ծախսված ջուր")
        fr.ComboBox1.Items.Add(BacX)
        BacX = New ImClacner.MyCucakEl("money", "Գումարի չափ")
        fr.ComboBox1.Items.Add(BacX)

        ' These handlers run here, not on the find form, so its buttons act on this report's grid
        ' and pZapros.
        AddHandler fr.ComboBox1.SelectedIndexChanged, AddressOf BacboxSelectedIndexChanged
        AddHandler fr.ButtonFilter.Click, AddressOf HarcumFindClick
        AddHandler fr.ButtonMutq.Click, AddressOf MutqagriTvyaln
        fr.Show()
    End Sub
    Private Sub BacboxSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The handler also fires when MutqagriTvyaln resets the selection to -1. With this
        ' statement, a failing line, such as reading ID from an empty selection, does not stop the
        ' run.
        On Error Resume Next
        Dim bx As ImClacner.MyCucakEl = sender.SelectedItem
        Dim cucak As ComboBox = CType(sender, ComboBox)
        ' Relies on the find form's control order: index 4 is the value combo and index 5 is the
        ' date picker. Reordering controls on that form breaks these casts.
        Dim Mutquyt As ComboBox = CType(cucak.Parent.Controls(4), ComboBox)
        Dim tarvc As DateTimePicker = CType(cucak.Parent.Controls(5), DateTimePicker)

        Select Case bx.ID
            ' Date fields take their value from the picker, so the free-text combo is hidden.
            Case "Amsativ"
                tarvc.Visible = True
                Mutquyt.Visible = False
            Case "LastName"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Items.Clear()
                Mutquyt.Text = ""
            Case "FirstName"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Items.Clear()
                Mutquyt.Text = ""
            Case "MiddleName"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Items.Clear()
                Mutquyt.Text = ""
            ' Address keeps its items because ComboBox_Lcru fills the combo with existing
            ' addresses from WaterUsers instead of clearing it.
            Case "Address"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Text = ""
                ComboBox_Lcru(Mutquyt, "WaterUsers", "Address", "Address", "", True)
            Case "WaterExpense"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Items.Clear()
                Mutquyt.Text = ""
            Case "money"
                tarvc.Visible = False
                Mutquyt.Visible = True
                Mutquyt.Items.Clear()
                Mutquyt.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Joins the ID of every list item with spaces. The list alternates condition, connector,
    ''' condition, so with items LastName LIKE '%ab%', And, money &gt; 100 the clause becomes WHERE
    ''' LastName LIKE '%ab%' And money &gt; 100. An empty list leaves pZapros empty and selects all
    ''' rows.
    ''' </summary>
    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim but As Button = CType(sender, Button)
        Dim DoorHanum As ListBox = CType(but.Parent.Controls(3), ListBox)
        pZapros = ""
        Dim pZap As String = ""
        For i As Integer = 0 To DoorHanum.Items.Count - 1
            Dim bx As ImClacner.MyCucakEl = DoorHanum.Items(i)
            pZap = pZap & " " & bx.ID
        Next
        If Trim(pZap) <> "" Then pZapros = " WHERE " & pZap

        Dim murh As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Debts.ID as CaxsId, Debts.WaterExpense, Debts.money, Debts.Amsativ  FROM Debts INNER JOIN WaterUsers ON Debts.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Debts.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(murh)
        ' Closes the find form after the grid is refreshed. Its condition list is discarded with
        ' it.
        sender.Parent.Close()
    End Sub
    Private Sub MutqagriTvyaln(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim but As Button = CType(sender, Button)
        ' Index 6 is the operator combo, 10 the field combo, 3 the condition list, and 9 a
        ' container whose child 1 is the And radio button.
        Dim Harcuyt As ComboBox = CType(but.Parent.Controls(6), ComboBox)
        Dim cucak As ComboBox = CType(but.Parent.Controls(10), ComboBox)
        Dim Mutquyt As ComboBox = CType(but.Parent.Controls(4), ComboBox)
        Dim DoorHanum As ListBox = CType(but.Parent.Controls(3), ListBox)
        Dim radHam As RadioButton = CType(but.Parent.Controls(9).Controls(1), RadioButton)
        Dim tarvc As DateTimePicker = CType(but.Parent.Controls(5), DateTimePicker)
        ' Both a field and an operator must be chosen. Otherwise nothing is added, with no
        ' message.
        If cucak.SelectedItem Is Nothing Or Harcuyt.SelectedItem Is Nothing Then Exit Sub
        ' Two strings grow in parallel: HashvSid is the SQL fragment stored as the item's ID, and
        ' SidLabel is the text shown in the list.
        Dim SidLabel As String = cucak.SelectedItem.ToString & " " & Harcuyt.SelectedItem.ToString
        Dim bacX As ImClacner.MyCucakEl = cucak.SelectedItem
        Dim HashvSid As String = bacX.ID
        Select Case bacX.ID
            Case "Amsativ"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                ' The date is written as a month-first literal, as in the date-range filter.
                HashvSid = HashvSid & " #" & Format(tarvc.Value, "MM\/dd\/yyyy") & "#"
                ' The label uses the picker value's default string form, which may include a time
                ' part.
                SidLabel = SidLabel & " " & tarvc.Value
            Case "LastName"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                ' LIKE wraps the text in % wildcards for a contains match: ab gives '%ab%'. Other
                ' operators compare with the text as typed. Single quotes are doubled, so O'Neil
                ' becomes 'O''Neil'.
                If Harcuyt.Text = "LIKE" Then
                    HashvSid = HashvSid & " '%" & Replace(Trim(Mutquyt.Text), "'", "''") & "%'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                Else
                    HashvSid = HashvSid & " '" & Replace(Trim(Mutquyt.Text), "'", "''") & "'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                End If
            Case "FirstName"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                If Harcuyt.Text = "LIKE" Then
                    HashvSid = HashvSid & " '%" & Replace(Trim(Mutquyt.Text), "'", "''") & "%'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                Else
                    HashvSid = HashvSid & " '" & Replace(Trim(Mutquyt.Text), "'", "''") & "'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                End If
            Case "MiddleName"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                If Harcuyt.Text = "LIKE" Then
                    HashvSid = HashvSid & " '%" & Replace(Trim(Mutquyt.Text), "'", "''") & "%'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                Else
                    HashvSid = HashvSid & " '" & Replace(Trim(Mutquyt.Text), "'", "''") & "'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                End If
            Case "Address"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                If Harcuyt.Text = "LIKE" Then
                    HashvSid = HashvSid & " '%" & Replace(Trim(Mutquyt.Text), "'", "''") & "%'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                Else
                    HashvSid = HashvSid & " '" & Replace(Trim(Mutquyt.Text), "'", "''") & "'"
                    SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
                End If
            Case "WaterExpense"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                If Not IsNumeric(Mutquyt.Text) Then
                    Dim frm As New FormHaxordagrutyun
                    frm.Lab_SMS.Text = "Ներմուծեք թիվ"
                    frm.ShowDialog()
                    Return
                End If
                ' The number is inserted unquoted after the IsNumeric check, read in the culture
                ' that checked it and written with a dot. On a failed check nothing is added and the
                ' selections stay as they were.
                HashvSid = HashvSid & " " & CDbl(Mutquyt.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
            Case "money"
                HashvSid = HashvSid & " " & Harcuyt.SelectedItem.ToString()
                If Not IsNumeric(Mutquyt.Text) Then
                    Dim frm As New FormHaxordagrutyun
                    frm.Lab_SMS.Text = "Ներմուծեք թիվ"
                    frm.ShowDialog()
                    Return
                End If
                HashvSid = HashvSid & " " & CDbl(Mutquyt.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SidLabel = SidLabel & " " & Trim(Mutquyt.Text)
        End Select

        ' A connector is inserted only when the list already holds a condition. This keeps the
        ' alternating pattern that HarcumFindClick joins, so the first item is never And or Or.
        If DoorHanum.Items.Count > 0 Then
            Dim txt1, txt2 As String
            ' The checked radio gives And, and any other state gives Or. The second text is the
            ' shown label.
            If radHam.Checked = True Then
                txt1 = "And"
                txt2 = "և"
            Else
                txt1 = "Or"
                txt2 = "Կամ"
            End If
            Dim bx As New ImClacner.MyCucakEl(txt1, txt2)
            DoorHanum.Items.Add(bx)
        End If

        Dim bx1 As New ImClacner.MyCucakEl(HashvSid, SidLabel)
        DoorHanum.Items.Add(bx1)

        ' Resetting both combos raises BacboxSelectedIndexChanged with no selection. The value
        ' combo is made visible again even if date mode had hidden it.
        Mutquyt.Visible = True
        Harcuyt.SelectedIndex = -1
        cucak.SelectedIndex = -1

        Mutquyt.Text = ""
    End Sub
End Class
