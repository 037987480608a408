' Lists water users joined with their balances in a grid, and lets the user narrow that list
' either by one balance comparison on this form or by a chain of conditions built in a separate
' filter form. Every query uses the same SELECT text, and pZapros supplies the WHERE part that
' goes before ORDER BY, so it has to be set before the grid is reloaded. DataGridErevaTvyal binds
' the table that Populate returns to columns created once at load. For the filter form,
' MutqagriTvyaln adds condition and And/Or items to its list box, and HarcumFindClick joins their
' SQL fragments into pZapros, reloads the grid and closes that form.
Imports Microsoft.VisualBasic
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Data.OleDb
Imports System.Data
Public Class ReportsPartker
    ''' <summary>
    ''' Holds either an empty string or text beginning with " WHERE ", and every query build inserts
    ''' it between the join and ORDER BY. A later TarmacruTvyalnern call therefore reapplies
    ''' whichever filter was set last.
    ''' </summary>
    Public pZapros As String

    Private Sub ReportsPartker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting on the first operator item means Button1 has an operator to put into its WHERE
        ' clause even before the user picks one.
        ComboBox3.SelectedIndex = 0

        pZapros = ""

        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView2.Rows.Clear()
        Me.DataGridView2.Refresh()
        ' With automatic columns off, only the columns added below are shown, and each one takes
        ' its value from the query field named in its DataPropertyName.
        Me.DataGridView2.AutoGenerateColumns = False

        Me.DataGridView2.RowHeadersVisible = True
        Me.DataGridView2.RowHeadersWidth = 22

        ' Two columns bind WaterUsersID and this first one is hidden, so the visible number column
        ' sits at index 1 and Balans at index 4. CellFormatting relies on those indexes, so adding
        ' or reordering columns means changing it too.
        Dim Column2 As New DataGridViewTextBoxColumn
        With Column2
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "WaterUsersID"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(Column2)

        Dim Column21 As New DataGridViewTextBoxColumn
        With Column21
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
        End With
        DataGridView2.Columns.Add(Column21)

        Dim Column4 As New DataGridViewTextBoxColumn
        With Column4
            .DataPropertyName = "Hasce"
            .HeaderText = "Հասցե"
            .Name = "Hasce"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 200
        End With
        DataGridView2.Columns.Add(Column4)

        Dim Column3 As New DataGridViewTextBoxColumn
        With Column3
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 180
        End With
        DataGridView2.Columns.Add(Column3)

        Dim Column5 As New DataGridViewTextBoxColumn
        With Column5
            .DataPropertyName = "Balans"
            .HeaderText = "Պարտք"
            .Name = "Balans"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Column5)

        ' pZapros is empty at this point, so the load shows every user. The inner join leaves out
        ' users who have no UserBalans row, and iif turns a null address, apartment or middle name
        ' into an empty string before it is joined on.
        Dim pDG_SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, UserBalans.Balans  FROM WaterUsers INNER JOIN UserBalans ON WaterUsers.ID = UserBalans.ID " & pZapros & " ORDER BY WaterUsers.Address, WaterUsers.Apartment, WaterUsers.ID;"
        DataGridErevaTvyal(pDG_SQL)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
    End Sub
    ''' <summary>
    ''' Clears the old binding before setting the new table. The label counts the grid's rows after
    ''' the rebind, so it reflects the current filter.
    ''' </summary>
    Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView2.Rows.Clear()

        Me.DataGridView2.AutoGenerateColumns = False
        Me.DataGridView2.DataSource = Populate(pDG_SQL)
        Me.DataGridView2.Refresh()
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount
    End Sub

    ''' <summary>
    ''' Opens the connection before the Try block, so a failed Open throws before Fill is attempted.
    ''' Once it is open, Finally closes it even when Fill throws. The filled table is disconnected,
    ''' so the grid can bind to it after the close.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        ' Create and fill a DataTable.
        Dim con As New System.Data.OleDb.OleDbConnection(connectionString)
        con.Open() 
        Dim sda As New OleDbDataAdapter()
        Dim cmd As New OleDbCommand(sqlCommand, con)
        sda.SelectCommand = cmd 
        Dim dbDataTable As New DataTable()
        dbDataTable.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            sda.Fill(dbDataTable)
        Finally
            con.Close()
        End Try
        Return dbDataTable
    End Function
    ''' <summary>
    ''' Rebuilds the shared SELECT with the current pZapros, so callers set pZapros first and then
    ''' call this.
    ''' </summary>
    Public Sub TarmacruTvyalnern()

        Dim pDG_SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, UserBalans.Balans  FROM WaterUsers INNER JOIN UserBalans ON WaterUsers.ID = UserBalans.ID " & pZapros & " ORDER BY WaterUsers.Address, WaterUsers.Apartment, WaterUsers.ID;"
        DataGridErevaTvyal(pDG_SQL)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call OutTvyalnerExcel(DataGridView2, True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If the text is "1500,5" in a comma-decimal culture and the operator item is " >",
        ' pZapros becomes " WHERE UserBalans.Balans >1500.5". Any non-numeric text clears the
        ' filter and every row is shown again.
        If IsNumeric(TextBox4.Text) = True Then
            ' The operator items carry a leading space (" =", " >"), which keeps them apart from
            ' the column name. IsNumeric guards the number, which goes into the SQL without
            ' quotes, read in the culture that checked it and written with a dot.
            pZapros = " WHERE UserBalans.Balans " & ComboBox3.SelectedItem & CDbl(TextBox4.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            TarmacruTvyalnern()

        Else
            pZapros = ""
            TarmacruTvyalnern()
        End If
    End Sub

    Private Sub DataGridView2_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Index 1 is the visible number column and index 4 is Balans. A positive balance turns
        ' red, a negative one green, and zero keeps the default color.
        If e.ColumnIndex = 1 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ElseIf e.ColumnIndex = 4 Then
            If e.Value > 0 Then
                e.CellStyle.ForeColor = Color.Red
            ElseIf e.Value < 0 Then
                e.CellStyle.ForeColor = Color.Green
            End If
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the filter form as a child of FormMain. Each field item pairs a column name, kept
        ' as its ID and later used in the SQL, with the text the user sees. Adding the handlers
        ' here means the filter form's buttons act on this form's grid and pZapros.
        Dim FormQaxq As New CaxsPartqFind()
        FormQaxq.pKanchoxPatuhan = 3
        FormQaxq.MdiParent = FormMain
        Dim pDasht As ImClacner.MyCucakEl

        pDasht = New ImClacner.MyCucakEl("LastName", "Ազգանուն")
        FormQaxq.ComboBox1.Items.Add(pDasht)
        pDasht = New ImClacner.MyCucakEl("FirstName", "Անուն")
        FormQaxq.ComboBox1.Items.Add(pDasht)
        pDasht = New ImClacner.MyCucakEl("MiddleName", "Հայրանուն")
        FormQaxq.ComboBox1.Items.Add(pDasht)
        pDasht = New ImClacner.MyCucakEl("Address", "Հասցե")
        FormQaxq.ComboBox1.Items.Add(pDasht)
        pDasht = New ImClacner.MyCucakEl("Balans", "Պարտք")
        FormQaxq.ComboBox1.Items.Add(pDasht)

        AddHandler FormQaxq.ComboBox1.SelectedIndexChanged, AddressOf BacboxSelectedIndexChanged
        AddHandler FormQaxq.ButtonFilter.Click, AddressOf HarcumFindClick
        AddHandler FormQaxq.ButtonMutq.Click, AddressOf MutqagriTvyaln
        FormQaxq.Show()
    End Sub
    Private Sub BacboxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Any statement that fails is skipped and the handler carries on. This covers a selection
        ' that is not a MyCucakEl or a control at one of the indexes below that has a different
        ' type.
        On Error Resume Next
        Dim Tesak As ImClacner.MyCucakEl
        Tesak = sender.SelectedItem
        Dim senderComboBox As ComboBox = DirectCast(sender, ComboBox)
        ' These are positions in the filter form's Controls collection, so changing that form's
        ' control order breaks these casts.
        Dim bacvoComboBox As ComboBox = DirectCast(senderComboBox.Parent.Controls(4), ComboBox)
        Dim pDate1 As DateTimePicker = DirectCast(senderComboBox.Parent.Controls(5), DateTimePicker)

        ' Every field hides the date picker and shows the value box. Only Address fills that box
        ' with existing addresses through ComboBox_Lcru; the other fields clear it so the value is
        ' typed freely.
        Select Case Tesak.ID
            Case "LastName"
                pDate1.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""
            Case "FirstName"
                pDate1.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""
            Case "MiddleName"
                pDate1.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""
            Case "Address"
                pDate1.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Text = ""
                Call Module_Himnakan.ComboBox_Lcru(bacvoComboBox, "WaterUsers", "Address", "Address", "", True)
            Case "Balans"
                pDate1.Visible = False
                bacvoComboBox.Visible = True
                bacvoComboBox.Items.Clear()
                bacvoComboBox.Text = ""
        End Select
    End Sub

    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim ButtonX As Button = DirectCast(sender, Button)
        ' The list box alternates condition items with And/Or items, and each item's ID is an SQL
        ' fragment. For example, LastName = 'Smith', then And, then Balans > 100 are joined with
        ' spaces into " WHERE  LastName = 'Smith' And Balans > 100". An empty list leaves pZapros
        ' empty, which shows all rows.
        Dim ListBox1 As ListBox = DirectCast(ButtonX.Parent.Controls(3), ListBox)
        pZapros = ""
        Dim pZapr As String = ""
        For i As Integer = 0 To ListBox1.Items.Count - 1
            Dim pTesak1 As ImClacner.MyCucakEl = CType(ListBox1.Items(i), ImClacner.MyCucakEl)
            pZapr = pZapr & " " & pTesak1.ID
        Next i
        If Trim(pZapr) <> "" Then
            pZapros = " WHERE " & pZapr
        End If
        Dim pDG_SQL As String = "SELECT WaterUsers.ID As WaterUsersID, ( iif(WaterUsers.Address IS NULL,'', WaterUsers.Address) + ' ' + iif(WaterUsers.Apartment IS NULL,'', WaterUsers.Apartment)) As Hasce, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, UserBalans.Balans  FROM WaterUsers INNER JOIN UserBalans ON WaterUsers.ID = UserBalans.ID " & pZapros & " ORDER BY WaterUsers.Address, WaterUsers.Apartment, WaterUsers.ID;"
        DataGridErevaTvyal(pDG_SQL)
        ' Closes the filter form after the reload. pZapros keeps the built clause, so a later
        ' TarmacruTvyalnern call applies it again.
        sender.Parent.Close()
    End Sub

    Private Sub MutqagriTvyaln(ByVal sender As Object, ByVal e As EventArgs)
        ' Amen mi tvyaln avelacnelu hamar

        Dim ButtonX As Button = DirectCast(sender, Button)
        ' These indexes point into the filter form's Controls collection, as in
        ' BacboxSelectedIndexChanged. LComboBox2 holds the field items and LComboBox1 holds the
        ' operator.
        Dim LComboBox1 As ComboBox = DirectCast(ButtonX.Parent.Controls(6), ComboBox)
        Dim LComboBox2 As ComboBox = DirectCast(ButtonX.Parent.Controls(10), ComboBox)
        Dim bacvoComboBox As ComboBox = DirectCast(ButtonX.Parent.Controls(4), ComboBox)
        Dim ListBox1 As ListBox = DirectCast(ButtonX.Parent.Controls(3), ListBox)
        Dim LRadioButtonAnd As RadioButton = DirectCast(ButtonX.Parent.Controls(9).Controls(1), RadioButton)
        Dim pDate1 As DateTimePicker = DirectCast(ButtonX.Parent.Controls(5), DateTimePicker)

        ' A condition needs both a field and an operator; without either nothing is added.
        If LComboBox2.SelectedItem Is Nothing Or LComboBox1.SelectedItem Is Nothing Then Exit Sub
        ' pMutq is the text shown in the list box, while pVendacsArj builds the SQL fragment that
        ' becomes the item's ID.
        Dim pMutq As String = LComboBox2.SelectedItem.ToString & " " & LComboBox1.SelectedItem.ToString
        Dim pTesak As ImClacner.MyCucakEl = CType(LComboBox2.SelectedItem, ImClacner.MyCucakEl)
        Dim pVendacsArj As String = pTesak.ID

        ' Any field ID not listed here leaves the fragment as just the column name.
        Select Case pTesak.ID
            Case "LastName"
                pVendacsArj = pVendacsArj & " " & LComboBox1.SelectedItem.ToString
                If LComboBox1.Text = "LIKE" Then
                    ' Doubling single quotes keeps typed text inside one SQL literal, so O'Neil
                    ' with LIKE becomes LastName LIKE 'O''Neil%'. For names, LIKE matches values
                    ' that start with the text.
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                Else
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)

                End If
            Case "FirstName"
                pVendacsArj = pVendacsArj & " " & LComboBox1.SelectedItem.ToString
                If LComboBox1.Text = "LIKE" Then
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                Else
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                End If
            Case "MiddleName"
                pVendacsArj = pVendacsArj & " " & LComboBox1.SelectedItem.ToString
                If LComboBox1.Text = "LIKE" Then
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                Else
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                End If
            Case "Address"
                pVendacsArj = pVendacsArj & " " & LComboBox1.SelectedItem.ToString
                If LComboBox1.Text = "LIKE" Then
                    ' Address LIKE wraps the text on both sides, so "Main" becomes Address LIKE
                    ' '%Main%' and matches the text anywhere in the address.
                    pVendacsArj = pVendacsArj & " '%" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "%'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                Else
                    pVendacsArj = pVendacsArj & " '" & Replace(Trim(bacvoComboBox.Text), "'", "''") & "'"
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                End If
            Case "Balans"
                pVendacsArj = pVendacsArj & " " & LComboBox1.SelectedItem.ToString
                ' A balance condition needs a number because it is placed in the SQL unquoted,
                ' read in the culture IsNumeric checked it in and written with a dot. Otherwise the
                ' user is warned and nothing is added to the list.
                If Not IsNumeric(bacvoComboBox.Text) Then
                    Dim pForm As New FormHaxordagrutyun
                    pForm.Lab_SMS.Text = "Ներմուծեք թիվ"
                    pForm.ShowDialog()
                    Return
                Else
                    pVendacsArj = pVendacsArj & " " & CDbl(bacvoComboBox.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    pMutq = pMutq & " " & Trim(bacvoComboBox.Text)
                End If
        End Select

        ' The connector is added only after an existing item, so the list starts with a condition
        ' and then alternates with And/Or items. The connector's ID is the SQL keyword and its
        ' display text is the localized word.
        If ListBox1.Items.Count > 0 Then
            Dim Radioutyun As String
            Dim RadioutyunRus As String

            If LRadioButtonAnd.Checked Then
                RadioutyunRus = "And"
                Radioutyun = "և"

            Else
                RadioutyunRus = "Or"
                Radioutyun = "Կամ"
            End If
            Dim Radioutyun_CucakEl As New ImClacner.MyCucakEl(RadioutyunRus, Radioutyun)
            ListBox1.Items.Add(Radioutyun_CucakEl)
        End If
        Dim Elem As New ImClacner.MyCucakEl(pVendacsArj, pMutq)
        bacvoComboBox.Visible = True
        ListBox1.Items.Add(Elem)

        ' Clearing the selectors and the value box lets the next condition start empty, and the If
        ' check at the top then requires a new field and operator to be chosen.
        LComboBox1.SelectedIndex = -1
        LComboBox2.SelectedIndex = -1
        bacvoComboBox.Text = ""
    End Sub

End Class
