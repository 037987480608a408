' Lists payments joined with their water users in a grid, filtered by the WHERE fragment held in
' pZapros. Load builds the grid columns by hand and sets pZapros to the current month. The menu
' items replace pZapros and call TarmacruTvyalnern, which rebuilds the same SELECT and hands it to
' DataGridErevaTvyal, which binds the DataTable from Populate. Add and edit pass a payment ID and
' pZapros to VcharumnerAddEdit, and delete runs one DELETE per selected row and then reloads. The
' search button opens a CaxsPartqFind form and wires three handlers of this class to its controls;
' they collect conditions in its list box and, on filtering, replace pZapros with them.
Imports Microsoft.Office
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Public Class Vcharumner

    ''' <summary>
    ''' Either empty or a fragment that starts with a space and WHERE. It is spliced between the
    ''' JOIN and the ORDER BY of every query here, so it must be set before the SELECT is built. It
    ''' is also handed to VcharumnerAddEdit.
    ''' </summary>
    Public pZapros As String
    ''' <summary>
    ''' Read only in TarmacruTvyalnern. After a reload that returns rows, a value above zero is
    ''' passed to NshiGridiToxn together with the grid and 0.
    ''' </summary>
    Public pSelectTox As Int64


    Private Sub Vcharumner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Month and Year return plain integers, so in month 3 the fragment reads MONTH(Amsativ) =
        ' 3 plus the current year. Only users whose Օperate flag is False are included.
        pZapros = " WHERE WaterUsers.Օperate = False ANd MONTH(Amsativ) = " & Month(Date.Now) & " AND YEAR(Amsativ) = " & Year(Date.Now)

        ' The grid is emptied before columns are added. With AutoGenerateColumns off, only the
        ' five columns defined below appear, and each is bound through DataPropertyName to an
        ' alias in the SELECT.
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        ' This hidden column has to stay first. Double-click, edit and delete all read Cells(0) as
        ' the Payments ID.
        Dim tDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
        With tDataGridViewTextBoxColumn
            .DataPropertyName = "VcharumId"
            .HeaderText = "VcharumId"
            .Name = "VcharumId"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(tDataGridViewTextBoxColumn)

        tDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With tDataGridViewTextBoxColumn
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 60
        End With
        DataGridView2.Columns.Add(tDataGridViewTextBoxColumn)

        tDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With tDataGridViewTextBoxColumn
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 260
        End With
        DataGridView2.Columns.Add(tDataGridViewTextBoxColumn)

        tDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With tDataGridViewTextBoxColumn
            .DataPropertyName = "money"
            .HeaderText = "Վճարում"
            .Name = "money"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(tDataGridViewTextBoxColumn)

        tDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With tDataGridViewTextBoxColumn
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 90
        End With
        DataGridView2.Columns.Add(tDataGridViewTextBoxColumn)

        ' The aliases match the column DataPropertyNames. jrogt joins last, first and middle name
        ' with +. iif puts '' in place of a null MiddleName so that the whole name is not lost.
        ' Rows are sorted by date and then by user ID.
        Dim sql As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(sql)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

    End Sub

    ''' <summary>
    ''' Unbinds the grid, binds whatever Populate returns, and writes the resulting RowCount into
    ''' Label_Qanak after its fixed prefix.
    ''' </summary>
    Public Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.AutoGenerateColumns = False

        DataGridView2.DataSource = Me.Populate(pDG_SQL)
        DataGridView2.Refresh()
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount
    End Sub

    ''' <summary>
    ''' Fill runs inside Try, so the Finally closes the connection even when the query throws, and
    ''' the exception still reaches the caller. A query that matches nothing gives a table with its
    ''' columns and no rows. The invariant locale governs how the DataTable compares and sorts
    ''' strings.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim con As New OleDbConnection(connectionString)
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim DT As DataTable

        Call con.Open()
        cmd = New OleDbCommand(sqlCommand, con)
        da = New OleDbDataAdapter()
        da.SelectCommand = cmd
        DT = New DataTable()
        DT.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            da.Fill(DT)
        Finally
            con.Close()
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Reloads the grid with the current pZapros. Every menu filter ends here, and this is the only
    ''' reload path that applies pSelectTox.
    ''' </summary>
    Public Sub TarmacruTvyalnern()
        Dim sql As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(sql)
        If DataGridView2.RowCount > 0 And pSelectTox > 0 Then
            NshiGridiToxn(DataGridView2, pSelectTox, 0)
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        OutTvyalnerExcel(DataGridView2, True)
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick

        ' A click on a column header has RowIndex -1 and is ignored.
        If e.RowIndex > -1 Then
            Dim ToNum As Object = DataGridView2.Rows(e.RowIndex).Cells(0).Value
            ' Convert.ToString turns Nothing or DBNull into an empty string, and Val of that gives
            ' 0. That is the same value the add button sends.
            VcharumnerAddEdit.pXmbagrum = Val(Convert.ToString(ToNum))
            VcharumnerAddEdit.Button1.Text = "Խմբագրել"
            VcharumnerAddEdit.pZapros = pZapros
            VcharumnerAddEdit.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' A pXmbagrum of 0 opens the dialog in add mode.
        VcharumnerAddEdit.pXmbagrum = 0
        VcharumnerAddEdit.Button1.Text = "Ավելացնել"
        VcharumnerAddEdit.pZapros = pZapros
        VcharumnerAddEdit.ShowDialog()
    End Sub

    Private Sub AmsovToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmsovToolStripMenuItem.Click
        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & Month(Date.Now) & " AND YEAR(Amsativ) = " & Year(Date.Now)
        TarmacruTvyalnern()
    End Sub

    Private Sub BolornToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BolornToolStripMenuItem.Click
        pZapros = " WHERE WaterUsers.Օperate = False "
        TarmacruTvyalnern()
    End Sub

    Private Sub mnuNaxordAmis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNaxordAmis.Click
        ' Steps back one month. Month 1 becomes 12 of the previous year, and month 7 becomes month
        ' 6 of the same year.
        Dim tMonth As Integer = Month(Date.Now)
        Dim tYear As Integer = Year(Date.Now)
        If tMonth = 1 Then
            tMonth = 12
            tYear = tYear - 1
        Else
            tMonth = tMonth - 1
        End If
        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & tMonth & " AND YEAR(Amsativ) = " & tYear
        TarmacruTvyalnern()
    End Sub

    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Indexes follow the order in which the columns were added, so 1 is WaterUsersID and 3 is
        ' money, both right-aligned as numbers.
        If e.ColumnIndex = 1 Or e.ColumnIndex = 3 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    Private Sub DataGridView2_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp
        ' Setting Selected does not clear rows that are already selected. The delete command
        ' therefore acts on every row selected at that moment.
        If (e.RowIndex > -1) And e.Button = Windows.Forms.MouseButtons.Right Then
            Me.DataGridView2.Rows(e.RowIndex).Selected = True
            ' MousePosition is in screen coordinates. PointToClient converts it to grid
            ' coordinates for Show.
            Dim Mouse As Point = Me.DataGridView2.PointToClient(MousePosition)
            ' Mono's ContextMenuStrip.Show(control, x, y) leaves SourceControl empty, so the menu's
            ' commands read DataGridView2 itself.
            ContextMenuStrip1.Show(Me.DataGridView2, Mouse.X, Mouse.Y)
        End If
    End Sub

    Private Sub DelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem.Click

        ' The clicked cell is recovered from the menu's top-left screen position, which was the
        ' mouse point when the menu opened. That point is converted to grid coordinates and
        ' hit-tested.
        Dim tMPoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim pPoint = DataGridView2.PointToClient(tMPoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(pPoint.X, pPoint.Y)

        ' The test is a Boolean, so the False and Else branches do nothing. Only a hit on a data
        ' cell goes on.
        Select Case hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0
            Case False

            Case True
                Dim vEltFormAyoVoch As New FormAyoVoch()
                vEltFormAyoVoch.Lab_MMS.Text = "Ցանկանում ե՞ք հեռացնել տվյալը"
                vEltFormAyoVoch.ShowDialog()
                ' popAyoVoch is read after the modal question form closes. Only True goes ahead
                ' with the deletion.
                If popAyoVoch = True Then
                    Dim tMutq As Integer
                    Dim iScroll As Int64
                    Dim ToNum As Object
                    ' Every selected row is deleted by its hidden ID. The first failed DELETE,
                    ' where MutqagriBazayum returns 0, shows a message and exits without
                    ' reloading. Rows deleted before it stay deleted, and the grid keeps showing
                    ' the old rows.
                    For iScroll = 0 To DataGridView2.RowCount - 1
                        'Ջնջելու տողերը ստուգում ենք սկիզբ
                        If DataGridView2.Rows(iScroll).Selected = True Then
                            ToNum = DataGridView2.Rows(iScroll).Cells(0).Value
                            Dim tStr As String = "DELETE FROM [Payments]  WHERE ID = " & ToNum.ToString & "; "
                            tMutq = MutqagriBazayum(tStr)
                            If tMutq = 0 Then
                                Dim ElFormHaxordagrutyun As New FormHaxordagrutyun()
                                ElFormHaxordagrutyun.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                                ElFormHaxordagrutyun.ShowDialog()
                                Exit Sub
                            End If
                        End If
                    Next
                    ' tMutq holds the result of the last DELETE. If no row was selected, no DELETE
                    ' ran and tMutq is still at its default 0, so the error message is shown
                    ' instead of a reload.
                    If tMutq = 0 Then
                        Dim ElFormHaxordagrutyun As New FormHaxordagrutyun()
                        ElFormHaxordagrutyun.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                        ElFormHaxordagrutyun.ShowDialog()
                    Else
                        ' Reloads through DataGridErevaTvyal directly with the unchanged pZapros,
                        ' so pSelectTox is not applied here.
                        Dim sql As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"
                        DataGridErevaTvyal(sql)
                    End If
                End If

            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same menu-position hit test as delete, then opens VcharumnerAddEdit in edit mode
    ''' for the payment under that point.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Dim tMPoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim pPoint = DataGridView2.PointToClient(tMPoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(pPoint.X, pPoint.Y)
        Select Case hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0
            Case False

            Case True
                ' Val on the hidden ID cell gives the numeric Payments ID. A missing value gives
                ' 0.
                VcharumnerAddEdit.pXmbagrum = Val(DataGridView2.Rows(hti.RowIndex).Cells(0).Value)
                VcharumnerAddEdit.Button1.Text = "Խմբագրել"
                VcharumnerAddEdit.pZapros = pZapros
                VcharumnerAddEdit.ShowDialog()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Each click creates a new, non-modal search form that is an MDI child of FormMain. ComboBox1
    ''' gets MyCucakEl items, each pairing a field name that is used verbatim in SQL with a display
    ''' caption.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim tCucakEl As ImClacner.MyCucakEl

        Dim ElCaxsPartqFind As New CaxsPartqFind()
        ElCaxsPartqFind.pKanchoxPatuhan = 3
        ElCaxsPartqFind.MdiParent = FormMain

        tCucakEl = New ImClacner.MyCucakEl("Amsativ", "Ամսաթիվ")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        tCucakEl = New ImClacner.MyCucakEl("LastName", "Ազգանուն")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        tCucakEl = New ImClacner.MyCucakEl("FirstName", "Անուն")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        tCucakEl = New ImClacner.MyCucakEl("MiddleName", "Հայրանուն")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        tCucakEl = New ImClacner.MyCucakEl("Address", "Հասցե")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        tCucakEl = New ImClacner.MyCucakEl("money", "Գումարի չափ")
        ElCaxsPartqFind.ComboBox1.Items.Add(tCucakEl)
        ' These handlers belong to this form but run on the search form's controls. They find the
        ' other controls through Parent.Controls by fixed index, so the order of controls on the
        ' search form must stay as it is.
        AddHandler ElCaxsPartqFind.ComboBox1.SelectedIndexChanged, AddressOf BacboxSelectedIndexChanged
        AddHandler ElCaxsPartqFind.ButtonFilter.Click, AddressOf HarcumFindClick
        AddHandler ElCaxsPartqFind.ButtonMutq.Click, AddressOf MutqagriTvyaln
        ElCaxsPartqFind.Show()


    End Sub

    ''' <summary>
    ''' Switches the value input by field: the date picker at index 5 for Amsativ, or the combo at
    ''' index 4 for the rest. On Error Resume Next keeps errors, such as a cleared selection, from
    ''' being raised.
    ''' </summary>
    Private Sub BacboxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        Dim tMyCucakEl As ImClacner.MyCucakEl = sender.SelectedItem
        Dim tCBox As ComboBox = CType(sender, ComboBox)
        Dim tCBox2 As ComboBox = CType(tCBox.Parent.Controls(4), ComboBox)
        Dim tDateT As DateTimePicker = CType(tCBox.Parent.Controls(5), DateTimePicker)
        Select Case tMyCucakEl.ID
            Case "Amsativ"
                tDateT.Visible = True
                tCBox2.Visible = False
            Case "LastName"
                tDateT.Visible = False
                tCBox2.Visible = True
                tCBox2.Items.Clear()
                tCBox2.Text = ""
            Case "FirstName"
                tDateT.Visible = False
                tCBox2.Visible = True
                tCBox2.Items.Clear()
                tCBox2.Text = ""
            Case "MiddleName"
                tDateT.Visible = False
                tCBox2.Visible = True
                tCBox2.Items.Clear()
                tCBox2.Text = ""
            Case "Address"
                tDateT.Visible = False
                tCBox2.Visible = True
                tCBox2.Text = ""
                ' Only Address fills the value combo with existing WaterUsers addresses. The other
                ' fields clear its items, so the value is typed.
                ComboBox_Lcru(tCBox2, "WaterUsers", "Address", "Address", "", True)
            Case "money"
                tDateT.Visible = False
                tCBox2.Visible = True
                tCBox2.Items.Clear()
                tCBox2.Text = ""
        End Select


    End Sub

    ''' <summary>
    ''' Joins the ID of every list item with spaces into a new WHERE. For example, the items
    ''' LastName LIKE 'Ab%', And, money &gt; 100 give " WHERE  LastName LIKE 'Ab%' And money &gt;
    ''' 100". The fragment replaces pZapros whole, so the Օperate = False condition is not part of
    ''' it. An empty list gives no WHERE, so every payment is listed.
    ''' </summary>
    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer
        Dim tButton As Button = CType(sender, Button)
        Dim tListBox As ListBox = CType(tButton.Parent.Controls(3), ListBox)
        Dim tSQLDataGr As String
        pZapros = ""

        Dim tString As String = ""

        Dim tData As ImClacner.MyCucakEl
        For i = 0 To tListBox.Items.Count - 1
            tData = tListBox.Items(i)
            tString = tString & " " & tData.ID
        Next

        If Trim(tString) <> "" Then
            pZapros = " WHERE " & tString
        End If

        tSQLDataGr = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, Payments.ID as VcharumId, Payments.money, Payments.Amsativ  FROM Payments INNER JOIN WaterUsers ON Payments.WaterUserID = WaterUsers.ID " & pZapros & " ORDER BY Payments.Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(tSQLDataGr)
        ' Late binding through sender closes the search form after the grid has been reloaded.
        sender.parent.close()
    End Sub

    ''' <summary>
    ''' Builds one condition from the search form's controls and adds it to the list. The controls
    ''' are: operator combo at 6, field combo at 10, value combo at 4, list at 3, date picker at 5,
    ''' and the And radio button as child 1 of control 9. tField collects the SQL text and tText the
    ''' caption shown in the list.
    ''' </summary>
    Private Sub MutqagriTvyaln(ByVal sender As Object, ByVal e As EventArgs)
        Dim tButton As Button = CType(sender, Button)
        Dim tCBoxL As ComboBox = CType(tButton.Parent.Controls(6), ComboBox)
        Dim tCBoxN As ComboBox = CType(tButton.Parent.Controls(10), ComboBox)
        Dim tCBoxA As ComboBox = CType(tButton.Parent.Controls(4), ComboBox)
        Dim tListBox As ListBox = CType(tButton.Parent.Controls(3), ListBox)
        Dim tRadioButton As RadioButton = CType(tButton.Parent.Controls(9).Controls(1), RadioButton)
        Dim tDatePick As DateTimePicker = CType(tButton.Parent.Controls(5), DateTimePicker)

        ' A condition needs both a field and an operator; without either nothing is added.
        If tCBoxN.SelectedItem Is Nothing Or tCBoxL.SelectedItem Is Nothing Then Exit Sub
        Dim tText As String = tCBoxN.SelectedItem.ToString & " " & tCBoxL.SelectedItem.ToString

        Dim tMyCucakEl As ImClacner.MyCucakEl = tCBoxN.SelectedItem
        Dim tField As String = tMyCucakEl.ID

        ' In each branch the operator item's text goes verbatim between the field name and the
        ' value.
        Select Case tMyCucakEl.ID
            Case "Amsativ"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                ' The #...# literal is read month first, hence MM/dd/yyyy, its slashes escaped so
                ' that no other date separator replaces them. tText shows the local date format
                ' and is for display only.
                tField = tField & " #" & Format(tDatePick.Value, "MM\/dd\/yyyy") & "#"
                tText = tText & " " & tDatePick.Value
            Case "LastName"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                ' For names, LIKE adds % only at the end, which makes it a prefix match: Ab
                ' becomes LastName LIKE 'Ab%'. Doubling single quotes keeps a value such as O'Neil
                ' inside its literal as 'O''Neil'.
                If tCBoxL.Text = "LIKE" Then
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "%'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                Else
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                End If
            Case "FirstName"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                If tCBoxL.Text = "LIKE" Then
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "%'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                Else
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                End If
            Case "MiddleName"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                If tCBoxL.Text = "LIKE" Then
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "%'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                Else
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                End If
            Case "Address"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                If tCBoxL.Text = "LIKE" Then
                    ' For addresses, LIKE wraps the value in % on both sides, so any address that
                    ' contains the text matches.
                    tField = tField & " '%" & Replace(Trim(tCBoxA.Text), "'", "''") & "%'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                Else
                    tField = tField & " '" & Replace(Trim(tCBoxA.Text), "'", "''") & "'"
                    tText = tText & " " & Trim(tCBoxA.Text)
                End If

            Case "money"
                tField = tField & " " & tCBoxL.SelectedItem.ToString
                ' A non-numeric amount shows a message and adds nothing. A numeric amount is
                ' inserted without quotes, read in the culture IsNumeric checked it in and written
                ' with a dot.
                If IsNumeric(tCBoxA.Text) = False Then
                    Dim ElFormHaxordagrutyun As New FormHaxordagrutyun()
                    ElFormHaxordagrutyun.Lab_SMS.Text = "Ներմուծեք թիվ"
                    ElFormHaxordagrutyun.ShowDialog()
                    Exit Sub
                Else
                    ' For example, 12,5 typed under a culture whose decimal separator is a comma
                    ' is written as 12.5.
                    tField = tField & " " & CDbl(tCBoxA.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    tText = tText & " " & Trim(tCBoxA.Text)
                End If
        End Select

        ' A connector goes only between conditions. The first condition enters the list alone, and
        ' each later one is preceded by an And or Or item chosen by the radio button. The item's
        ' ID is the SQL keyword and its caption is the displayed word.
        If tListBox.Items.Count > 0 Then
            Dim tRab As String
            Dim tKam As String
            Dim tMiacum As ImClacner.MyCucakEl
            If tRadioButton.Checked = True Then
                tRab = "And"
                tKam = "և"
            Else
                tRab = "Or"
                tKam = "Կամ"
            End If
            tMiacum = New ImClacner.MyCucakEl(tRab, tKam)
            tListBox.Items.Add(tMiacum)
        End If

        Dim tCanc As ImClacner.MyCucakEl = New ImClacner.MyCucakEl(tField, tText)
        tListBox.Items.Add(tCanc)

        ' Clears the operator, field and value so the next condition starts empty, and shows the
        ' value combo again.
        tCBoxA.Visible = True
        tCBoxL.SelectedIndex = -1
        tCBoxN.SelectedIndex = -1

        tCBoxA.Text = ""

    End Sub


End Class
