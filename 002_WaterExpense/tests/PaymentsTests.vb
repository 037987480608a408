' Payments, opened from FormMain's toolbar as the program does.
Public Class PaymentsTests
    ''' <summary>
    ''' Payments come back as "user money" pairs joined by "; ". For example, rows (1, 500) and (1,
    ''' 1000) read "1 500; 1 1000". The refused-amount test expects an empty table to read as an
    ''' empty string.
    ''' </summary>
    Private Function Vcharumner() As String
        Return Arjeq("SELECT group_concat(printf('%d %g', WaterUserID, money), '; ') AS n FROM Payments")
    End Function

    ' Adding shows the last readings, last month's use and charge and the debt (3500 charged less
    ' 500 paid); the payment is then edited and deleted through the context menu.
    <Fact>
    Public Sub AddEditDelete_Payment()
        NewDatabase()
        ' Naxord, the 5th of last month, dates the readings and the 1500 charge as last month's.
        ' The 2020 rows are older.
        Dim Naxord As String = Format(Date.Today.AddMonths(-1), "yyyy-MM-05")
        Exec("INSERT INTO WaterUsers (FirstName, LastName, Address, Apartment) VALUES ('Արամ', 'Պետրոսյան', 'Աբովյան', '1')")
        Exec("INSERT INTO WaterMeter (WaterUserID, Code, Pointer) VALUES (1, 'A-1', 100), (1, 'A-2', 50)")
        Exec("INSERT INTO Cucmunqner (WaterMeterID, Cucmunq, Amsativ) VALUES (1, 110, '" & Naxord & "'), (2, 55, '" & Naxord & "')")
        ' Charged 2000 + 1500 = 3500, less the 500 paid, gives the 3000 expected as the dialog's
        ' debt label.
        Exec("INSERT INTO Debts (WaterUserID, WaterExpense, money, Amsativ) VALUES (1, 20, 2000, '2020-01-05'), (1, 15, 1500, '" & Naxord & "')")
        Exec("INSERT INTO Payments (WaterUserID, money, Amsativ) VALUES (1, 500, '2020-02-01')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripButton4.PerformClick()
        ' These locals capture values inside the dialog callback, so they can be asserted after
        ' the modal dialog has returned.
        Dim L = Formner.Vcharumner, Cuyc As String = "", Heto As String = "", Ereva As Boolean
        Try
            Dim sms = WithMessages(Sub() Modal(Of VcharumnerAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    D.txtHamar.Text = "1" : D.CuycTurBazayic(1)
                    Cuyc = String.Join("|", D.labAzganun.Text, D.labHasce.Text, D.labCucmunq.Text, D.labCaxsLitr.Text, D.labCaxsDram.Text, D.labPartq.Text)
                    Ereva = D.ClientRectangle.Contains(D.Button1.Bounds)
                    D.txtGumar.Text = "1000"
                    D.Button1.PerformClick()
                    ' txtHamar is expected to be cleared, so joining it with Visible reads just
                    ' "True" only if the box is empty and the dialog is still open.
                    Heto = D.txtHamar.Text & D.Visible
                End Sub))
            Assert.Empty(sms)
            Assert.Equal("Պետրոսյան|Աբովյան 1|110; 55|15|1500|3000", Cuyc)
            Assert.True(Ereva) ' the save button is within the expanded form
            Assert.Equal("True", Heto) ' add mode stays open, cleared
            Assert.Equal("1 500; 1 1000", Vcharumner())
            ' The list's money column shows only the new 1000 payment, not the 2020 one.
            Assert.Equal("1000", Syun(L, "money"))

            ' Row 0 is the 1000 payment added above. Its number and amount are read back before
            ' being changed to 1200.
            Modal(Of VcharumnerAddEdit)(Sub() Menu(Cank(L), L.ContextMenuStrip1, 0, L.EditToolStripMenuItem),
                Sub(D)
                    Cuyc = D.txtHamar.Text & " " & D.txtGumar.Text
                    D.txtGumar.Text = "1200"
                    D.Button1.PerformClick()
                    ' Heto is a String, so the Boolean Visible is stored as "True" or "False".
                    Heto = D.Visible
                End Sub)
            Assert.Equal("1 1000", Cuyc)
            Assert.Equal("False", Heto) ' edit mode closes
            Assert.Equal("1 500; 1 1200", Vcharumner())

            sms = WithMessages(Sub() Menu(Cank(L), L.ContextMenuStrip1, 0, L.DelToolStripMenuItem))
            Assert.Empty(sms)
            Assert.Equal("1 500", Vcharumner())
            ' The 2020 payment is still in the table, yet the list's count is expected to read 0
            ' after the delete.
            Assert.Equal("Քանակը: 0", L.Label_Qanak.Text)
        Finally
            ' This runs even when an assert fails, so the dialog and main form don't stay open for
            ' later tests.
            Formner.VcharumnerAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub

    ' A division by zero leaves "Error" in the payment box: the payment is refused, not saved.
    ' Under month-first regional settings the dialog opens on today, and "1,000" is saved as 1000.
    <Fact>
    Public Sub Add_RefusesErrorAmount_SavesGroupedAmount()
        NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Արամ', 'Պետրոսյան')")
        Formner.FormMain.Show()
        Formner.FormMain.ToolStripButton4.PerformClick()
        Dim L = Formner.Vcharumner, Chgrvac As String = "", Aysor As Date, sms As List(Of String) = Nothing
        Try
            ' The whole dialog session runs under en-US settings, where the comma groups thousands
            ' and dates are month-first.
            Mshakuyt("en-US", Sub() sms = WithMessages(Sub() Modal(Of VcharumnerAddEdit)(Sub() L.ToolStripButton4.PerformClick(),
                Sub(D)
                    Aysor = D.DateTimePicker1.Value
                    D.txtHamar.Text = "1" : D.CuycTurBazayic(1)
                    D.txtGumar.Text = "Error"
                    D.Button1.PerformClick()
                    ' This snapshot is taken between the two attempts, so an empty string proves
                    ' the "Error" amount saved no row.
                    Chgrvac = Vcharumner()
                    D.txtHamar.Text = "1" : D.CuycTurBazayic(1)
                    ' Under en-US the comma is read as a group separator, so this is expected to
                    ' be saved as 1000.
                    D.txtGumar.Text = "1,000"
                    D.Button1.PerformClick()
                End Sub)))
            Assert.Equal(Date.Today, Aysor)
            Assert.Equal({"Լրացրու վճարում դաշտը:"}, sms)
            Assert.Equal("", Chgrvac)
            Assert.Equal("1 1000", Vcharumner())
        Finally
            Formner.VcharumnerAddEdit.Dispose()
            Formner.FormMain.Close()
        End Try
    End Sub
End Class
