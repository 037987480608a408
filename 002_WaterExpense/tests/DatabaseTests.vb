' The module's queries that the jobs rest on, run on a fresh WEDB through the program's own code
' and the Jet SQL the files write.
Public Class DatabaseTests

    <Fact>
    Public Sub AmsovSakagin_TakesLatestTariffNotAfterDate()
        NewDatabase()
        Exec("INSERT INTO Tariff (Gumar, Amsativ) VALUES (100, #01/01/2024#)")
        Exec("INSERT INTO Tariff (Gumar, Amsativ) VALUES (150, #06/01/2024#)")

        Assert.Equal(100, AmsovSakagin(#5/31/2024#))
        Assert.Equal(150, AmsovSakagin(#6/1/2024 10:30:00 AM#))
        Assert.Equal(0, AmsovSakagin(#12/31/2023#))
    End Sub

    ' The month before the given date; January looks at December of the year before.
    <Fact>
    Public Sub IDCaxsPartq_GivesPreviousMonthsUseAndCharge()
        NewDatabase()
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 12, 1200, '2023-12-20')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 5, 500, '2024-02-20')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (2, 9, 900, '2024-02-20')")

        Dim pJanuar = IDCaxsPartq(1, #1/15/2024#)
        Assert.Equal({"12", "1200"}, {pJanuar.Qanak, pJanuar.Gumar})
        Dim pMart = IDCaxsPartq(1, #3/1/2024#)
        Assert.Equal({"5", "500"}, {pMart.Qanak, pMart.Gumar})
        Assert.Equal("", IDCaxsPartq(1, #2/1/2024#).Qanak)
    End Sub

    ' One value per active meter in ID order: its highest reading, else its starting Pointer.
    <Fact>
    Public Sub JrachaperTvyalner_ListsLastReadingOrPointerOfActiveMeters()
        NewDatabase()
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer, Օperate) VALUES (1, 'A', 100, False)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer, Օperate) VALUES (1, 'B', 50, False)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer, Օperate) VALUES (1, 'C', 7, True)")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ, Օperate) VALUES (1, 120, '2024-02-01', 0)")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ, Օperate) VALUES (1, 135, '2024-03-01', 0)")

        Assert.Equal("135; 50", JrachaperTvyalner(1))
    End Sub

    ' Charges less payments, positive is debt; an active subscriber with no rows is 0, a removed
    ' one is not listed.
    <Fact>
    Public Sub UserBalans_IsChargesLessPayments()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Ani', 'Petrosyan')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Aram', 'Sargsyan')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Օperate) VALUES ('Hin', 'Hin', True)")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 12, 1200, '2024-03-01')")
        Exec("INSERT INTO Payments (WaterUserID, money, Amsativ) VALUES (1, 500, '2024-03-05')")

        Dim CDU As New ClassDataUtil
        Assert.Equal("700", CDU.VeradarcruArgeqn("Select Balans From UserBalans Where ID = 1", "Balans"))
        Assert.Equal("0", CDU.VeradarcruArgeqn("Select Balans From UserBalans Where ID = 2", "Balans"))
        Assert.Equal("", CDU.VeradarcruArgeqn("Select Balans From UserBalans Where ID = 3", "Balans"))
    End Sub

    ' The find forms' LIKE ignores case in Armenian names too, as Jet's does.
    <Fact>
    Public Sub Like_IgnoresCaseOfArmenianLetters()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Անի', 'Պետրոսյան')")
        Dim CDU As New ClassDataUtil
        Assert.Equal("1", CDU.VeradarcruArgeqn("SELECT ID FROM WaterUsers WHERE LastName LIKE 'պետ%' AND FirstName LIKE '%Ն_'", "ID"))
    End Sub

    ' A tariff saved from Սակագներ's SakagnerAddEdit (a date parameter) on 13 May is found by "="
    ' with the literal #13/05/2024#, read day first since 13 is no month, as with #05/13/2024#.
    <Fact>
    Public Sub DateLiteral_DayAboveTwelveReadsDayFirst()
        NewDatabase()
        Formner.Sakagner.Show()
        Dim F As New SakagnerAddEdit
        F.Show()
        F.DateTimePicker1.Value = #5/13/2024#
        F.TextBox2.Text = "150"
        F.Button1.PerformClick()
        F.Close()
        Formner.Sakagner.Close()

        Dim CDU As New ClassDataUtil
        Assert.Equal("150", CDU.VeradarcruArgeqn("Select Gumar From Tariff Where Amsativ = #13/05/2024#", "Gumar"))
        Assert.Equal("150", CDU.VeradarcruArgeqn("Select Gumar From Tariff Where Amsativ = #05/13/2024#", "Gumar"))
    End Sub
End Class
