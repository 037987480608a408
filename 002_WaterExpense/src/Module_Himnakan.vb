Imports Microsoft.Win32
''' <summary>
''' Module-level helpers for the application: grid row lookup, Excel export of a grid or of the
''' monthly charges report, OleDb commands and combo-box fills against the Access database, tariff
''' and meter-reading lookups, month arithmetic, and the Main entry point.
''' </summary>
Module Module_Himnakan

    ''' <summary>
    ''' Jet OLEDB connection to WEDB.mdb, where |DataDirectory| is resolved by ADO.NET to the
    ''' application's data directory. Each method here that opens an OleDbConnection builds a new
    ''' one from this string and closes it in its Finally block, so no connection is shared between
    ''' calls.
    ''' </summary>
    Public connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\WEDB.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    Public popAyoVoch As Boolean
    Public pCackagriStugum As Byte
    Public pHamaynqAnun As String

    'pGrid- Տվյալների աղյուսակի անունը
    'pTiv- դաշտի արժեքը, որի տողին կկատարվի շարժվելը
    'pColumne- սյան նոմերը, որի դաշտի արժեքը կհամեմատվի
    'Ֆունկցիան տեղակայում է տվյալների աղյուսակում այն գիծը, որի դաշտը համապատասխանում է տրված արժեքին
    Public Sub NshiGridiToxn(ByVal pGrid As DataGridView, ByVal pTiv As Long, ByVal pColumne As Byte)
        ' Errors are suppressed, so the method never throws. A bad column index or an uncomparable
        ' cell value does not stop the search.
        On Error Resume Next
        Dim pRowCount As Long, pIndex As Long
        pRowCount = pGrid.RowCount

        For pIndex = 0 To pRowCount - 1
            ' The Object-to-Long comparison is late-bound, so a cell holding 42 or "42" matches
            ' pTiv = 42. The first matching row wins because of the Return.
            If pGrid.Rows(pIndex).Cells(pColumne).Value = pTiv Then
                ' Focus moves to column 1 of the found row, not to the compared column. When no
                ' row matches, the current cell is left as it was.
                pGrid.CurrentCell = pGrid.Rows(pIndex).Cells(1)
                Return
            End If
        Next
    End Sub

    'Ֆունկցիան փոխանցում է տվյալներին Excel ծրագրի աշխատաթերթում
    'Եթե pGuma- չի տրամադրված True- արժեքը տնրտաքանակի տողը չի լցվում
    Public Sub OutTvyalnerExcel(ByVal pDGV As DataGridView, ByVal pGuma As Boolean)
        ' With an empty grid, only the message dialog is shown and Excel is never started.
        If pDGV.RowCount <= 0 Then
            Dim Havordagrutyun As New FormHaxordagrutyun

            Havordagrutyun.Lab_SMS.Text = "Տվյալները բացակայում են"
            Havordagrutyun.ShowDialog()
            Return
        End If

        ' Փորձում ենք հասնել Excel-ին  
        Dim objApp As Object
        ' Excel is late-bound through its ProgID, so every member call on objApp below is resolved
        ' at run time.
        objApp = CreateObject("Excel.Application")

        If objApp Is Nothing Then
            Dim Havordagrutyun As New FormHaxordagrutyun

            Havordagrutyun.Lab_SMS.Text = "Excel ծրագիրը բացակայում է:"
            Havordagrutyun.ShowDialog()
            Return
        End If

        ' Ստուգում ենք լեզվի պարամետրնին համապատասխանու թյունը
        Dim OldCI As System.Globalization.CultureInfo
        OldCI = System.Threading.Thread.CurrentThread.CurrentCulture
        ' The thread culture is set to en-US for the whole automation session. The caller's
        ' culture is kept in OldCI and restored after the workbook is shown.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-us")

        ' Փորձում ենք լցնել սեղանի տողերը տվյալներով  
        With objApp
            ' A workbook with a single sheet is created and that sheet is selected, so every later
            ' .Cells call on the Application writes to it.
            .SheetsInNewWorkbook = 1
            .Workbooks.Add()
            .Worksheets(1).Select()
            Dim pIndex As Long

            '  Վերնախորագրի ստեղծումը
            ' Սյան լայունության դիտարկումը
            Dim column As DataGridViewColumn
            pIndex = 1 'Սյան սկզբնական համարը
            ' Header row: each visible grid column except "dImage" takes the next Excel column.
            ' Example: grid columns ID (hidden), Name, dImage, Sum become A = Name and B = Sum.
            For Each column In pDGV.Columns
                If column.Visible And column.Name <> "dImage" Then
                    .Cells(1, pIndex).Font.Size = 10
                    .Cells(1, pIndex).Font.Bold = True
                    .Cells(1, pIndex).Value = column.HeaderText
                    .Cells(1, pIndex).Font.Color = RGB(255, 255, 255)
                    .Cells(1, pIndex).Interior.Color = RGB(178, 181, 77)

                    .Cells(1, pIndex).BorderAround(8)
                    ' AutoFit runs after every write, so the column width follows the widest text
                    ' written so far.
                    .Cells(1, pIndex).EntireColumn.AutoFit() ' ավտոմատ զոր. բջջի չափի

                    pIndex = pIndex + 1
                End If
            Next
            ' pIndex is reused here as the Excel row number; data starts at row 2, under the
            ' header.
            pIndex = 2 'Տողի սկզբնական համարը
            For Each row As DataGridViewRow In pDGV.Rows
                Dim cellIndex As Long = 1 ' Սյան սկզբնական համարը 
                For Each cell In row.Cells
                    ' Data cells are skipped by visibility and by formatted text equal to
                    ' "System.Drawing.Bitmap", not by column name. Header and data stay under the
                    ' same Excel columns only while both rules drop the same grid columns.
                    If cell.Visible And Not (cell.FormattedValue.ToString() = "System.Drawing.Bitmap") Then
                        .Cells(pIndex, cellIndex).Font.Size = 8
                        .Cells(pIndex, cellIndex).Font.Bold = False
                        .Cells(pIndex, cellIndex).HorizontalAlignment = 2
                        ' Each value is written as its grid-formatted text with a single leading
                        ' space.
                        .Cells(pIndex, cellIndex).Value = " " & cell.FormattedValue.ToString()
                        .Cells(pIndex, cellIndex).BorderAround(8)
                        .Cells(pIndex, cellIndex).EntireColumn.AutoFit() ' ավտոմատ զոր. բջջի չափի
                        cellIndex = cellIndex + 1
                    End If
                Next
                ' After the loop, pIndex points one row past the data. With N grid rows it ends at
                ' N + 2, which is the totals row.
                pIndex = pIndex + 1
            Next
            ' Totals row: every exported column is styled like the header and emptied, then column
            ' A gets the label "Ընդ.".
            If pGuma Then
                Dim cellIndex As Long = 1
                For Each column In pDGV.Columns
                    If column.Visible And Not (column.Name = "dImage") Then

                        .Cells(pIndex, cellIndex).Font.Size = 10
                        .Cells(pIndex, cellIndex).Font.Bold = True
                        .Cells(pIndex, cellIndex).Font.Color = RGB(255, 255, 255)
                        .Cells(pIndex, cellIndex).Interior.Color = RGB(178, 181, 77)
                        .Cells(pIndex, cellIndex).BorderAround(8)
                        .Cells(pIndex, cellIndex).Value = ""
                        .Cells(pIndex, cellIndex).HorizontalAlignment = 3
                        cellIndex = cellIndex + 1
                    End If
                Next
                .Cells(pIndex, 1).Value = "Ընդ."
                ' The grid column is picked by position (index 3 is the fourth grid column), but
                ' the formula goes into Excel column C. Example: with 5 data rows, pIndex = 7,
                ' giving "=SUM(C2:C6)". The two line up only when exactly one column before it is
                ' dropped from the export.
                If pDGV.Columns.Item(3).Name = "money" Or pDGV.Columns.Item(3).Name = "WaterExpense" Then
                    .Cells(pIndex, 3).Value = "=SUM(C2:C" & pIndex - 1 & ")"
                End If
                If pDGV.Columns.Item(4).Name = "money" Or pDGV.Columns.Item(4).Name = "WaterExpense" _
                    Or pDGV.Columns.Item(4).Name = "Balans" Then
                    .Cells(pIndex, 4).Value = "=SUM(D2:D" & pIndex - 1 & ")"
                End If
                ' Only index 5 is guarded by a column count; indexes 3 and 4 are read directly, so
                ' pGuma = True needs a grid with at least five columns.
                If pDGV.Columns.Count > 5 Then
                    If pDGV.Columns.Item(5).Name = "money" Then
                        .Cells(pIndex, 5).Value = "=SUM(E2:E" & pIndex - 1 & ")"
                    End If
                End If

            End If
        End With
        ' Ցույց ենք տալիս ստացված աղուսյակը որպես Excel
        objApp.Visible = True
        ' Բեռնված ծրագրի անմիջական բեռնաթափում:
        Runtime.InteropServices.Marshal.ReleaseComObject(objApp)
        objApp = Nothing
        System.Threading.Thread.CurrentThread.CurrentCulture = OldCI
    End Sub

    'Ֆունկցիան թույլ է տալիս կատարել տվյալների բազայի դեմ առանց արդյունքների հարցումները
    Public Function MutqagriBazayum(ByVal pSQL As String) As Integer
        Dim OleDbConnection As New OleDb.OleDbConnection
        Dim oleDbCommand As New OleDb.OleDbCommand

        ' Blank or whitespace-only SQL returns -1 without opening a connection. A failed execution
        ' also returns -1, so callers cannot tell the two cases apart.
        If Trim(pSQL) = "" Then Return -1

        OleDbConnection.ConnectionString = connectionString
        oleDbCommand.CommandText = pSQL
        oleDbCommand.CommandType = CommandType.Text
        oleDbCommand.Connection = OleDbConnection

        Try
            OleDbConnection.Open()
            ' The function name serves as the result variable: it holds the affected-row count
            ' from ExecuteNonQuery, or -1 from the Catch, and is returned after the connection is
            ' closed.
            MutqagriBazayum = oleDbCommand.ExecuteNonQuery
        Catch ex As Exception
            MutqagriBazayum = -1
        Finally
            If Not OleDbConnection Is Nothing Then
                OleDbConnection.Close()
            End If
        End Try
        Return MutqagriBazayum
    End Function

    'Ֆունկցիան թույլ է տալիս լցնել ցուցակը տվյալների բազայի կողմից
    'dlb: Ցուցակ/ի անունը
    'pTablica- Տեղեկատվության բազայի աղյուսակի անունը
    'pDashtAnun- դաշտի անունը
    'pDashtID- դաշտի բանալի դաշտի անունը
    'pZapros- հարցման տեքստն ամբողջությամբ
    'pHert- տեղեկագրքի դասավորված դաշտերը
    Public Function PntrmanCucakLcru(ByVal dlb As ComboBox, ByVal pTablica As String, ByVal pDashtAnun As String, ByVal pDashtID As String, ByVal pZapros As String, ByVal pHert As String) As Boolean
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataReader As OleDb.OleDbDataReader

        ' pZapros is spliced between FROM and ORDER BY, so it must be empty or a complete clause.
        ' Example: ("Tariff", "Gumar", "ID", "WHERE ID > 0", "Amsativ") gives "SELECT ID,  Gumar
        ' FROM Tariff WHERE ID > 0 ORDER BY Amsativ;".
        sql = "SELECT " & pDashtID & ",  " & pDashtAnun & " FROM " & pTablica & " " & _
                    pZapros & " ORDER BY " & pHert & ";"

        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        ' The list is cleared before the query runs. On failure it stays empty and the function
        ' returns False.
        dlb.Items.Clear()
        Try
            oleDbConnection.Open()
            oleDbDataReader = oleDbCommand.ExecuteReader
            While oleDbDataReader.Read
                ' Each row becomes one item built from the key field text and the display field
                ' text, in that order.
                dlb.Items.Add(New ImClacner.MyCucakEl(oleDbDataReader(pDashtID).ToString, oleDbDataReader(pDashtAnun).ToString))
            End While
            oleDbDataReader.Close()
            Return True
        Catch Exception As Exception
            Return False
        Finally
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
    End Function

    'Ցուցակում լցվում են բաժանորդների հասցեները
    'dlb- Լցվող ցուցակը
    'Արդյունքը` True կամ False
    Public Function CucakHascenern(ByVal dlb As ComboBox) As Boolean
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataReader As OleDb.OleDbDataReader

        ' DISTINCT lists each address once, even when several users share it. Items are plain
        ' strings with no key attached.
        sql = "SELECT DISTINCT Address FROM WaterUsers " & " ORDER BY Address;"

        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        dlb.Items.Clear()
        Try
            oleDbConnection.Open()
            oleDbDataReader = oleDbCommand.ExecuteReader
            While oleDbDataReader.Read
                dlb.Items.Add(oleDbDataReader("Address").ToString)
            End While
            oleDbDataReader.Close()
            Return True
        Catch Exception As Exception
            Return False
        Finally
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
    End Function


    'Ծրագիր գործարկելու գործարքը
    <STAThread()> _
    Public Sub Main()
        ' Վերադասավորում է ամսաթվի ձևաչափը կարճ տարբերակի
        Registry.CurrentUser.OpenSubKey("Control Panel\International", True).SetValue("sShortDate", "dd/MM/yyyy")

        ' The short-date format is written to the user's registry before any form opens. The main
        ' form opens only when the login dialog returns OK, and Main ends when the main dialog
        ' closes.
        Dim LoginForm As New FormLogin
        If LoginForm.ShowDialog = DialogResult.OK Then
            FormMain.ShowDialog()
        End If
    End Sub

    'Ֆունկցիան վերադարձնում է տվյալ ամսաթվին համապատասխանող ջրի սակագինը
    'Տվյալների բազայից վերցվում է տվյալ ամսաթվից ոչ ուշ վերջին սակագնի գումարը
    Public Function AmsovSakagin(ByVal pAmis As DateTime) As Double
        Dim CDU As ClassDataUtil = New ClassDataUtil

        ' The inner query finds the latest tariff date on or before pAmis, and the outer query
        ' takes its Gumar. The date is written month-first inside # #, the Jet date-literal form;
        ' "\/" forces a literal slash whatever the culture separator is. Example: 5 March 2024
        ' becomes #03/05/2024#. Val turns empty or non-numeric text into 0.
        AmsovSakagin = Val(CDU.VeradarcruArgeqn("Select Gumar From Tariff Where Amsativ = (Select Max(Amsativ) as Amis From Tariff " _
                       & "Where Amsativ <= #" & Format(pAmis, "MM\/dd\/yyyy") & "#)", "Gumar"))
    End Function

    'Ցուցակի լցվման ֆունկցիան 
    Public Sub ComboBox_Lcru(ByVal dlb As ComboBox, ByVal pTablica As String, ByVal pDashtID As String, ByVal pDashtAnun As String, ByVal pPayman As String, ByVal pChkrk As Boolean)
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataReader As OleDb.OleDbDataReader

        ' pChkrk adds DISTINCT. The table name is bracketed, so names with spaces work. Rows are
        ' always ordered by the display field.
        If pChkrk Then
            sql = "SELECT DISTINCT " & pDashtID & ", " & pDashtAnun & " FROM [" & pTablica & "] " & _
                        pPayman & " ORDER BY " & pDashtAnun & ";"
        Else
            sql = "SELECT " & pDashtID & ", " & pDashtAnun & " FROM [" & pTablica & "] " & _
                pPayman & " ORDER BY " & pDashtAnun & ";"
        End If
        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        dlb.Items.Clear()
        Try
            oleDbConnection.Open()
            oleDbDataReader = oleDbCommand.ExecuteReader()
            While oleDbDataReader.Read
                dlb.Items.Add(New ImClacner.MyCucakEl(oleDbDataReader(pDashtID).ToString, oleDbDataReader(pDashtAnun).ToString))
            End While
            oleDbDataReader.Close()
        Catch Exception As Exception

        Finally
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
    End Sub

    Public Function JrachaperTvyalner(ByVal pID As Long) As String
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataReader As OleDb.OleDbDataReader

        JrachaperTvyalner = ""

        ' Concatenating the Boolean False yields the text "False", so the clause reads "Օperate =
        ' False".
        sql = "SELECT ID FROM WaterMeter WHERE (WaterUserID = " & pID & _
            ") And (Օperate = " & False & ")  ORDER BY ID;"

        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        Try
            oleDbConnection.Open()
            oleDbDataReader = oleDbCommand.ExecuteReader
            Dim pCucmunq As Double

            While oleDbDataReader.Read

                ' The latest reading of each matching meter is joined with "; " in meter ID order.
                ' Example: meter 7 with a last reading of 120 and meter 9 with no readings but a
                ' Pointer of 35 give "120; 35". The result is "" when no meter matches or an error
                ' occurs.
                If Trim(JrachaperTvyalner) = "" Then
                    pCucmunq = JrachapiCucmunq(CLng(oleDbDataReader("ID").ToString))
                    JrachaperTvyalner = pCucmunq.ToString
                Else
                    pCucmunq = JrachapiCucmunq(CLng(oleDbDataReader("ID").ToString))
                    JrachaperTvyalner = JrachaperTvyalner & "; " & pCucmunq.ToString
                End If
            End While
            oleDbDataReader.Close()

        Catch ex As Exception

        Finally
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
    End Function

    Private Function JrachapiCucmunq(ByVal pJrachapID As Long) As Double
        Dim CDU As ClassDataUtil = New ClassDataUtil
        Dim pZapros As String
        Dim pArj As String
        JrachapiCucmunq = 0
        ' The highest recorded value counts as the current reading for the meter.
        pZapros = "SELECT MAX(Cucmunq) as verji FROM Cucmunqner Where WaterMeterID = " & pJrachapID & ";"
        pArj = CDU.VeradarcruArgeqn(pZapros, "verji")
        ' When Val of that maximum is 0, whether the text is empty or really zero, the meter's
        ' Pointer field is used instead.
        If Val(pArj) = 0 Then
            pZapros = "SELECT Pointer FROM WaterMeter Where ID = " & pJrachapID & ";"
            pArj = CDU.VeradarcruArgeqn(pZapros, "Pointer")
        End If
        JrachapiCucmunq = Val(pArj)
    End Function

    'Ֆունկցիան վերադարձնում է բաժանորդի նախորդ ամսվա ծախսը և վարձը
    'pID - բաժանորդի ID-ն
    'pAmsativ - ընթացիկ ամսաթիվը
    Public Function IDCaxsPartq(ByVal pID As Long, ByVal pAmsativ As DateTime) As ImClacner.ClasQanakGumar
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataReader As OleDb.OleDbDataReader
        Dim ClasQanakGumar As New ImClacner.ClasQanakGumar
        Dim pAmis As Byte
        Dim pTari As Integer

        ClasQanakGumar.Qanak = ""
        ClasQanakGumar.Gumar = ""

        ' Steps back one month and wraps the year. Example: January 2024 gives month 12 of 2023,
        ' and May 2024 gives month 4 of 2024.
        pAmis = Month(pAmsativ)

        pTari = Year(pAmsativ)
        If pAmis > 1 Then
            pAmis = pAmis - 1
        Else
            pAmis = 12
            pTari = pTari - 1
        End If

        ' Rows are matched on the month and year of Amsativ, so a row on any day of that month
        ' qualifies. Only the first row read is used.
        sql = "SELECT WaterExpense, money FROM Debts WHERE (WaterUserID = " & pID & ") And MONTH(Amsativ) = " & pAmis & " AND YEAR(Amsativ) = " & pTari & ";"

        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        Try
            oleDbConnection.Open()
            oleDbDataReader = oleDbCommand.ExecuteReader
            ' Read's result is not checked. With no row, the field access throws, the Catch
            ' swallows it, and Qanak and Gumar keep their empty strings.
            oleDbDataReader.Read()
            ClasQanakGumar.Qanak = oleDbDataReader("WaterExpense").ToString
            ClasQanakGumar.Gumar = oleDbDataReader("money").ToString
            oleDbDataReader.Close()

        Catch ex As Exception

        Finally
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
        Return ClasQanakGumar
    End Function

    Public Function KalendarKontrol()
        ' The return type is Object, since none is declared. The value is always the de-DE name of
        ' Sunday, whatever the current culture.
        Return New System.Globalization.CultureInfo("de-DE").DateTimeFormat.GetDayName(DayOfWeek.Sunday)
    End Function

    ' pGrid - ը աղյուսակի անունն է, իսկ pCollID` գունավորվող սյան նոմերը
    Public Sub RowColor(ByVal pGrid As DataGridView, ByVal pCollID As Byte)
        For Each row As DataGridViewRow In pGrid.Rows
            ' A positive value turns the cell red. Zero, a negative value, empty text or
            ' non-numeric text turns it yellow.
            If Val(row.Cells(pCollID).Value) > 0 Then
                row.Cells(pCollID).Style.BackColor = Color.Red
            Else
                row.Cells(pCollID).Style.BackColor = Color.Yellow
            End If
        Next
    End Sub

    Public Function HajordAmsva1(ByVal pAmsativ As DateTime) As String
        Dim pAmis, pTari As Integer
        HajordAmsva1 = ""
        pAmis = Month(pAmsativ)
        pTari = Year(pAmsativ)
        If pAmis = 12 Then
            pAmis = 1
            pTari = pTari + 1
        Else
            pAmis = pAmis + 1
        End If
        ' Returns the first day of the next month as month/1/year text, with no zero padding.
        ' Example: 15 December 2023 gives "1/1/2024", and 10 March 2024 gives "4/1/2024".
        HajordAmsva1 = pAmis & "/1/" & pTari
    End Function

    Public Sub AmsvaVcharumnerCank()
        Dim CDU As ClassDataUtil = New ClassDataUtil
        'Աղյուսակի տվյալների ստացում
        Dim sql As String
        Dim oleDbCommand As OleDb.OleDbCommand
        Dim oleDbConnection As OleDb.OleDbConnection
        Dim oleDbDataAdapter As OleDb.OleDbDataAdapter
        Dim dataTable As DataTable

        sql = "SELECT ID, Address, Apartment, LastName, FirstName, MiddleName FROM WaterUsers" _
               & " WHERE (Օperate = 0) ORDER BY Address, Apartment, LastName, FirstName, MiddleName"

        oleDbConnection = New OleDb.OleDbConnection(connectionString)
        oleDbCommand = New OleDb.OleDbCommand(sql, oleDbConnection)
        dataTable = New DataTable
        oleDbDataAdapter = New OleDb.OleDbDataAdapter(oleDbCommand)

        Dim pMecaguyn As String
        ' The latest Debts date sets the report month. When it is empty, only a message is shown
        ' and Excel is never started.
        pMecaguyn = CDU.VeradarcruArgeqn("Select Max(Amsativ) As Mecaguyn From Debts", "Mecaguyn")
        If Trim(pMecaguyn) = "" Then
            Dim Havordagrutyun As New FormHaxordagrutyun

            Havordagrutyun.Lab_SMS.Text = "Տվյալները բացակայում են:"
            Havordagrutyun.ShowDialog()
            Return
        End If

        ' Փորձում ենք հասնել Excel-ին  
        Dim objApp As Object
        objApp = CreateObject("Excel.Application")

        If objApp Is Nothing Then
            Dim Havordagrutyun As New FormHaxordagrutyun

            Havordagrutyun.Lab_SMS.Text = "Excel ծրագիրը բացակայում է:"
            Havordagrutyun.ShowDialog()
            Return
        End If

        ' Ստուգում ենք լեզվի պարամետրնին համապատասխանու թյունը
        Dim OldCI As System.Globalization.CultureInfo
        OldCI = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-us")

        Try
            'Տվյալների տեղափոխումը Excel ծրագրի աշխատաթերթի բազային.
            oleDbDataAdapter.Fill(dataTable)
            oleDbConnection.Open()
            Dim pIndex As Integer
            pIndex = dataTable.Rows.Count

            With objApp
                ' Փորձում ենք լցնել սեղանի տողերը տվյալներով  
                .SheetsInNewWorkbook = 1
                .Workbooks.Add()
                .Worksheets(1).Select()

                '  Վերնախորագրի ստեղծումը
                ' pMecaguyn was written in the user's culture (OldCI), so it is read back in it.
                .Range("A1:F1").MergeCells = True
                ' The title combines the year, "թ-ի" and the Armenian month name from HayerenAmis.
                .Range("A1").Value = " Ջրի վարձերի և պարտքերի ցուցակը " & Year(Date.Parse(pMecaguyn, OldCI)) & "թ-ի " _
                            & HayerenAmis(Month(Date.Parse(pMecaguyn, OldCI))) & " ամսվա համար"

                .Cells(1, 1).Font.Size = 10
                .Cells(1, 1).Font.Bold = True
                .Cells(1, 1).HorizontalAlignment = 3

                ' Header cells in row 2 are styled and auto-fitted; the fixed column widths set
                ' below replace those auto-fitted widths.
                For pSyun = 1 To 6
                    .Cells(2, pSyun).Font.Size = 10
                    .Cells(2, pSyun).Font.Bold = True
                    .Cells(2, pSyun).Font.Color = RGB(255, 255, 255)
                    .Cells(2, pSyun).Interior.Color = RGB(178, 181, 77)

                    .Cells(2, pSyun).BorderAround(8)
                    .Cells(2, pSyun).EntireColumn.AutoFit() ' ավտոմատ զոր. բջջի չափի
                    .Cells(2, pSyun).WrapText = True
                Next
                '  Նախորոշում ենք գծապատկերների վերնախորագրերը
                .Cells(2, 1).Value = "Ազգանուն Անուն"
                .Cells(2, 2).Value = "Հասցե"
                .Cells(2, 3).Value = "Ցուցմունք"
                .Cells(2, 4).Value = "Ծախսը խ/մ"
                .Cells(2, 5).Value = "Վարձ"
                .Cells(2, 6).Value = "Պարտքը"

                .Columns("B:B").ColumnWidth = 18
                .Columns("A:A").ColumnWidth = 23
                .Columns("C:C").ColumnWidth = 10
                .Columns("D:D").ColumnWidth = 12
                .Columns("E:E").ColumnWidth = 10
                .Columns("F:F").ColumnWidth = 12

                ' Data rows start at row 3. The row count stored in pIndex earlier is overwritten
                ' here.
                pIndex = 3 'Աղյուսակի տողի սկզբնական համարը
                Dim RowI As System.Data.DataRow
                For Each RowI In dataTable.Rows
                    Dim QanakGumar As ImClacner.ClasQanakGumar

                    'Բաժանորդի անունը
                    .Cells(pIndex, 1).Value = RowI(3).ToString & " " & RowI(4).ToString

                    ' RowI indexes follow the SELECT order: 0 ID, 1 Address, 2 Apartment, 3
                    ' LastName, 4 FirstName, 5 MiddleName.
                    .Cells(pIndex, 2).Value = RowI(1).ToString & " " & RowI(2).ToString
                    ' Shows the latest readings of the user's meters whose Օperate is False,
                    ' joined by JrachaperTvyalner.
                    .Cells(pIndex, 3).Value = JrachaperTvyalner(CLng(RowI(0).ToString))
                    .Cells(pIndex, 3).HorizontalAlignment = 2

                    ' Բաժանորդի նախորդ ամսվա ծախսի և վարձի ստացումը
                    QanakGumar = IDCaxsPartq(CLng(RowI(0).ToString), Date.Parse(pMecaguyn, OldCI))

                    ' Qanak and Gumar come from the month before the latest Debts date, because
                    ' IDCaxsPartq steps back one month. They are empty when no such Debts row
                    ' exists.
                    .Cells(pIndex, 4).Value = QanakGumar.Qanak ' Ծախսը խ/մ
                    .Cells(pIndex, 5).Value = QanakGumar.Gumar ' Վարձ
                    ' Each user row costs its own queries: one for the meter list, one or two per
                    ' meter, one for Debts and one for the balance.
                    .Cells(pIndex, 6).Value = CDU.VeradarcruArgeqn("Select Balans From UserBalans" _
                                    & " Where ID = " & RowI(0).ToString, "Balans")  ' Պարտքը

                    For pSyun = 1 To 6
                        .Cells(pIndex, pSyun).WrapText = True
                        .Cells(pIndex, pSyun).Font.Size = 8
                        .Cells(pIndex, pSyun).Font.Bold = False
                        .Cells(pIndex, pSyun).BorderAround(8)
                    Next
                    pIndex = pIndex + 1
                Next
            End With
            ' Ցույց ենք տալիս ստացված աղուսյակը որպես Excel
            objApp.Visible = True
            ' Բեռնված ծրագրի անմիջական բեռնաթափում:
            Runtime.InteropServices.Marshal.ReleaseComObject(objApp)
            objApp = Nothing
            System.Threading.Thread.CurrentThread.CurrentCulture = OldCI

        Catch ex As Exception

        Finally
            ' The connection opened before the export is closed here whether the export succeeds
            ' or fails.
            If Not oleDbConnection Is Nothing Then
                oleDbConnection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps months 1 to 12 to Armenian month names. Any other value returns "".
    ''' </summary>
    Public Function HayerenAmis(ByVal pAmis As Byte) As String
        HayerenAmis = ""
        Select Case pAmis
            Case 1
                HayerenAmis = "հունվար"
            Case 2
                HayerenAmis = "փետրվար"
            Case 3
                HayerenAmis = "մարտ"
            Case 4
                HayerenAmis = "ապրիլ"
            Case 5
                HayerenAmis = "մայիս"
            Case 6
                HayerenAmis = "հունիս"
            Case 7
                HayerenAmis = "հուլիս"
            Case 8
                HayerenAmis = "օգոստոս"
            Case 9
                HayerenAmis = "սեպտեմբեր"
            Case 10
                HayerenAmis = "հոկտեմբեր"
            Case 11
                HayerenAmis = "նոյեմբեր"
            Case 12
                HayerenAmis = "դեկտեմբեր"
        End Select
    End Function
End Module
