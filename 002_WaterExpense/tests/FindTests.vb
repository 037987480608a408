' The find forms and the receipt list, each through the form that opens it.
Public Class FindTests
    ' Three subscribers: 1 Պետրոսյան Արամ, 2 Պողոսյան Վահե, 3 Սարգսյան Արամ.
    Private Sub Bajanordner()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '1')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment) VALUES ('Վահե', 'Պողոսյան', 'Թումանյան', '2')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment) VALUES ('Արամ', 'Սարգսյան', 'Աբովյան', '3')")
    End Sub

    ' Shows the list in FormMain as the menu does, clicks its Find button and returns the find form
    ' it opened.
    Private Function Bacel(Of T As Form)(ByVal L As Form, ByVal pKochak As Action) As T
        Formner.FormMain.Show()
        L.MdiParent = Formner.FormMain
        L.Show()
        pKochak()
        Return Formner.FormMain.MdiChildren.OfType(Of T)().Last()
    End Function

    ' One condition of the query builder: field (by its SQL name), operator and value, then ButtonMutq.
    Private Sub Mutq(ByVal F As CaxsPartqFind, ByVal pDasht As String, ByVal pPayman As String, ByVal pArjeq As Object)
        F.ComboBox1.SelectedItem = F.ComboBox1.Items.Cast(Of ImClacner.MyCucakEl).First(Function(x) x.ID = pDasht)
        F.ComboBox3.SelectedItem = pPayman
        If TypeOf pArjeq Is Date Then F.DateTimePicker1.Value = pArjeq Else F.ComboBox2.Text = pArjeq
        F.ButtonMutq.PerformClick()
    End Sub

    <Fact>
    Public Sub CaxsPartqFind_MoneyAndLastName_FiltersCharges()
        Bajanordner()
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 3, 150, '2020-01-01'), (1, 1, 50, '2020-02-01'), (2, 4, 200, '2020-01-01'), (3, 6, 300, '2020-01-01')")
        Dim L As New CaxsPartq
        Try
            Dim F = Bacel(Of CaxsPartqFind)(L, Sub() L.ToolStripButton1.PerformClick())
            Assert.Equal({"=", "<>", ">", "<", ">=", "<=", "LIKE"}, F.ComboBox3.Items.Cast(Of String).ToArray())
            Mutq(F, "money", ">", "100")
            Mutq(F, "LastName", "LIKE", "Պ")
            Assert.Equal({"money > 100", "And", "LastName LIKE '%Պ%'"}, F.ListBox1.Items.Cast(Of ImClacner.MyCucakEl).Select(Function(x) x.ID).ToArray())
            F.ButtonFilter.PerformClick()
            Assert.True(F.IsDisposed)
            Assert.Equal({"150", "200"}, Toxer(Cank(L), "money"))
        Finally
            L.Close()
        End Try
    End Sub

    ' The date goes through the picker, here under regional settings with dots between a date's
    ' parts; "Or" is the other radio button of the group.
    <Fact>
    Public Sub CaxsPartqFind_DateOrLastName_FiltersPayments()
        Bajanordner()
        Exec("INSERT INTO Payments (WaterUserID, money, Amsativ) VALUES (1, 100, '2020-03-05'), (2, 50, '2020-04-10'), (3, 70, '2020-05-15')")
        Dim L As New Vcharumner
        Try
            Dim F = Bacel(Of CaxsPartqFind)(L, Sub() L.ToolStripButton1.PerformClick())
            Mshakuyt("de-DE", Sub() Mutq(F, "Amsativ", "=", New Date(2020, 3, 5)))
            Assert.True(F.DateTimePicker1.Visible)
            F.RadioButtonOr.Checked = True
            Mutq(F, "LastName", "LIKE", "Սարգ")
            F.ButtonFilter.PerformClick()
            Assert.Equal({"100", "70"}, Toxer(Cank(L), "money"))
        Finally
            L.Close()
        End Try
    End Sub

    ' Untouched date pickers read as empty, so only the name filters; a start date set alone
    ' narrows to that date, also under regional settings with dots between a date's parts.
    <Fact>
    Public Sub CucmunqFind_LastName_ThenStartDate_FiltersReadings()
        Bajanordner()
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-1', 0), (2, 'B-1', 0)")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 10, '2020-01-20'), (2, 20, '2020-01-20'), (2, 30, '2020-02-20')")
        Dim L As New Cucmunqner
        Try
            Dim F = Bacel(Of CucmunqFind)(L, Sub() L.ToolStripButton1.PerformClick())
            F.TextBox2.Text = "Պող"
            F.ButtonFilter.PerformClick()
            Assert.Equal({"20", "30"}, Toxer(Cank(L), "Cucmunq"))

            F = Bacel(Of CucmunqFind)(L, Sub() L.ToolStripButton1.PerformClick())
            F.TextBox2.Text = "Պող"
            F.DateTimePicker1.Value = New Date(2020, 2, 20)
            Mshakuyt("de-DE", Sub() F.ButtonFilter.PerformClick())
            Assert.Equal({"30"}, Toxer(Cank(L), "Cucmunq"))
        Finally
            L.Close()
        End Try
    End Sub

    ' In each list's query builder, the add button with no field or operator chosen adds nothing,
    ' and a number with a thousands separator ("1,000") is read as that number.
    <Fact>
    Public Sub CaxsPartqFind_EveryList_NothingChosen_GroupedNumber()
        Bajanordner()
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 3, 150, '2020-01-01'), (2, 30, 1500, '2020-01-01')")
        Exec("INSERT INTO Payments (WaterUserID, money, Amsativ) VALUES (1, 100, '2020-01-05'), (3, 1200, '2020-01-06')")
        Dim Stugel = Sub(L As Form, pKochak As Action, pDasht As String, pMnac As String)
                         Try
                             Dim F = Bacel(Of CaxsPartqFind)(L, pKochak)
                             F.ButtonMutq.PerformClick()
                             Assert.Empty(F.ListBox1.Items)
                             Mutq(F, pDasht, "<", "1,000")
                             F.ButtonFilter.PerformClick()
                             Assert.Equal(pMnac, String.Join(" ", Toxer(Cank(L), pDasht)))
                         Finally
                             L.Close()
                         End Try
                     End Sub
        Dim C As New CaxsPartq : Stugel(C, Sub() C.ToolStripButton1.PerformClick(), "money", "150")
        Dim V As New Vcharumner : Stugel(V, Sub() V.ToolStripButton1.PerformClick(), "money", "100")
        Dim RC As New ReportCaxser : Stugel(RC, Sub() RC.Button3.PerformClick(), "money", "150")
        Dim RV As New ReportVcharumner : Stugel(RV, Sub() RV.Button3.PerformClick(), "money", "100")
        Dim RP As New ReportsPartker : Stugel(RP, Sub() RP.Button3.PerformClick(), "Balans", "50 -1200")
    End Sub

    <Fact>
    Public Sub JeportFind_LastName_FiltersMonthlyList()
        Bajanordner()
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 3, 150, '2020-01-01')")
        Dim L As New ReportsOpshi
        Try
            Dim F = Bacel(Of JeportFind)(L, Sub() L.ToolStripButton1.PerformClick())
            Assert.Equal({"Աբովյան", "Թումանյան"}, F.ComboBox1.Items.Cast(Of String).ToArray())
            F.TextBox2.Text = "Պող"
            F.ButtonFilter.PerformClick()
            Assert.Equal({"2"}, Toxer(Cank(L), "WaterUsersID"))
        Finally
            L.Close()
        End Try
    End Sub

    ' Each payment saved with the print box checked adds its row to the open receipt list.
    <Fact>
    Public Sub VcharumnerAddEdit_PrintChecked_AddsReceiptRows()
        Bajanordner()
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 10, 5000, '2020-01-01')")
        Dim A = Formner.VcharumnerAddEdit
        Try
            A.pXmbagrum = 0
            A.Show()
            For Each pGumar In {"3000", "500"}
                A.txtHamar.Text = "1"
                A.CuycTurBazayic(1)
                A.txtGumar.Text = pGumar
                A.CheckBox1.Checked = True
                Assert.Empty(WithMessages(Sub() A.Button1.PerformClick()))
            Next
            Dim G = Formner.VcharumnerPrint.DataGridView2
            Assert.Equal(2, G.RowCount)
            Dim R = G.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray()
            Assert.Equal({"1", "Աբովյան 1", "Պետրոսյան Արամ ", "3000", "2000"}, {R(0), R(1), R(2), R(6), R(8)})
            Assert.Equal("1500", Convert.ToString(G.Rows(1).Cells(8).Value))
        Finally
            A.Dispose()
            Formner.VcharumnerPrint.Close()
        End Try
    End Sub
End Class
