''' <summary>
''' The receipt list. VcharumnerAddEdit adds a row to DataGridView2 of the default instance for every
''' payment saved with its print box checked; the rows stay until the form is closed.
''' </summary>
Public Class VcharumnerPrint

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' The grid is filled by hand, so no totals row.
        OutTvyalnerExcel(DataGridView2, False)
    End Sub

End Class
