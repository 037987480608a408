''' <summary>
''' Lists water-meter readings joined with their subscriber and meter in DataGridView2, filtered by
''' the WHERE clause held in pZapros, and deletes readings together with the charges that depend on
''' them. Load builds the fixed columns and shows the current month. The menu items, the find form
''' and the add dialog change or pass on pZapros, and TarmacruTvyalnern re-runs the query with it.
''' Deletion walks the selected rows and removes every reading of that subscriber on that date. It
''' then calls LracruArgeqnern, which fills pmyContol with each active meter's previous and next
''' readings, and then KatariPopoxutyun, which reads that array to rebuild the Debts row. The two
''' must run in that order for each subscriber and date.
''' </summary>
Public Class Cucmunqner
    ''' <summary>
    ''' Holds either an empty string (no filter) or a clause starting with " WHERE ", which is
    ''' spliced between FROM and ORDER BY in every grid query and handed to CucmunqAddEdit.
    ''' </summary>
    Public pZapros As String
    ''' <summary>
    ''' After each refresh by TarmacruTvyalnern, this value is passed to NshiGridiToxn with column
    ''' 0; values of zero or less skip that step.
    ''' </summary>
    Public pSelectTox As Int64
    ''' <summary>
    ''' Holds one entry per active meter of one subscriber, rebuilt by LracruArgeqnern and read by
    ''' KatariPopoxutyun, so its contents belong to the subscriber and date last passed to
    ''' LracruArgeqnern.
    ''' </summary>
    Private pmyContol() As ImClacner.Cucmungner

    Private Sub Cucmunqner_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Starts on readings dated in the current calendar month, keeping only rows where both the
        ' subscriber's and the meter's Օperate flag are False.
        pZapros = " WHERE WaterUsers.Օperate = False ANd WaterMeter.Օperate = False ANd MONTH(Amsativ) = " & Month(Date.Now) & " AND YEAR(Amsativ) = " & Year(Date.Now)

        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22

        ' AutoGenerateColumns is False, so these six columns are the only ones shown, and each
        ' DataPropertyName must match an alias in the SELECT below. The hidden tID carries the
        ' reading's own ID.
        Dim Column0 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column0
            .DataPropertyName = "tID"
            .HeaderText = "tID"
            .Name = "tID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Visible = False
        End With
        DataGridView2.Columns.Add(Column0)

        Dim Column1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column1
            .DataPropertyName = "WaterUsersID"
            .HeaderText = "Համար"
            .Name = "WaterUsersID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
        End With
        DataGridView2.Columns.Add(Column1)

        Dim Column2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column2
            .DataPropertyName = "jrogt"
            .HeaderText = "Բաժանորդ"
            .Name = "jrogt"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 240
        End With
        DataGridView2.Columns.Add(Column2)

        Dim Column3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column3
            .DataPropertyName = "Code"
            .HeaderText = "Ջրաչափի կոդը"
            .Name = "Code"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 110
        End With
        DataGridView2.Columns.Add(Column3)

        Dim Column4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column4
            .DataPropertyName = "Cucmunq"
            .HeaderText = "Ցուցմունքը"
            .Name = "Cucmunq"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Column4)

        Dim Column5 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With Column5
            .DataPropertyName = "Amsativ"
            .HeaderText = "Ամսաթիվ"
            .Name = "Amsativ"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(Column5)

        ' In Access SQL, + with a Null operand yields Null, so the iif swaps a missing MiddleName
        ' for an empty string; without it, subscribers lacking one would get a blank name.
        Dim Barev3 As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, WaterMeter.Code, Cucmunqner.Cucmunq, Cucmunqner.Amsativ, Cucmunqner.ID as tID " & _
            " FROM (WaterUsers INNER JOIN WaterMeter ON WaterUsers.ID = WaterMeter.WaterUserID) INNER JOIN Cucmunqner ON WaterMeter.ID = Cucmunqner.WaterMeterID " & _
            pZapros & " ORDER BY Amsativ, WaterUsers.ID;"

        DataGridErevaTvyal(Barev3)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh DataTable for the given SQL. It clears the old source first so
    ''' that the manually added columns are reused rather than duplicated, and it updates the row
    ''' count label.
    ''' </summary>
    Sub DataGridErevaTvyal(pDG_SQL As String)
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.DataSource = Populate(pDG_SQL)
        DataGridView2.Refresh()
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount

        ' Sets the date format after binding, so Amsativ values display as day/month/year whatever
        ' the machine culture is.
        DataGridView2.Columns("Amsativ").DefaultCellStyle.Format = "dd/MM/yyyy"

    End Sub
    ''' <summary>
    ''' Runs one SELECT and returns its rows in a DataTable with invariant locale. The connection is
    ''' closed in Finally even when Fill throws, and the exception still reaches the caller.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim connection As New System.Data.OleDb.OleDbConnection(connectionString)
        connection.Open()
        Dim command As New System.Data.OleDb.OleDbCommand(sqlCommand, connection)
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        da.SelectCommand = command
        Dim dt As New DataTable
        '-------------------------------
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        '-------------------------------
        Try
            da.Fill(dt)
        Finally
            connection.Close()
        End Try
        Return dt

    End Function
    ''' <summary>
    ''' Re-runs the standard grid query with the current pZapros. Every filter change goes through
    ''' here, so the column list stays the same as the one Load uses.
    ''' </summary>
    Sub TarmacruTvyalnern()
        Dim Barev3 As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, WaterMeter.Code, Cucmunqner.Cucmunq, Cucmunqner.Amsativ, Cucmunqner.ID as tID " & _
            " FROM (WaterUsers INNER JOIN WaterMeter ON WaterUsers.ID = WaterMeter.WaterUserID) INNER JOIN Cucmunqner ON WaterMeter.ID = Cucmunqner.WaterMeterID " & _
            pZapros & " ORDER BY Amsativ, WaterUsers.ID;"
        DataGridErevaTvyal(Barev3)
        ' And evaluates both sides here; the reselection happens only when rows came back and a
        ' positive pSelectTox is set.
        If DataGridView2.RowCount > 0 And pSelectTox > 0 Then
            NshiGridiToxn(DataGridView2, pSelectTox, 0)
        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        OutTvyalnerExcel(DataGridView2, False)

    End Sub

    ''' <summary>
    ''' pXmbagrum 0 and the button caption put the shared CucmunqAddEdit form into adding mode. It
    ''' receives the current filter and is shown modally.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        CucmunqAddEdit.pXmbagrum = 0
        CucmunqAddEdit.Button1.Text = "Ավելացնել"
        CucmunqAddEdit.pZapros = pZapros
        CucmunqAddEdit.ShowDialog()
    End Sub

    Private Sub AmsovToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AmsovToolStripMenuItem.Click
        ' Unlike the Load filter, this one checks only the subscriber's Օperate flag, so readings
        ' of meters with Օperate True also appear.
        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & Month(Date.Now) & " AND YEAR(Amsativ) = " & Year(Date.Now)
        TarmacruTvyalnern()
    End Sub

    Private Sub BolornToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BolornToolStripMenuItem.Click
        ' Drops the date condition and shows every reading of active subscribers.
        pZapros = " WHERE WaterUsers.Օperate = False "
        TarmacruTvyalnern()
    End Sub
    Private Sub mnuNaxordAmis_Click(sender As Object, e As EventArgs) Handles mnuNaxordAmis.Click
        ' Steps back one calendar month with a year rollover; for example, month 1 of year Y
        ' becomes month 12 of year Y-1, and month 7 becomes month 6 of the same year.
        Dim vAmis As Int32 = Month(Date.Now)
        Dim vTari As Int32 = Year(Date.Now)
        If vAmis = 1 Then
            vAmis = 12
            vTari -= 1
        Else
            vAmis -= 1
        End If

        pZapros = " WHERE WaterUsers.Օperate = False AND MONTH(Amsativ) = " & vAmis & " AND YEAR(Amsativ) = " & vTari
        TarmacruTvyalnern()
    End Sub
    ''' <summary>
    ''' Each click opens a new CucmunqFind as an MDI child. Its filter button is wired to
    ''' HarcumFindClick, which builds pZapros from that form's fields.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim FormFind As New CucmunqFind()
        FormFind.MdiParent = FormMain
        AddHandler FormFind.ButtonFilter.Click, AddressOf HarcumFindClick
        FormFind.Show()
    End Sub
    ''' <summary>
    ''' Builds pZapros from the find form's fields, ANDing each non-empty field. If every field is
    ''' empty, the clause stays empty and all readings are listed with no Օperate filter.
    ''' </summary>
    Private Sub HarcumFindClick(sender As Object, e As EventArgs)
        Dim knopka As Button = DirectCast(sender, Button)
        ' Fields are taken by position in the find form's Controls collection (8, 6, 4, 2, 1, then
        ' 1 and 0 inside the group box). Reordering those controls would make these casts fail or
        ' read the wrong field.
        Dim TextFirstName As TextBox = knopka.Parent.Controls(8)
        Dim TextLastName As TextBox = knopka.Parent.Controls(6)
        Dim TextMiddleName As TextBox = knopka.Parent.Controls(4)
        Dim TextCodeJrach As TextBox = knopka.Parent.Controls(2)
        Dim gbAmis As GroupBox = knopka.Parent.Controls(1)
        Dim DT_Sk As DateTimePicker = gbAmis.Controls(1)
        Dim DT_Bn As DateTimePicker = gbAmis.Controls(0)


        pZapros = ""
        ' The first name matches anywhere in the text, while last and middle names match as
        ' prefixes and the meter code must match exactly. Single quotes are doubled so they stay
        ' inside the SQL literal.
        If Trim(TextFirstName.Text) <> "" Then pZapros = "  FirstName LIKE '%" & Replace(Trim(TextFirstName.Text), "'", "''") & "%'"
        If Trim(TextLastName.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " LastName LIKE '" & Replace(Trim(TextLastName.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND LastName LIKE '" & Replace(Trim(TextLastName.Text), "'", "''") & "%'"
            End If
        End If
        If Trim(TextMiddleName.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " MiddleName LIKE '" & Replace(Trim(TextMiddleName.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND MiddleName LIKE '" & Replace(Trim(TextMiddleName.Text), "'", "''") & "%'"
            End If
        End If
        If Trim(TextCodeJrach.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " Code = '" & Replace(Trim(TextCodeJrach.Text), "'", "''") & "'"
            Else
                pZapros = pZapros & " AND Code = '" & Replace(Trim(TextCodeJrach.Text), "'", "''") & "'"
            End If
        End If
        ' A non-empty second picker turns the condition into an inclusive date range; otherwise
        ' only readings on exactly the first picker's date are kept.
        If Trim(DT_Sk.Text) <> "" Then
            If Trim(DT_Bn.Text) <> "" Then  'Jamashrjaneri tarberak
                If pZapros = "" Then
                    ' The escaped slashes keep "/" literal whatever the culture's date separator
                    ' is, so the #MM/dd/yyyy# literal is read month-first.
                    pZapros = " (Amsativ >= #" & Format(DT_Sk.Value, "MM\/dd\/yyyy") & "# And Amsativ <= #" & Format(DT_Bn.Value, "MM\/dd\/yyyy") & "#)"
                Else
                    pZapros = pZapros & " AND (Amsativ >= #" & Format(DT_Sk.Value, "MM\/dd\/yyyy") & "# And Amsativ <= #" & Format(DT_Bn.Value, "MM\/dd\/yyyy") & "#)"
                End If

            Else 'Mia amsativ
                If pZapros = "" Then
                    pZapros = " Amsativ = #" & Format(DT_Sk.Value, "MM\/dd\/yyyy") & "#"
                Else
                    pZapros = pZapros & " AND Amsativ = #" & Format(DT_Sk.Value, "MM\/dd\/yyyy") & "#"
                End If
            End If
        End If

        ' Wrapping in WHERE (...) lets the shared query builders insert the clause unchanged, or
        ' insert nothing when no field was filled.
        If pZapros <> "" Then
            pZapros = " WHERE (" & pZapros & ")"
        End If

        TarmacruTvyalnern()
        ' The find form closes only after the grid has been refreshed with the new filter.
        sender.Parent.Close()
    End Sub

    Private Sub DataGridView2_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Columns 1 and 4 are the numeric subscriber number and reading, so they are
        ' right-aligned.
        If e.ColumnIndex = 1 Or e.ColumnIndex = 4 Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub DataGridView2_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp
        ' Selects the row under a right-click before showing the menu, so Delete sees at least
        ' that row as selected.
        If e.RowIndex > -1 And e.Button = System.Windows.Forms.MouseButtons.Right Then
            DataGridView2.Rows(e.RowIndex).Selected = True
            Dim clientPoint = DataGridView2.PointToClient(MousePosition)
            ' Mono's ContextMenuStrip.Show(control, x, y) leaves SourceControl empty, so the menu's
            ' commands read DataGridView2 itself.
            ContextMenuStrip1.Show(DataGridView2, clientPoint.X, clientPoint.Y)
        End If

    End Sub

    Private Sub DelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DelToolStripMenuItem.Click
        Dim Rez As Int32
        ' The hit test at the menu's top-left corner checks that the menu was opened over a data
        ' cell. Opened anywhere else, Delete does nothing.
        Dim pozicia As Point = New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim res As Point = DataGridView2.PointToClient(pozicia)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(res.X, res.Y)
        If Not (hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0) Then
            ' Mkrcoxakanum
            Exit Sub
        End If

        Dim Forma As New FormAyoVoch()
        Forma.Lab_MMS.Text = "Ցանկանում ե՞ք հեռացնել տվյալը"
        Forma.ShowDialog()
        ' Jnselu vacharq
        If popAyoVoch = True Then
            Dim pJrogtagorcox As Int64 = 0
            Dim pJrogtagorcoxAmis As Date
            ' Each selected row is handled, not only the right-clicked one.
            For i As Int64 = 0 To DataGridView2.RowCount - 1
                If DataGridView2.Rows(i).Selected = True Then
                    ' Cell 5 is Amsativ and cell 1 is WaterUsersID, following the column order
                    ' built in Load.
                    Dim pAmsativ As Date = DataGridView2.Rows(i).Cells.Item(5).Value
                    ' The delete is keyed by subscriber and date, not by the row's tID, so it
                    ' removes that date's readings from all of the subscriber's meters at once.
                    Dim barev As String = "DELETE FROM [Cucmunqner]  WHERE Amsativ = #" & Format(pAmsativ, "MM\/dd\/yyyy") & "#" & _
                        "  AND WaterMeterID IN (Select ID From WaterMeter Where WaterUserID = " & _
                        DataGridView2.Rows(i).Cells.Item(1).Value & "); "
                    Rez = MutqagriBazayum(barev)

                    ' Jnjel jramasnakan hashvi pakacnery
                    If Rez > 0 Then
                        ' Rows come back ordered by Amsativ, then WaterUsers.ID. So one
                        ' subscriber's meters on one date sit together and trigger one
                        ' recalculation; each other date of the subscriber triggers its own.
                        If pJrogtagorcox <> Val(DataGridView2.Rows(i).Cells.Item(1).Value) Or pJrogtagorcoxAmis <> pAmsativ Then
                            pJrogtagorcox = Val(DataGridView2.Rows(i).Cells.Item(1).Value)
                            pJrogtagorcoxAmis = pAmsativ
                            ' LracruArgeqnern must come first, because KatariPopoxutyun sums the
                            ' pmyContol entries that it fills for this subscriber and date.
                            LracruArgeqnern(pJrogtagorcox, pAmsativ)
                            KatariPopoxutyun(pJrogtagorcox, pAmsativ)
                        End If
                    End If

                End If 'DataGridView2.Rows(i).Selected = True
            Next i
            'pahum enk programman
            If pJrogtagorcox = 0 Then
                ' pJrogtagorcox is set by the first delete that removed readings, so it stays 0 only
                ' when none did (no row selected, or every delete failed). A second meter row of the
                ' same subscriber and date removes nothing, its readings went with the first.
                Dim FrmHaxord As New FormHaxordagrutyun()
                ' The message is shown when pJrogtagorcox stayed 0, so the grid is not reloaded in
                ' that case.
                FrmHaxord.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                FrmHaxord.ShowDialog()
            Else
                ' Reloads with the unchanged pZapros so the deleted rows disappear while the
                ' current filter is kept.
                Dim Barev3 As String = "SELECT WaterUsers.ID As WaterUsersID, (WaterUsers.LastName + ' ' + WaterUsers.FirstName + ' ' + iif ( WaterUsers.MiddleName IS NULL,'', WaterUsers.MiddleName)) As jrogt, WaterMeter.Code, Cucmunqner.Cucmunq, Cucmunqner.Amsativ, Cucmunqner.ID as tID " & _
                    " FROM (WaterUsers INNER JOIN WaterMeter ON WaterUsers.ID = WaterMeter.WaterUserID) INNER JOIN Cucmunqner ON WaterMeter.ID = Cucmunqner.WaterMeterID " & _
                    pZapros & " ORDER BY Amsativ, WaterUsers.ID;"
                DataGridErevaTvyal(Barev3)

            End If

            ' Refreshes CaxsPartq's data as well, since the Debts rows it may show were just
            ' rewritten.
            CaxsPartq.TarmacruTvyalnern()

        End If
    End Sub

    ''' <summary>
    ''' Stores into pmyContol(pHertakan) the meter's last reading dated before the first day of
    ''' dAmis's month, and the smallest reading on or after the date HajordAmsva1 gives.
    ''' </summary>
    Private Sub NaxkinNorHajord(pJrachapID As Int64, pHertakan As Byte, dAmis As Date)
        Dim VorojichCount As New ClassDataUtil()
        ' Builds a month/day/year literal for the 1st of dAmis's month; for example, a date in
        ' March of year Y gives "3/1/Y".
        Dim pArjeq As String = Month(dAmis) & "/1/" & Year(dAmis)
        Dim Barev3 As String = "SELECT MAX(Cucmunq) as verji FROM Cucmunqner Where WaterMeterID = " & pJrachapID & " And (Amsativ < #" & pArjeq & "#)"

        Dim pMax = VorojichCount.VeradarcruArgeqn(Barev3, "verji")

        'Eti cuyc chi talis haredir amsov
        If Val(pMax) = 0 Then
            ' When no earlier reading exists, or the maximum is 0, the meter's own Pointer value
            ' is used as the starting figure instead.
            Barev3 = "SELECT Pointer FROM WaterMeter Where ID = " & pJrachapID & ";"
            pMax = VorojichCount.VeradarcruArgeqn(Barev3, "Pointer")
        End If
        pmyContol(pHertakan).pNaxqin = Val(pMax)

        Barev3 = "SELECT MIN(Cucmunq) as verji FROM Cucmunqner Where  WaterMeterID = " & pJrachapID & " And (Amsativ >= #" & HajordAmsva1(dAmis) & "#);"
        Dim pHajordy = VorojichCount.VeradarcruArgeqn(Barev3, "verji")
        ' Val turns an empty result into 0, and KatariPopoxutyun skips meters whose pHajord is 0.
        pmyContol(pHertakan).pHajord = Val(pHajordy)
    End Sub

    ''' <summary>
    ''' Only the subscriber's meters with Օperate False are loaded.
    ''' </summary>
    Private Sub LracruArgeqnern(pJrogtagorcoxID As Int64, pAmsativ As Date)
        Dim odbConnection As System.Data.OleDb.OleDbConnection
        Dim odbCommand As System.Data.OleDb.OleDbCommand
        Dim odbAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim myQAPer As Int32
        ' Ստանում ենք ունեցվածքների ցուցակը
        Dim mySQLam As String = "SELECT ID FROM WaterMeter WHERE (WaterUserID = " & pJrogtagorcoxID & ") And (Օperate = False)  ORDER BY ID;"

        ' Loads the IDs of the subscriber's active meters in ID order; each ID becomes one
        ' pmyContol slot with a matching index.
        odbConnection = New System.Data.OleDb.OleDbConnection(connectionString)
        odbCommand = New System.Data.OleDb.OleDbCommand(mySQLam, odbConnection)
        dt = New DataTable
        odbAdapter = New System.Data.OleDb.OleDbDataAdapter(odbCommand)
        Dim pReccount As Int32
        Try
            ' The data adapter opens and closes the connection itself during Fill.
            odbAdapter.Fill(dt)
            odbConnection.Open()
            pReccount = dt.Rows.Count
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure the method exits before pmyContol is resized or refilled.
            Exit Sub
        Finally
            If odbConnection IsNot Nothing Then
                odbConnection.Close()
            End If

        End Try
        'Լցնում ենք կարգավորումների զանգվածը
        myQAPer = pReccount - 1
        ' ReDim sizes the array to exactly one slot per meter row, replacing the previous
        ' contents.
        ReDim pmyContol(myQAPer)
        Dim j As Byte = 0
        For Each dRow As DataRow In dt.Rows
            pmyContol(j).pID = dRow(0).ToString()
            NaxkinNorHajord(dRow(0).ToString(), j, pAmsativ)
            j += 1
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the charge for one subscriber and date. It deletes the Debts row at pAmsativ, then
    ''' writes the summed consumption and its cost into the Debts row dated at the subscriber's next
    ''' reading.
    ''' </summary>
    Private Sub KatariPopoxutyun(pJrogtagorcoxID As Int64, pAmsativ As Date)
        Dim pMax As Integer = UBound(pmyContol)
        Dim VorojichCount As New ClassDataUtil()
        Dim prez As String = ""
        Dim pHAWelacik As Double
        Dim pHajordy As String
        Dim pAmsovGin As Double
        Dim pHAnc As Date


        Dim pHashv As Double = 0


        ' Sums next minus previous reading over meters with a next reading; for example, 110−100
        ' on one meter plus 55−50 on another gives 10 + 5 = 15.
        For i = 0 To pMax
            If pmyContol(i).pHajord > 0 Then
                pHashv += pmyContol(i).pHajord - pmyContol(i).pNaxqin
            End If
        Next

        '-------------------------------------------------------------------
        '=====Jnjum enk vors unexel tvyalneri hashvarkman darcadaty=========
        VorojichCount.AddEditDell_Item("DELETE FROM [Debts]  WHERE WaterUserID = " & pJrogtagorcoxID & " AND Amsativ = #" & Format(pAmsativ, "MM\/dd\/yyyy") & "#;")
        '-------------------------------------------------------------------

        If pHashv > 0 Then
            'Haredir amsativ haredir ev patmvel
            prez = "SELECT MIN(Amsativ) as verji FROM Cucmunqner Where  WaterMeterID IN (Select ID From WaterMeter Where WaterUserID = " & pJrogtagorcoxID & ") And (Amsativ >= #" & HajordAmsva1(pAmsativ) & "#);"
            ' Finds the earliest reading date across all the subscriber's meters on or after the
            ' HajordAmsva1 date. An empty result means there is no later reading, and nothing is
            ' updated.
            pHajordy = VorojichCount.VeradarcruArgeqn(prez, "verji")

            If Trim(pHajordy) <> "" Then
                pHAnc = pHajordy
                ' The rate is taken for the next reading's date, so 15 units at 100 give 1500.
                pAmsovGin = AmsovSakagin(pHAnc)
                pHAWelacik = pHashv * pAmsovGin  'grumy tasnorden amis amov chenq poxi

                ' Invariant formatting keeps "." as the decimal separator inside the SQL. The
                ' UPDATE only changes an existing Debts row at pHAnc and never inserts one.
                VorojichCount.AddEditDell_Item("UPDATE [Debts] SET [WaterExpense] = " & pHashv.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", [money] = " & pHAWelacik.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE WaterUserID = " & pJrogtagorcoxID & " And (Amsativ = #" & Format(pHAnc, "MM\/dd\/yyyy") & "#)")
            End If
        End If
    End Sub
End Class
