''' <summary>
''' A form that lists water users from the WaterUsers table, showing each user's meter reading,
''' water expense and charge, payments and balance for the latest month found in Debts. The Load
''' handler builds eight fixed columns and then calls GriGridum with no filter. The filter button
''' opens a JeportFind dialog and hooks its ButtonFilter to HarcumFindClick. HarcumFindClick turns
''' the dialog's fields into an " AND (...)" fragment and calls GriGridum again with it. GriGridum
''' fills the grid cell by cell by column position, so the column order set in Load and the cell
''' indexes in GriGridum must stay in step.
''' </summary>
Public Class ReportsOpshi
    ''' <summary>
    ''' Holds the last filter fragment built by HarcumFindClick; it is reset to empty on each filter
    ''' click, and the grid itself receives the value only as a GriGridum argument.
    ''' </summary>
    Public pZapros As String

    'Կարգաբերումներ
    Private Sub ReportsOpshi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '-------------------------------------------------- Կարգաբերում է թվային տվյալների expense տեղեկատվական տարածքը --------------
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()                                                             'Մաքրում ենք տողերը
        DataGridView2.Refresh()                                                                'Թարմացնում ենք ցուցադրումը
        ' Columns are added by hand and cells are filled by index in GriGridum, so automatic
        ' columns would add extra ones and break the index mapping (0 number, 1 name, 2 address, 3
        ' reading, 4 expense, 5 charge, 6 payments, 7 balance).
        DataGridView2.AutoGenerateColumns = False                          'Չստեղծել սյուները ինքնուրույն
        DataGridView2.RowHeadersVisible = True                                          'Ցույց ենք տալիս տողերի վերնագրերի սյունը
        DataGridView2.RowHeadersWidth = 22                                               'Տողերի վերնագրերի սյան լայնությունը
        '------------------------------------------- ___ Առանձին սյուները _________--------------------

        'Համարը
        Dim col1 As New DataGridViewTextBoxColumn()
        With col1
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
        End With
        DataGridView2.Columns.Add(col1)

        Dim Col2 As New DataGridViewTextBoxColumn
        With Col2
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 180
        End With
        DataGridView2.Columns.Add(Col2)
      
        Dim Col6 As New DataGridViewTextBoxColumn
        With Col6
            .DataPropertyName = "Hasce"
            .HeaderText = "Հասցե"
            .Name = "Hasce"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 200
        End With
        DataGridView2.Columns.Add(Col6)

        Dim Col7 As New DataGridViewTextBoxColumn
        With Col7
            .DataPropertyName = "cucmunq"
            .HeaderText = "Ցուցմունք"
            .Name = "cucmunq"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Col7)

        Dim Col3 As New DataGridViewTextBoxColumn
        With Col3
            .DataPropertyName = "WaterExpense"
            .HeaderText = "Ծախսը խ/մ․"
            .Name = "WaterExpense"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 80
        End With
        DataGridView2.Columns.Add(Col3)
        
        Dim Col4 As New DataGridViewTextBoxColumn
        With Col4
            .DataPropertyName = "money"
            .HeaderText = "Վճարը"
            .Name = "money"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 60
        End With
        DataGridView2.Columns.Add(Col4)
     
        Dim Col5 As New DataGridViewTextBoxColumn
        With Col5
            .DataPropertyName = "vchar"
            .HeaderText = "Վճարումը"
            .Name = "vchar"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Col5)

        Dim Col8 As New DataGridViewTextBoxColumn
        With Col8
            .DataPropertyName = "partq"
            .HeaderText = "Պարտքը"
            .Name = "partq"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Col8)

        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect 'Ընտրելիը տողն է

        ' An empty fragment leaves only the fixed "Օperate = 0" condition, so the first fill lists
        ' every user whose Օperate value is 0.
        Call GriGridum(DataGridView2, "")

        '-------------------------------------------------- Կարգաբերում է թվային տվյալների expense տեղեկատվական տարածքը --------------

    End Sub

    Sub GriGridum(ByVal pGrid As DataGridView, ByVal pHarcum As String)

        ' The rows are cleared first so that SHaxoxIndex, counted from 0, always points at the row
        ' just added in the loop below.
        pGrid.Rows.Clear()                                                             'Մաքրում ենք տողերը

        Dim S_LeghatomsDataObj As New ClassDataUtil
        ' pHarcum is inserted raw after the fixed WHERE condition, so it must be empty or start
        ' with " AND ", as HarcumFindClick produces.
        Dim Vorovox As String = "SELECT ID, Address, Apartment, LastName, FirstName, MiddleName " & _
                                        "FROM WaterUsers " & _
                                        "WHERE (Օperate = 0) " & pHarcum & _
                                        " ORDER BY Address, Apartment, LastName, FirstName, MiddleName"

        Dim sqlObjectCnt As New OleDb.OleDbConnection(connectionString)
        Dim myCommand As New OleDb.OleDbCommand(Vorovox, sqlObjectCnt)               'Կատարողական գործողության օժանդակ կառուցվածքներ
        Dim myMatDataTable As New DataTable
        Dim myMatDataAdapter As New OleDb.OleDbDataAdapter(myCommand)

        ' The report month is the latest Amsativ in Debts; every per-user figure below is tied to
        ' it.
        Dim amsativ As String = S_LeghatomsDataObj.VeradarcruArgeqn("Select Max(Amsativ) As Mecaguyn From Debts", "Mecaguyn")

        If Trim(amsativ) <> "" Then
            ' Normalises the month to its first day, e.g. a maximum falling on the 17th of a month
            ' becomes the 1st of that month; the value is kept as a string and converted back with
            ' CDate where needed.
            amsativ = DateSerial(DateAndTime.Year(CDate(amsativ)), DateAndTime.Month(CDate(amsativ)), 1)
        Else
            ' With no Debts rows there is no report month, so the method returns with the grid
            ' already cleared and the title unchanged.
            Exit Sub
        End If

        Me.Text = " Ջրի վարձերի և պարտքերի ցուցակը " & Year(CDate(amsativ)) & "թ-ի " & HayerenAmis(CByte(Month(CDate(amsativ)))) & " ամսվա համար"

        Dim S_LeghatomsDataRow As DataRow
        Dim SHaxoxIndex As Integer

        Try

            myMatDataAdapter.Fill(myMatDataTable)

            sqlObjectCnt.Open()
            SHaxoxIndex = 0

            For Each S_LeghatomsDataRow In myMatDataTable.Rows

                pGrid.Rows.Add()
                ' Source columns follow the SELECT order: 0 ID, 1 Address, 2 Apartment, 3
                ' LastName, 4 FirstName; MiddleName (5) is not shown.
                pGrid.Rows(SHaxoxIndex).Cells(0).Value = S_LeghatomsDataRow.Item(0).ToString
                pGrid.Rows(SHaxoxIndex).Cells(1).Value = S_LeghatomsDataRow.Item(3).ToString & " " & S_LeghatomsDataRow.Item(4).ToString
                pGrid.Rows(SHaxoxIndex).Cells(2).Value = S_LeghatomsDataRow.Item(1).ToString & " " & S_LeghatomsDataRow.Item(2).ToString
                ' JrachaperTvyalner returns the meter reading for this user's ID; the ID text must
                ' convert to Long, or the Catch below ends the fill.
                pGrid.Rows(SHaxoxIndex).Cells(3).Value = JrachaperTvyalner(CLng(S_LeghatomsDataRow.Item(0).ToString))

                ' IDCaxsPartq returns both the consumed quantity and its money amount for the
                ' report month in one object, split into the expense and charge columns.
                Dim QanakGumar As ImClacner.ClasQanakGumar = IDCaxsPartq(CLng(S_LeghatomsDataRow.Item(0).ToString), CDate(amsativ))
                pGrid.Rows(SHaxoxIndex).Cells(4).Value = QanakGumar.Qanak
                pGrid.Rows(SHaxoxIndex).Cells(5).Value = QanakGumar.Gumar

                ' Sums this user's payments dated on or after the first day of the report month;
                ' the date is written as a #MM/dd/yyyy# literal, and the escaped slashes keep it
                ' in that form regardless of the system date separator.
                pGrid.Rows(SHaxoxIndex).Cells(6).Value = S_LeghatomsDataObj.VeradarcruArgeqn("SELECT SUM(money) As Gumar " & _
                                                                                               "FROM Payments " & _
                                                                                               "WHERE (WaterUserID = " & S_LeghatomsDataRow.Item(0).ToString & ") " & _
                                                                                               "AND (Amsativ >= #" & Format(CDate(amsativ), "MM\/dd\/yyyy") & "# );", "Gumar")

                pGrid.Rows(SHaxoxIndex).Cells(7).Value = S_LeghatomsDataObj.VeradarcruArgeqn("Select Balans From UserBalans Where ID = " & S_LeghatomsDataRow.Item(0).ToString, "Balans")

                SHaxoxIndex += 1

            Next

        Catch ex As Exception
            ' Any failure stops the fill silently, leaving only the rows added so far in the grid.
            Exit Sub
        Finally

            ' Runs on both success and failure, so the connection opened above is always closed.
            If sqlObjectCnt IsNot Nothing Then
                sqlObjectCnt.Close()
            End If

        End Try

    End Sub
   
    'Excel-ի վրա ուղղակի արտածում
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Sends the grid's current contents, including any filter result, to Excel.
        OutTvyalnerExcel(DataGridView2, False)
    End Sub
 
    'Ներկայացման ձևափոխություն
    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Numeric columns (number, expense, charge, payments) are right-aligned; address and name
        ' columns keep the default alignment.
        If e.ColumnIndex = 0 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ElseIf e.ColumnIndex = 7 Then
            ' The balance is coloured by sign: a positive value (debt) shows red, a negative one
            ' green, and zero keeps the default colour.
            If e.Value > 0 Then
                e.CellStyle.ForeColor = System.Drawing.Color.Red
            ElseIf e.Value < 0 Then
                e.CellStyle.ForeColor = System.Drawing.Color.Green
            End If
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim DialogObject As New JeportFind
        ' The dialog opens as an MDI child of FormMain, so it does not block this form.
        DialogObject.MdiParent = FormMain
        ' Filtering is handled here rather than in the dialog: the dialog's button click runs
        ' HarcumFindClick on this form.
        AddHandler DialogObject.ButtonFilter.Click, AddressOf HarcumFindClick
        DialogObject.Show()

    End Sub

    Private Sub HarcumFindClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim pButton As Button = CType(sender, Button)
        ' The text boxes are taken by their position in the dialog's Controls collection, so
        ' reordering the dialog's controls changes which field maps to which column.
        Dim txtAzganun As TextBox = CType(pButton.Parent.Controls(7), TextBox)                              'Տեքստային տուփ
        Dim txtAnun As TextBox = CType(pButton.Parent.Controls(9), TextBox)                              'Տեքստային տուփ
        Dim txtHayranun As TextBox = CType(pButton.Parent.Controls(5), TextBox)                              'Տեքստային տուփ
        Dim txtBnakaran As TextBox = CType(pButton.Parent.Controls(2), TextBox)                              'Տեքստային տուփ
        Dim cmbHasce As ComboBox = CType(pButton.Parent.Controls(1), ComboBox)

        pZapros = ""

        If Trim(txtAnun.Text) <> "" Then
            ' First name matches anywhere in the value ('%text%'), while the other fields below
            ' match only as a prefix ('text%'); single quotes are doubled so they stay inside the
            ' SQL string literal.
            pZapros = "  FirstName LIKE '%" & Replace(Trim(txtAnun.Text), "'", "''") & "%'"
        End If

        If Trim(txtAzganun.Text) <> "" Then
            ' Each condition after the first is joined with AND, so all filled fields must match
            ' at once.
            If pZapros = "" Then
                pZapros = " LastName LIKE '" & Replace(Trim(txtAzganun.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND LastName LIKE '" & Replace(Trim(txtAzganun.Text), "'", "''") & "%'"
            End If
        End If

        If Trim(txtHayranun.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " MiddleName LIKE '" & Replace(Trim(txtHayranun.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND MiddleName LIKE '" & Replace(Trim(txtHayranun.Text), "'", "''") & "%'"
            End If
        End If

        If Trim(cmbHasce.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " Address LIKE '" & Replace(Trim(cmbHasce.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND Address LIKE '" & Replace(Trim(cmbHasce.Text), "'", "''") & "%'"
            End If
        End If

        If Trim(txtBnakaran.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " Apartment LIKE '" & Replace(Trim(txtBnakaran.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND Apartment LIKE '" & Replace(Trim(txtBnakaran.Text), "'", "''") & "%'"
            End If
        End If


        If pZapros <> "" Then
            ' Wraps the conditions so they attach to the fixed WHERE clause, e.g. first name "Ann"
            ' and last name "Pet" give " AND (  FirstName LIKE '%Ann%' AND LastName LIKE 'Pet%')";
            ' with all fields empty the full list is reloaded.
            pZapros = " AND " & "(" & pZapros & ")"
        End If

        Call GriGridum(DataGridView2, pZapros)

        ' Closes the dialog once the grid has been refilled.
        sender.Parent.Close()

    End Sub

End Class
