Imports System.Reflection

' Meter readings, opened from FormMain as the menu does.
Public Class ReadingsTests
    ' Clicks (mouse down) row pRow of the UserID picker that pButton opens.
    Private Sub Yntrel(ByVal pButton As Button, ByVal pRow As Integer)
        Modal(Of UserID)(Sub() pButton.PerformClick(),
            Sub(U) GetType(DataGridView).GetMethod("OnCellMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(U.DataGridView1,
                       {New DataGridViewCellMouseEventArgs(1, pRow, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))}))
    End Sub

    ' Subscriber 1, meters from 100 and 50; tariff 100 from January 2020, 150 from March.
    Private Function Bacel() As Cucmunqner
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '1')")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-1', 100), (1, 'A-2', 50)")
        Exec("INSERT INTO Tariff (Gumar, Amsativ) VALUES (100, '2020-01-01'), (150, '2020-03-01')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripMenuItem1.PerformClick()
        Return Formner.Cucmunqner
    End Function

    Private Function Partqer() As String
        Return Arjeq("SELECT group_concat(printf('%s %g %g', Amsativ, WaterExpense, money), '; ') AS n FROM (SELECT * FROM Debts ORDER BY Amsativ)")
    End Function

    Private Sub Grancel(ByVal D As CucmunqAddEdit, ByVal pOr As Date, ByVal p1 As String, ByVal p2 As String)
        D.DateTimePicker1.Value = pOr
        D.Panel1.Controls("pArgeq0").Text = p1
        D.Panel1.Controls("pArgeq1").Text = p2
        D.Button1.PerformClick()
    End Sub

    ' March's readings write March's charge at its tariff; a February reading below the start is
    ' refused; February's readings are charged at 100 and March repriced for what is left. The
    ' lists and the subscriber picker leave no database connection open.
    <Fact>
    Public Sub Add_ReadingsWriteCharges_NextMonthRepriced()
        Dim L = Bacel()
        Dim Anun As String = "", Naxkin As String = "", Ereva As Boolean
        Try
            Dim sms = WithMessages(Sub() Modal(Of CucmunqAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    D.DateTimePicker1.Value = New Date(2020, 3, 15)
                    Yntrel(D.Button1ll, 0)
                    Anun = D.txtHamar.Text & " " & D.labAzganun.Text
                    Naxkin = D.Panel1.Controls("pNaxqinArgeq0").Text & " " & D.Panel1.Controls("pNaxqinArgeq1").Text
                    Ereva = D.ClientRectangle.Contains(D.Button1.Bounds)
                    Grancel(D, New Date(2020, 3, 15), "130", "60")
                    D.txtHamar.Text = "1" : D.CuycTurBazayic(1)
                    Grancel(D, New Date(2020, 2, 10), "90", "55")
                    Grancel(D, New Date(2020, 2, 10), "110", "55")
                End Sub))
            Assert.Equal("1 Պետրոսյան", Anun)
            Assert.Equal("100 50", Naxkin)
            Assert.True(Ereva) ' the save button is within the expanded form
            Assert.Equal({"Ջրաչափի ցուցմունքը չի կարող փոքր լինել նախորդ ցուցմունքից:"}, sms)
            Assert.Equal("2020-02-10 15 1500; 2020-03-15 25 3750", Partqer())
            Assert.Equal("130 60 110 55", Arjeq("SELECT group_concat(printf('%g', Cucmunq), ' ') AS n FROM Cucmunqner"))
            Assert.Equal(0, BacKaper())
        Finally
            Formner.CucmunqAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Under month-first regional settings the dialog opens on today; saving for a subscriber
    ' without meters writes nothing and leaves the dialog open for the next.
    <Fact>
    Public Sub Add_OpensOnToday_MeterlessSubscriberSaves()
        Dim L = Bacel()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Վահե', 'Սարգսյան')")
        Dim Aysor As Date, Heto As Boolean
        Try
            Mshakuyt("en-US", Sub() Modal(Of CucmunqAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    Aysor = D.DateTimePicker1.Value
                    D.txtHamar.Text = "2" : D.CuycTurBazayic(2)
                    D.Button1.PerformClick()
                    Heto = D.Visible
                End Sub))
            Assert.Equal(Date.Today, Aysor)
            Assert.True(Heto)
            Assert.Equal("", Partqer())
        Finally
            Formner.CucmunqAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Under regional settings with a decimal comma and dots between a date's parts, February's
    ' readings "110,5" and 55, put before March's, are charged 15.5 at 100 and March is repriced
    ' 24.5 at 150.
    <Fact>
    Public Sub Add_DecimalCommaCulture_ChargesAndRepricesNextMonth()
        Dim L = Bacel()
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 130, '2020-03-15'), (2, 60, '2020-03-15')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 40, 6000, '2020-03-15')")
        Try
            Mshakuyt("de-DE", Sub() Modal(Of CucmunqAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    D.txtHamar.Text = "1"
                    Grancel(D, New Date(2020, 2, 10), "110,5", "55")
                End Sub))
            Assert.Equal("2020-02-10 15.5 1550; 2020-03-15 24.5 3675", Partqer())
        Finally
            Formner.CucmunqAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' The list opens on this month (removed subscribers left out); then previous month, all, this month.
    <Fact>
    Public Sub Filters_MonthPreviousAll()
        NewDatabase()
        Dim Ays As String = Format(Date.Today, "yyyy-MM-01"), Naxord As String = Format(Date.Today.AddMonths(-1), "yyyy-MM-01")
        Exec("INSERT INTO WaterUsers (LastName, Օperate) VALUES ('Պետրոսյան', False), ('Պողոսյան', True)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code) VALUES (1, 'A-1'), (2, 'B-1')")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 10, '2019-05-02'), (1, 20, '" & Naxord & "'), (1, 30, '" & Ays & "'), (2, 40, '" & Ays & "')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripMenuItem1.PerformClick()
        Dim L = Formner.Cucmunqner
        Try
            Assert.Equal("30", Syun(L, "Cucmunq"))
            L.mnuNaxordAmis.PerformClick()
            Assert.Equal("20", Syun(L, "Cucmunq"))
            L.BolornToolStripMenuItem.PerformClick()
            Assert.Equal("10 20 30", Syun(L, "Cucmunq"))
            L.AmsovToolStripMenuItem.PerformClick()
            Assert.Equal("30", Syun(L, "Cucmunq"))
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Deleting a reading of 10 February removes both meters' February readings and charge,
    ' and reprices March from the meters' start at March's own tariff (40 at 150).
    <Fact>
    Public Sub Delete_DayBelow13_RemovesChargeAndRepricesNextMonth()
        Dim L = Bacel()
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 110, '2020-02-10'), (2, 55, '2020-02-10'), (1, 130, '2020-03-15'), (2, 60, '2020-03-15')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 15, 1500, '2020-02-10'), (1, 25, 3750, '2020-03-15')")
        Try
            L.BolornToolStripMenuItem.PerformClick()
            Dim sms = WithMessages(Sub() Menu(Cank(L), L.ContextMenuStrip1, 1, L.DelToolStripMenuItem))
            Assert.Empty(sms)
            Assert.Equal("130 60", Arjeq("SELECT group_concat(printf('%g', Cucmunq), ' ') AS n FROM Cucmunqner"))
            Assert.Equal("2020-03-15 40 6000", Partqer())
            Assert.Equal("130 60", Syun(L, "Cucmunq"))
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Under regional settings with a decimal comma and dots between a date's parts: February's A-1
    ' row and both March rows selected and deleted take those dates' readings, with no error;
    ' February's charge goes and March is repriced, then March's goes and April is charged for
    ' all it now counts from the start, 60 at 150.
    <Fact>
    Public Sub Delete_SeveralDates_EachRecalculated()
        Dim L = Bacel()
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 110, '2020-02-10'), (2, 55, '2020-02-10'), (1, 130, '2020-03-15'), (2, 60, '2020-03-15'), (1, 140, '2020-04-20'), (2, 70, '2020-04-20')")
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 15, 1500, '2020-02-10'), (1, 25, 3750, '2020-03-15'), (1, 20, 3000, '2020-04-20')")
        Try
            L.BolornToolStripMenuItem.PerformClick()
            Dim G = Cank(L), sms As List(Of String) = Nothing
            G.ClearSelection()
            G.Rows(0).Selected = True : G.Rows(2).Selected = True
            Mshakuyt("de-DE", Sub() sms = WithMessages(Sub() Menu(G, L.ContextMenuStrip1, 3, L.DelToolStripMenuItem)))
            Assert.Empty(sms)
            Assert.Equal("2020-04-20 60 9000", Partqer())
            Assert.Equal("140 70", Syun(L, "Cucmunq"))
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub

    ' A reading of a meter since removed (the whole list shows it) is deleted with no error; its
    ' subscriber has no meter left to recalculate.
    <Fact>
    Public Sub Delete_ReadingOfRemovedMeter()
        Dim L = Bacel()
        Exec("UPDATE WaterMeter SET Օperate = True")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 110, '2020-02-10')")
        Try
            L.BolornToolStripMenuItem.PerformClick()
            Assert.Empty(WithMessages(Sub() Menu(Cank(L), L.ContextMenuStrip1, 0, L.DelToolStripMenuItem)))
            Assert.Equal("", Syun(L, "Cucmunq"))
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub
End Class
