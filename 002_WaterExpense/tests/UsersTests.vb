Public Class UsersTests
    ' The subscriber list opened from FormMain's toolbar (the default instances, as the program
    ' shows them); closing FormMain closes it.
    Private Function Cucak() As Jrogtagorcox
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripButton1.PerformClick()
        Return Formner.Jrogtagorcox
    End Function

    ' Runs pBacel, which shows UsersAddEdit with ShowDialog as the list does; a timer then fills the
    ' dialog with pLracru, clicks Button1 (save) and closes the dialog if it stayed open.
    ' Returns the messages shown.
    Private Function Dialog(ByVal pBacel As Action, ByVal pLracru As Action(Of UsersAddEdit)) As List(Of String)
        Return WithMessages(Sub() Modal(Of UsersAddEdit)(pBacel, Sub(D)
                                                                     pLracru(D)
                                                                     D.Button1.PerformClick()
                                                                 End Sub))
    End Function

    <Fact>
    Public Sub Add_SubscriberWithTwoMeters_SavedAndListed()
        NewDatabase()
        Dim L = Cucak()
        Dim sms = Dialog(Sub() L.ToolStripButton4.PerformClick(),
                         Sub(D)
                             D.txtAzganun.Text = "Պետրոսյան" : D.txtAnun.Text = "Արամ" : D.cmbHasce.Text = "Աբովյան"
                             D.txtBnakaran.Text = "5"
                             D.DataGridView1.Rows.Add("", "A-1", "10")
                             D.DataGridView1.Rows.Add("", "A-2", "20.5")
                         End Sub)
        Dim D2 = Formner.UsersAddEdit
        Try
            Assert.Empty(sms)
            Assert.Equal("1", Arjeq("SELECT count(*) AS n FROM WaterUsers WHERE LastName = 'Պետրոսյան' AND Address = 'Աբովյան' AND Apartment = '5' AND Օperate = False"))
            Assert.Equal("A-1 10; A-2 20.5", Arjeq("SELECT group_concat(Code || ' ' || printf('%g', Pointer), '; ') AS n FROM WaterMeter WHERE Օperate = False AND WaterUserID = (SELECT ID FROM WaterUsers)"))
            Assert.Equal({"Պետրոսյան"}, Toxer(Cank(L), "LastName"))
            ' Add mode stays open, cleared for the next entry.
            Assert.Equal("", D2.txtAzganun.Text)
            Assert.Equal(1, D2.DataGridView1.Rows.Count)
        Finally
            D2.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Edit opens the subscriber with the meters not removed; saving updates the row, updates a kept
    ' meter, adds a new one and marks a meter taken out of the grid Օperate = True.
    <Fact>
    Public Sub Edit_ChangesRow_RemovedMeterMarked()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, RegistrationDate) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '2020-01-15')")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-1', 10)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-2', 20)")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer, Օperate) VALUES (1, 'OLD', 0, True)")
        Dim L = Cucak()
        Dim Bacvac As String = ""
        Dim D2 As UsersAddEdit = Formner.UsersAddEdit
        Dim sms = Dialog(Sub()
                             D2.pXmbagrum = 1 : D2.Button1.Text = "Խմբագրել" : D2.pZapros = "" : D2.pCopy = False
                             D2.ShowDialog()
                         End Sub,
                         Sub(D)
                             Bacvac = D.txtAnun.Text & " " & D.DataGridView1.Rows.Count
                             D.txtAnun.Text = "Վահե"
                             D.DataGridView1.Rows.RemoveAt(0)
                             D.DataGridView1.Rows(0).Cells("Code").Value = "B-2"
                             D.DataGridView1.Rows.Add("", "C-3", "0")
                         End Sub)
        Try
            Assert.Empty(sms)
            Assert.Equal("Արամ 3", Bacvac) ' two meters plus the grid's new-row line
            Assert.False(D2.Visible)
            Assert.Equal("Վահե", Arjeq("SELECT FirstName AS n FROM WaterUsers WHERE ID = 1"))
            Assert.Equal("A-1 1; B-2 0; OLD 1; C-3 0", Arjeq("SELECT group_concat(Code || ' ' || Օperate, '; ') AS n FROM WaterMeter WHERE WaterUserID = 1"))
        Finally
            D2.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' Missing last name, or a meter without its code, stops the save with a message.
    <Fact>
    Public Sub Save_RequiredFieldsMissing_NothingWritten()
        NewDatabase()
        Dim L = Cucak()
        Dim sms = Dialog(Sub() L.ToolStripButton4.PerformClick(),
                         Sub(D)
                             D.txtAnun.Text = "Արամ" : D.cmbHasce.Text = "Աբովյան"
                         End Sub)
        sms.AddRange(Dialog(Sub() L.ToolStripButton4.PerformClick(),
                         Sub(D)
                             D.txtAzganun.Text = "Պետրոսյան" : D.txtAnun.Text = "Արամ" : D.cmbHasce.Text = "Աբովյան"
                             D.DataGridView1.Rows.Add("", "", "10")
                         End Sub))
        Try
            Assert.Equal({"Լրացրու ազգանունը:", "Լրացրու ջրաչափի կոդը և սկզբնական ցուցիչը:"}, sms)
            Assert.Equal("0", Arjeq("SELECT count(*) AS n FROM WaterUsers"))
        Finally
            Formner.UsersAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' FindUser opened from the list's filter button: a last-name prefix, an ID, a registration
    ' date, also under regional settings with dots between a date's parts. Dates not picked add
    ' no condition (the subscribers were not registered today).
    <Fact>
    Public Sub FindUser_FiltersTheList()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, RegistrationDate) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '2020-01-15')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, RegistrationDate) VALUES ('Աննա', 'Պետրովա', 'Աբովյան', '2020-02-03')")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, RegistrationDate) VALUES ('Վահե', 'Սարգսյան', 'Թումանյան', '2020-02-03')")
        Dim L = Cucak()
        Dim Filtr = Function(pLracru As Action(Of FindUser)) As String()
                        L.ToolStripButton1.PerformClick()
                        Dim F = Formner.FormMain.MdiChildren.OfType(Of FindUser).Last()
                        pLracru(F)
                        F.ButtonFilter.PerformClick()
                        Assert.False(F.Visible)
                        Return Toxer(Cank(L), "LastName")
                    End Function
        Try
            Assert.Equal({"Պետրոսյան", "Պետրովա"}, Filtr(Sub(F) F.txtAzganun.Text = "Պետրո"))
            Assert.Equal({"Սարգսյան"}, Filtr(Sub(F) F.txtID.Text = "3"))
            Assert.Equal({"Պետրոսյան"}, Filtr(Sub(F) F.DateTimePicker1.Value = New Date(2020, 1, 15)))
            Dim Gtnvac As String() = Nothing
            Mshakuyt("de-DE", Sub() Gtnvac = Filtr(Sub(F) F.DateTimePicker1.Value = New Date(2020, 2, 3)))
            Assert.Equal({"Պետրովա", "Սարգսյան"}, Gtnvac)
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub
End Class
