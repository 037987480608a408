' Tariffs (Sakagner, SakagnerAddEdit), opened from FormMain's menu.
Public Class TariffsTests
    ' The amounts the list paints red (its CellFormatting, as painting calls it).
    Private Function Karmir(ByVal S As Sakagner) As String()
        Dim pKarmir As New List(Of String)
        For Each r As DataGridViewRow In Cank(S).Rows
            Dim e As New DataGridViewCellFormattingEventArgs(2, r.Index, r.Cells(2).Value, GetType(String), New DataGridViewCellStyle)
            Handler(S, "DataGridView2_CellFormatting", Cank(S), e)
            If e.CellStyle.ForeColor = Color.Red Then pKarmir.Add(r.Cells(2).FormattedValue)
        Next
        Return pKarmir.ToArray()
    End Function

    ' Add (the dialog stays open for the next), edit from the context menu (the row is reselected),
    ' a non-numeric amount refused, delete; only the tariff in force today is red. Under
    ' month-first regional settings the dialog opens on today, and "1,500" is saved as 1500.
    <Fact>
    Public Sub Tariffs_AddEditDelete_InForceRed()
        NewDatabase()
        Dim pApaga As Date = Date.Today.AddYears(1)
        Exec("INSERT INTO Tariff (Gumar, Amsativ) VALUES (100, '2020-01-01'), (150, '2021-01-01'), (200, '" & Format(pApaga, "yyyy-MM-dd") & "')")
        Dim M = Glxavor()
        M.mnuSakagin.PerformClick()
        Dim S = Formner.Sakagner
        Dim G = Cank(S)
        Dim Avelacnel = Sub(pGumar As String) Modal(Of SakagnerAddEdit)(Sub() S.ToolStripButton4.PerformClick(),
            Sub(D)
                D.TextBox2.Text = pGumar
                D.DateTimePicker1.Value = New Date(2020, 6, 1)
                D.Button1.PerformClick()
            End Sub)
        Try
            Assert.Equal({"150"}, Karmir(S))
            Assert.Empty(WithMessages(Sub() Avelacnel("120")))
            Assert.Equal({"01/01/2020|100", "01/06/2020|120", "01/01/2021|150", Format(pApaga, "dd/MM/yyyy") & "|200"}, Toxer(G, "Amsativ", "Gumar"))

            Dim Bacvac As String = ""
            Modal(Of SakagnerAddEdit)(Sub() Menu(G, S.ContextMenuStrip1, 1, S.EditToolStripMenuItem),
                Sub(D)
                    Bacvac = D.TextBox2.Text
                    D.TextBox2.Text = "130"
                    D.Button1.PerformClick()
                End Sub)
            Assert.Equal("120", Bacvac)
            Assert.Equal("130", G.CurrentRow.Cells("Gumar").FormattedValue)

            Assert.Equal({"Լրացրու գումարը:"}, WithMessages(Sub() Avelacnel("abc")))

            G.ClearSelection()
            Assert.Empty(WithMessages(Sub() Menu(G, S.ContextMenuStrip1, 1, S.DelToolStripMenuItem)))
            Assert.Equal({"100", "150", "200"}, Toxer(G, "Gumar"))

            Dim Aysor As Date
            Mshakuyt("en-US", Sub() Modal(Of SakagnerAddEdit)(Sub() S.ToolStripButton4.PerformClick(),
                Sub(D)
                    Aysor = D.DateTimePicker1.Value
                    D.TextBox2.Text = "1,500"
                    D.Button1.PerformClick()
                End Sub))
            Assert.Equal(Date.Today, Aysor)
            Assert.Equal({"100", "150", "1500", "200"}, Toxer(G, "Gumar"))
        Finally
            Formner.SakagnerAddEdit.Dispose()
            M.Close()
        End Try
    End Sub
End Class
