' Shows payments joined to their water users in a grid, filtered by a WHERE clause kept in
' pZapros. On load the date range defaults to the month of the latest payment, and Button1
' rebuilds the clause from the two date pickers. Button3 opens a CaxsPartqFind form whose buttons
' call back into this form to collect conditions in its list box and then run them. Every query
' path builds the same SELECT around pZapros and hands it to DataGridErevaTvyal, which binds the
' DataTable from Populate and shows the row count. The handlers for the filter form reach its
' controls by child index, so they depend on that form's control order.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Public Class ReportVcharumner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WHERE clause shared by all query paths, with a leading space so it can be spliced directly
    ''' after the JOIN. Load, Button1_Click and HarcumFindClick write it, and TarmacruTvyalnern
    ''' reads it. It stays Nothing if Load returns early.
    ''' </summary>
    Public pZapros As String

    Private Sub ReportVcharumner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Today without the time of day, so both pickers hold midnight.
        DateTimePicker2.Value = Date.Today
        DateTimePicker3.Value = Date.Today

        Dim pMecAmsativ As String
        ' Reads the latest Amsativ over all payments as text. A blank result is treated as "no
        ' payments".
        pMecAmsativ = (New ClassDataUtil).VeradarcruArgeqn("Select Max(Amsativ) As Mecaguyn From Payments", "Mecaguyn")
        If Trim(pMecAmsativ) <> "" Then
            ' Snaps the latest payment date to the first of its month. For example, a latest
            ' payment on the 17th becomes the 1st of that month.
            pMecAmsativ = CStr(DateSerial(Year(CDate(pMecAmsativ)), Month(CDate(pMecAmsativ)), 1))
            DateTimePicker2.Value = CDate(pMecAmsativ)
            ' DaysInMonth gives the last day of that same month, for example 30 for a 30-day month
            ' or 29 for a leap-year February. The upper picker therefore ends the range on the
            ' month's last day.
            Dim pAmsi_Ories As Integer = Date.DaysInMonth(Year(CDate(pMecAmsativ)), Month(CDate(pMecAmsativ)))
            pMecAmsativ = CStr(DateSerial(Year(CDate(pMecAmsativ)), Month(CDate(pMecAmsativ)), pAmsi_Ories))
            DateTimePicker3.Value = CDate(pMecAmsativ)
        Else
            Dim Haxordagrutyun As New FormHaxordagrutyun
            Haxordagrutyun.Lab_SMS.Text = "Տվյալները բացակայում են:"
            Haxordagrutyun.ShowDialog()
            ' Returning here skips both the column setup and the first query, so the grid stays
            ' empty for this form instance.
            Return
        End If

        ' The backslash makes each slash literal, so the Access #MM/dd/yyyy# date literal keeps
        ' its slashes whatever the current culture's date separator is. Both bounds are midnight
        ' dates, so the range covers whole days.
        pZapros = " WHERE Payments.Amsativ >= #" & Format(DateTimePicker2.Value, "MM\/dd\/yyyy") & "# And Payments.Amsativ <= #" & Format(DateTimePicker3.Value, "MM\/dd\/yyyy") & "#"

        ' Clears any binding and rows before the columns are created by hand. With
        ' AutoGenerateColumns off, only these columns are shown, matched to query fields by
        ' DataPropertyName.
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        ' Hidden column placed at index 0, which shifts the visible columns. The CellFormatting
        ' handler relies on WaterUsersID being at index 1 and money at index 4.
        Dim colCaxsId As New DataGridViewTextBoxColumn
        With colCaxsId
            .DataPropertyName = "CaxsId"
            .HeaderText = "CaxsId"
            .Name = "CaxsId"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(colCaxsId)

        Dim colWaterUsersID As New DataGridViewTextBoxColumn
        With colWaterUsersID
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
        End With
        DataGridView2.Columns.Add(colWaterUsersID)


        Dim colHasce As New DataGridViewTextBoxColumn
        With colHasce
            .DataPropertyName = "Hasce"
            .HeaderText = "Հասցե"
            .Name = "Hasce"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 200
        End With
        DataGridView2.Columns.Add(colHasce)


        Dim colJrogt As New DataGridViewTextBoxColumn
        With colJrogt
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 180
        End With
        DataGridView2.Columns.Add(colJrogt)

        Dim colMoney As New DataGridViewTextBoxColumn
        With colMoney
            .DataPropertyName = "money"
            .HeaderText = "Վճարում"
            .Name = "money"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(colMoney)

        Dim colAmsativ As New DataGridViewTextBoxColumn
        With colAmsativ
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(colAmsativ)

        ' The iif calls turn a NULL Address, Apartment or MiddleName into an empty string before
        ' concatenation, so a missing part does not empty the combined text. Rows are ordered by
        ' payment date, then by user.
        Dim SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"

        DataGridErevaTvyal(SQL)
        ' The selection mode is set only after the data is bound.
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

    End Sub

    Public Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        ' The DataSource is detached before Rows.Clear, because a DataGridView refuses to clear
        ' rows while it is data-bound.
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.AutoGenerateColumns = False

        DataGridView2.DataSource = Populate(pDG_SQL)

        DataGridView2.Refresh()
        ' Reports the grid's row count after binding.
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount
    End Sub

    ''' <summary>
    ''' Runs a SELECT and returns its rows as a new DataTable. The connection is closed in Finally
    ''' even if Fill throws. The invariant Locale fixes how the table itself compares and formats
    ''' values.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim oConn As New OleDbConnection(connectionString)
        Dim dataAdapter As OleDbDataAdapter
        Dim cmd As OleDbCommand
        oConn.Open()

        cmd = New OleDbCommand(sqlCommand, oConn)
        dataAdapter = New OleDbDataAdapter
        dataAdapter.SelectCommand = cmd

        Dim table As New DataTable
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            dataAdapter.Fill(table)
        Finally
            oConn.Close()
        End Try

        Return table

    End Function

    ''' <summary>
    ''' Re-runs the standard query with whatever pZapros currently holds, so callers must set
    ''' pZapros first.
    ''' </summary>
    Public Sub TarmacruTvyalnern()
        Dim SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"


        DataGridErevaTvyal(SQL)

    End Sub

    'Արտահանում Excel-իում
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Exports the rows currently shown in the grid.
        OutTvyalnerExcel(DataGridView2, True)
    End Sub


    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Builds the same date-range clause as Load, from the current picker values, replacing any
        ' filter built through the CaxsPartqFind form.
        pZapros = " WHERE Payments.Amsativ >= #" & Format(DateTimePicker2.Value, "MM\/dd\/yyyy") & "# And Payments.Amsativ <= #" & Format(DateTimePicker3.Value, "MM\/dd\/yyyy") & "#"
        TarmacruTvyalnern()

    End Sub


    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting

        ' Right-aligns the number and payment-amount columns. The indexes count the hidden CaxsId
        ' column at 0.
        If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' A new filter form is created on every click, and each instance gets its own handlers
        ' that write back into this form's pZapros and grid.
        Dim CaxsPartqFind_T As New CaxsPartqFind
        CaxsPartqFind_T.pKanchoxPatuhan = 3
        CaxsPartqFind_T.MdiParent = FormMain

        'Բեռնում ենք առաջին կոմբո բոկսի բառարանը
        Dim oComponent As ImClacner.MyCucakEl
        ' Each item pairs a column name, used as its ID in the SQL, with the label shown to the
        ' user. The Select Case blocks in the two handlers below switch on these IDs.
        oComponent = New ImClacner.MyCucakEl("Amsativ", "Ամսաթիվ")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)
        oComponent = New ImClacner.MyCucakEl("LastName", "Ազգանուն")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)
        oComponent = New ImClacner.MyCucakEl("FirstName", "Անուն")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)
        oComponent = New ImClacner.MyCucakEl("MiddleName", "Հայրանուն")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)
        oComponent = New ImClacner.MyCucakEl("Address", "Հասցե")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)
        oComponent = New ImClacner.MyCucakEl("money", "Գումարի չափ")
        CaxsPartqFind_T.ComboBox1.Items.Add(oComponent)

        'Կցում ենք BacboxSelectedIndexChanged-ը, որը որոշում է, թե որ դաշտերը ցույց տալ՝ կախված ընտրված դաշտից
        AddHandler CaxsPartqFind_T.ComboBox1.SelectedIndexChanged, AddressOf BacboxSelectedIndexChanged

        'Կանչում ԵՆՔ HarcumFindClick
        AddHandler CaxsPartqFind_T.ButtonFilter.Click, AddressOf HarcumFindClick

        'Կանչում Ենք Mutqagri Tvyaln
        AddHandler CaxsPartqFind_T.ButtonMutq.Click, AddressOf MutqagriTvyaln

        CaxsPartqFind_T.Show()


    End Sub

    'Կախված առաջին ցուցակում ընտրված դաշտից՝ որոշում է, թե որ դաշտերը ցույց տալ
    Private Sub BacboxSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' sender is late-bound here; it is the field ComboBox of the filter form.
        Dim oComponent As ImClacner.MyCucakEl = sender.SelectedItem

        Dim ayloComboBox As ComboBox = CType(sender, ComboBox)

        'Ստանում ենք արժեքի ցուցակը, որը նախօրոք թաքցված էր
        Dim bacvoComboBox As ComboBox = CType(ayloComboBox.Parent.Controls(4), ComboBox)

        'Ստանում ենք ամսաթվի ընտրիչը, որը նախօրոք թաքցված էր
        Dim bacvoDateTimePicker As DateTimePicker = CType(ayloComboBox.Parent.Controls(5), DateTimePicker)


        Select Case oComponent.ID

            ' Dates are entered with the picker, and every other field uses the value ComboBox.
            Case "Amsativ"
                bacvoDateTimePicker.Visible = True
                bacvoComboBox.Visible = False

            Case "LastName"
                bacvoDateTimePicker.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""


            Case "FirstName"
                bacvoDateTimePicker.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""

            Case "MiddleName"
                bacvoDateTimePicker.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""


            Case "Address"
                bacvoDateTimePicker.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Text = ""
                ' Only Address fills the value list, from WaterUsers.Address. The other text
                ' fields leave it empty for free typing.
                ComboBox_Lcru(bacvoComboBox, "WaterUsers", "Address", "Address", "", True)

            Case "money"
                bacvoDateTimePicker.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""

        End Select

    End Sub

    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Button_T As Button = CType(sender, Button)

        ' Controls(3) of the filter form is the list of collected conditions.
        Dim listBox_T As ListBox = Button_T.Parent.Controls(3)

        pZapros = ""
        Dim tmp As String = ""

        ' The list alternates condition items and And/Or items, as MutqagriTvyaln adds them.
        ' Joining their IDs with spaces yields SQL, for example "LastName LIKE 'Ab%' And money >
        ' 100".
        For i As Integer = 0 To listBox_T.Items.Count - 1
            Dim ImClacnerMyCucakEl As ImClacner.MyCucakEl = CType(listBox_T.Items(i), ImClacner.MyCucakEl)
            tmp = tmp & " " & ImClacnerMyCucakEl.ID
        Next

        ' An empty list leaves pZapros blank, so the query returns every payment.
        If Trim(tmp) <> "" Then
            pZapros = " WHERE " & tmp
        End If

        Dim SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"

        ' The query runs before the filter form closes. Control reaches the close only if the
        ' query did not throw.
        DataGridErevaTvyal(SQL)
        'closeing the request form
        sender.Parent.Close()
    End Sub

    ''' <summary>
    ''' Turns the chosen field, operator and value into one list entry: pagiID holds the SQL
    ''' fragment and pagiEl holds the readable text. Controls(10) is the field, Controls(6) the
    ''' operator, Controls(9).Controls(1) the And radio button.
    ''' </summary>
    Private Sub MutqagriTvyaln(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Button_T As Button = CType(sender, Button)

        Dim bacetrComboBox As ComboBox = CType(Button_T.Parent.Controls(6), ComboBox)

        Dim ayloComboBox As ComboBox = CType(Button_T.Parent.Controls(10), ComboBox)

        Dim bacvoComboBox As ComboBox = CType(Button_T.Parent.Controls(4), ComboBox)

        Dim ListBox_T As ListBox = CType(Button_T.Parent.Controls(3), ListBox)

        Dim radioButtonAnd As RadioButton = CType(Button_T.Parent.Controls(9).Controls(1), RadioButton)

        Dim DateTimePicker_T As DateTimePicker = CType(Button_T.Parent.Controls(5), DateTimePicker)

        ' A condition needs both a field and an operator; without either nothing is added.
        If ayloComboBox.SelectedItem Is Nothing Or bacetrComboBox.SelectedItem Is Nothing Then Exit Sub
        'Form the row of text labels
        Dim pagiEl As String = ayloComboBox.SelectedItem.ToString & " " & bacetrComboBox.SelectedItem.ToString


        'Form the row of id labels
        Dim oComponent As ImClacner.MyCucakEl = CType(ayloComboBox.SelectedItem, ImClacner.MyCucakEl)
        ' The field's ID is the column name that starts the SQL fragment.
        Dim pagiID As String = oComponent.ID

        Select Case oComponent.ID
            'The date field takes its value from the date picker
            Case "Amsativ"
                ' The date is written as an Access literal, while the display text uses the picker
                ' value's default string form.
                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString

                'Form both the text and id labels
                pagiID = pagiID & " #" & Format(DateTimePicker_T.Value, "MM\/dd\/yyyy") & "#"

                pagiEl = pagiEl & " " & DateTimePicker_T.Value


            Case "LastName"

                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString
                If bacetrComboBox.Text = "LIKE" Then
                    ' LIKE adds a trailing %, so it matches names that start with the typed text;
                    ' for example, Ab becomes 'Ab%'. Single quotes are doubled, so O'Neil becomes
                    ' 'O''Neil'.
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                Else
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                End If

            Case "FirstName"

                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString
                If bacetrComboBox.Text = "LIKE" Then
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                Else
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                End If

            Case "MiddleName"

                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString
                If bacetrComboBox.Text = "LIKE" Then
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                Else
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                End If

            Case "Address"
                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString
                If bacetrComboBox.Text = "LIKE" Then
                    ' For Address, LIKE wraps the text in % on both sides, so it matches the text
                    ' anywhere in the address rather than only at the start.
                    pagiID = pagiID & " '%" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                Else
                    pagiID = pagiID & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)
                End If

            Case "money"

                pagiID = pagiID & " " & bacetrComboBox.SelectedItem.ToString

                ' The amount goes into the SQL unquoted, so it must be numeric. Empty text also
                ' fails this check, and no condition is added. It is read in the culture that
                ' checked it and written with a dot.
                If IsNumeric(bacvoComboBox.Text) = False Then
                    Dim Haxordagrutyun As New FormHaxordagrutyun
                    Haxordagrutyun.Lab_SMS.Text = "Ներմուծեք թիվ"
                    Haxordagrutyun.ShowDialog()
                    Return
                End If

                pagiID = pagiID & " " & CDbl(bacvoComboBox.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                pagiEl = pagiEl & " " & Trim(bacvoComboBox.Text)

        End Select

        'insertting or
        If ListBox_T.Items.Count > 0 Then
            ' A connector is added only when the list already has an entry. The list therefore
            ' always reads condition, connector, condition, and never begins with a connector.
            Dim Namak_And_Or As String
            Dim pagiEL_And_Or As String
            If radioButtonAnd.Checked = True Then
                Namak_And_Or = "And"
                pagiEL_And_Or = "և"
            Else
                Namak_And_Or = "Or"
                pagiEL_And_Or = "Կամ"
            End If
            ' The ID holds the SQL keyword and the text holds the shown word, for example And
            ' paired with its local label.
            Dim andOrEl As ImClacner.MyCucakEl = New ImClacner.MyCucakEl(Namak_And_Or, pagiEL_And_Or)
            ListBox_T.Items.Add(andOrEl)
        End If

        Dim paymanEl As ImClacner.MyCucakEl = New ImClacner.MyCucakEl(pagiID, pagiEl)
        ListBox_T.Items.Add(paymanEl)

        ' Resetting both combos to index -1 raises SelectedIndexChanged on the field combo with no
        ' selected item. Making the value box visible afterwards restores the default editor for
        ' the next entry.
        bacvoComboBox.Visible = True
        bacetrComboBox.SelectedIndex = -1
        ayloComboBox.SelectedIndex = -1
        bacvoComboBox.Text = ""
    End Sub

End Class
