Imports System.Threading

Public Class ExcelTests
    ' The program's export of a grid: header row, one row per grid row (values with a leading
    ' space), and the totals line with its =SUM formulas, written by the Excel stand-in when the
    ' export makes it visible. The culture the export switches is put back at the end.
    <Fact>
    Public Sub OutTvyalnerExcel_WritesHeaderRowsAndTotals()
        Dim pDGV As New DataGridView
        For Each pAnun As String In {"ID", "Name", "Amsativ", "WaterExpense", "money"}
            pDGV.Columns.Add(pAnun, "h" & pAnun)
        Next
        pDGV.Columns("ID").Visible = False
        pDGV.AllowUserToAddRows = False
        pDGV.Rows.Add(1, "Ա", "01/02/2020", 5, 100)
        pDGV.Rows.Add(2, "Բ", "01/02/2020", 7, 140)

        Dim OldCI = Thread.CurrentThread.CurrentCulture
        Assert.Equal({"hName" & vbTab & "hAmsativ" & vbTab & "hWaterExpense" & vbTab & "hmoney",
                      " Ա" & vbTab & " 01/02/2020" & vbTab & " 5" & vbTab & " 100",
                      " Բ" & vbTab & " 01/02/2020" & vbTab & " 7" & vbTab & " 140",
                      "Ընդ." & vbTab & vbTab & "=SUM(C2:C3)" & vbTab & "=SUM(D2:D3)"},
                     Excel(Sub() OutTvyalnerExcel(pDGV, True)))
        Assert.Same(OldCI, Thread.CurrentThread.CurrentCulture)
    End Sub

    <Fact>
    Public Sub TextBoxDate_DateText_RoundTrip()
        Dim pDate As New TextBoxDate
        pDate.DateText = "5"
        Assert.Equal("05", pDate.DateText)
        pDate.DateText = "12"
        Assert.Equal("12", pDate.DateText)
    End Sub

    ' Typed a key at a time, each inserted at the caret; the stray letter is dropped.
    <Fact>
    Public Sub TextBoxDate_TypedDigitsKeepTheirOrder()
        Dim F As New Form, pDate As New TextBoxDate
        F.Controls.Add(pDate)
        F.Show()
        pDate.TextBox1.SelectAll()
        For Each c As Char In "12x2024"
            pDate.TextBox1.SelectedText = c
        Next
        Assert.Equal("12 2024", pDate.TextBox1.Text)
        Assert.Equal("122024", pDate.DateText)
        F.Dispose()
    End Sub
End Class
