' The data of the list and report tests.
Friend Module Tvyalner
    ' Two active subscribers and a removed one. Balance: 1300 - 800 = 500 and 700 - 1000 = -300.
    Public Sub Lcnel()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment, Օperate) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '5', False), ('Վահե', 'Սարգսյան', 'Թումանյան', '3', False), ('Աննա', 'Հովհաննիսյան', 'Աբովյան', '7', True)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-1', 10), (1, 'A-2', 20), (2, 'B-1', 0)")
        Exec("INSERT INTO Tariff (Gumar, Amsativ) VALUES (100, '2020-01-01')")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 15, '2020-02-10'), (1, 18, '2020-03-10'), (2, 25, '2020-03-10'), (3, 7, '2020-03-10')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 5, 500, '2020-02-10'), (1, 8, 800, '2020-03-10'), (2, 7, 700, '2020-03-10')")
        Exec("INSERT INTO Payments (WaterUserID, money, Amsativ) VALUES (1, 500, '2020-02-20'), (2, 1000, '2020-03-15'), (1, 300, '2020-03-20')")
    End Sub
End Module

' The reports, each opened from FormMain's menu.
Public Class ReportsTests
    ' The latest charge month in the title; per active subscriber the name under Բաժանորդ,
    ' address, last readings, the month before's use and charge, March payments, balance.
    <Fact>
    Public Sub ReportsOpshi_MonthList()
        Lcnel()
        Dim M = Glxavor()
        M.mnuVcharum.PerformClick()
        Try
            Assert.Contains("2020թ-ի մարտ", Formner.ReportsOpshi.Text)
            Assert.Equal({"1|Պետրոսյան Արամ|Աբովյան 5|18; 25|5|500|300|500", "2|Սարգսյան Վահե|Թումանյան 3|7|||1000|-300"},
                         Toxer(Cank(Formner.ReportsOpshi), "WaterUsersID", "jrogt", "Hasce", "cucmunq", "WaterExpense", "money", "vchar", "partq"))
        Finally
            M.Close()
        End Try
    End Sub

    ' Both open on the whole month of the latest entry, also under month-first regional settings;
    ' the dates chosen then give another range. Neither keeps its database connection open.
    <Fact>
    Public Sub ReportCaxser_ReportVcharumner_DateRange()
        Lcnel()
        Dim M = Glxavor()
        Try
            Mshakuyt("en-US", Sub() M.mnuCaxser.PerformClick())
            Dim C = Formner.ReportCaxser
            Assert.Equal({"1|8|800", "2|7|700"}, Toxer(Cank(C), "WaterUsersID", "WaterExpense", "money"))
            C.DateTimePicker2.Value = New Date(2020, 2, 1) : C.DateTimePicker3.Value = New Date(2020, 2, 29)
            C.Button1.PerformClick()
            Assert.Equal({"1|5|500"}, Toxer(Cank(C), "WaterUsersID", "WaterExpense", "money"))

            Mshakuyt("en-US", Sub() M.mnuVcharumner.PerformClick())
            Dim V = Formner.ReportVcharumner
            Assert.Equal({"2|1000", "1|300"}, Toxer(Cank(V), "WaterUsersID", "money"))
            V.DateTimePicker2.Value = New Date(2020, 2, 1) : V.DateTimePicker3.Value = New Date(2020, 2, 29)
            V.Button1.PerformClick()
            Assert.Equal({"1|500"}, Toxer(Cank(V), "WaterUsersID", "money"))
            Assert.Equal(0, BacKaper())
        Finally
            M.Close()
        End Try
    End Sub

    ' Balances; then, through the query builder (the form's own over/under boxes are hidden), over
    ' 0 and under 0.
    <Fact>
    Public Sub ReportsPartker_DebtOverUnder()
        Lcnel()
        Dim M = Glxavor()
        M.mnuPartq.PerformClick()
        Dim P = Formner.ReportsPartker
        Dim Filtr = Function(pPayman As String) As String()
            P.Button3.PerformClick()
            Dim F = M.MdiChildren.OfType(Of CaxsPartqFind).Last()
            F.ComboBox1.SelectedItem = F.ComboBox1.Items.Cast(Of ImClacner.MyCucakEl).First(Function(x) x.ID = "Balans")
            F.ComboBox3.SelectedItem = pPayman
            F.ComboBox2.Text = "0"
            F.ButtonMutq.PerformClick()
            F.ButtonFilter.PerformClick()
            Return Toxer(Cank(P), "WaterUsersID", "Balans")
        End Function
        Try
            Assert.Equal({"1|500", "2|-300"}, Toxer(Cank(P), "WaterUsersID", "Balans"))
            Assert.Equal({"1|500"}, Filtr(">"))
            Assert.Equal({"2|-300"}, Filtr("<"))
        Finally
            M.Close()
        End Try
    End Sub

    ' Under the title and header, one row per active subscriber, last name first.
    <Fact>
    Public Sub AmsvaVcharumnerCank_OneRowPerActiveSubscriber()
        Lcnel()
        Dim M = Glxavor()
        Try
            Dim pToxer = Excel(Sub() M.mnuAmisHashiv.PerformClick())
            Assert.StartsWith(" Ջրի վարձերի և պարտքերի ցուցակը 2020թ-ի մարտ", pToxer(0))
            Assert.Equal({"Պետրոսյան Արամ|Աբովյան 5|18; 25|5|500|500", "Սարգսյան Վահե|Թումանյան 3|7|||-300"},
                         pToxer.Skip(2).Select(Function(s) s.Replace(vbTab, "|")).ToArray())
        Finally
            M.Close()
        End Try
    End Sub
End Class
