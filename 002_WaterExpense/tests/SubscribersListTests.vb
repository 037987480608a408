' The subscriber list (Jrogtagorcox) as FormMain's toolbar opens it.
Public Class SubscribersListTests
    Private Function Cucak() As Jrogtagorcox
        Glxavor().ToolStripButton1.PerformClick()
        Return Formner.Jrogtagorcox
    End Function

    ' Active subscribers only; a click on row 0's +/- shows its two meters; each context menu item
    ' opens its list with that subscriber's rows only; print sends the rows to Excel. No list
    ' keeps its database connection open.
    <Fact>
    Public Sub List_Meters_SubscriberLists_Print()
        Lcnel()
        Dim L = Cucak()
        Dim G = Cank(L)
        Try
            Assert.Equal({"1|Պետրոսյան", "2|Սարգսյան"}, Toxer(G, "ID", "LastName"))

            Handler(L, "DataGridView2_CellMouseUp", G, New DataGridViewCellMouseEventArgs(0, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
            Assert.True(L.PanelTvyalner.Visible)
            Assert.Equal({"A-1|10", "A-2|20"}, Toxer(L.DataGridView1, "Code", "Pointer"))

            Dim Bacel = Function(pKet As ToolStripMenuItem, F As Form) As String()
                Menu(G, L.ContextMenuStrip1, 0, pKet)
                Return Toxer(Cank(F), "WaterUsersID")
            End Function
            Assert.Equal({"1", "1", "1"}, Bacel(L.mnuJrCucmunq, Formner.Cucmunqner))
            Assert.Equal({"1", "1"}, Bacel(L.mnuJrCaxsPartq, Formner.CaxsPartq))
            Assert.Equal({"1", "1"}, Bacel(L.mnuVcharumner, Formner.Vcharumner))
            Assert.Equal({"1"}, Bacel(L.mnuJrPartqGer, Formner.ReportsPartker))

            Dim pToxer = Excel(Sub() L.ToolStripButton3.PerformClick())
            Assert.Equal(3, pToxer.Length)
            Assert.StartsWith(String.Join(vbTab, {" 2", " Սարգսյան", " Վահե", " ", " Թումանյան", " 3"}), pToxer(2))
            Assert.Equal(0, BacKaper())
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub

    ' A subscriber without meters is deleted (Օperate) and the list reloads, no error.
    <Fact>
    Public Sub Delete_MeterlessSubscriber_ListReloadsNoError()
        Lcnel()
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address) VALUES ('Լևոն', 'Քոչարյան', 'Կոմիտաս')")
        Dim L = Cucak()
        Dim G = Cank(L)
        Try
            G.ClearSelection()
            Assert.Empty(WithMessages(Sub() Menu(G, L.ContextMenuStrip1, 2, L.DelToolStripMenuItem)))
            Assert.Equal({"1", "2"}, Toxer(G, "ID"))
            Assert.Equal("True", Arjeq("SELECT Օperate AS n FROM WaterUsers WHERE ID = 4"))
        Finally
            Formner.FormMain.Close()
        End Try
    End Sub
End Class
