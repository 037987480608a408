' Charges (Debts), opened from FormMain as the menu does.
Public Class ChargesTests
    Private Function Partqer() As String
        Return Arjeq("SELECT group_concat(printf('%d %g %g', WaterUserID, WaterExpense, money), '; ') AS n FROM Debts")
    End Function

    ' An unknown number is refused; a charge typed in the calculator boxes is added, edited and
    ' deleted through the context menu.
    <Fact>
    Public Sub AddEditDelete_Charge()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Արամ', 'Պետրոսյան')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripMenuItem2.PerformClick()
        Dim L = Formner.CaxsPartq, Heto As String = "", Bacvac As String = ""
        Try
            Dim sms = WithMessages(Sub() Modal(Of CaxsPartqAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    D.txtHamar.Text = "9" : D.txtQanak.Text = "12" : D.txtGumar.Text = "1800"
                    D.Button1.PerformClick()
                    D.txtHamar.Text = "1"
                    D.Button1.PerformClick()
                    Heto = D.txtHamar.Text & D.Visible
                End Sub))
            Assert.Equal({"Այդպիսի Բաժանորդի համար չկա:"}, sms)
            Assert.Equal("True", Heto) ' add mode stays open, cleared
            Assert.Equal("1 12 1800", Partqer())
            Assert.Equal("1800", Syun(L, "money"))

            Modal(Of CaxsPartqAddEdit)(Sub() Menu(Cank(L), L.ContextMenuStrip1, 0, L.EditToolStripMenuItem),
                Sub(D)
                    Bacvac = D.txtHamar.Text & " " & D.txtQanak.Text & " " & D.txtGumar.Text
                    D.txtGumar.Text = "2000"
                    D.Button1.PerformClick()
                    Heto = D.Visible
                End Sub)
            Assert.Equal("1 12 1800", Bacvac)
            Assert.Equal("False", Heto) ' edit mode closes
            Assert.Equal("1 12 2000", Partqer())

            sms = WithMessages(Sub() Menu(Cank(L), L.ContextMenuStrip1, 0, L.DelToolStripMenuItem))
            Assert.Empty(sms)
            Assert.Equal("", Partqer())
            Assert.Equal("Քանակը: 0", L.Label_Qanak.Text)
        Finally
            Formner.CaxsPartqAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' The calculator boxes hold "0" when nothing is typed: a charge with neither volume nor amount
    ' is refused, one with the amount alone is saved. Under month-first regional settings the
    ' dialog opens on today, and "1,800" is 1800.
    <Fact>
    Public Sub Add_NeedsVolumeOrAmount()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Արամ', 'Պետրոսյան')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripMenuItem2.PerformClick()
        Dim L = Formner.CaxsPartq, Chgrvac As String = "", Aysor As Date, sms As List(Of String) = Nothing
        Try
            Mshakuyt("en-US", Sub() sms = WithMessages(Sub() Modal(Of CaxsPartqAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    Aysor = D.DateTimePicker1.Value
                    D.txtHamar.Text = "1"
                    D.Button1.PerformClick()
                    Chgrvac = Partqer()
                    D.txtGumar.Text = "1,800"
                    D.Button1.PerformClick()
                End Sub)))
            Assert.Equal(Date.Today, Aysor)
            Assert.Equal({"Լրացրու ջրի ծախսը կամ ծախսված ջրի գումարը:"}, sms)
            Assert.Equal("", Chgrvac)
            Assert.Equal("1 0 1800", Partqer())
        Finally
            Formner.CaxsPartqAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub
End Class
