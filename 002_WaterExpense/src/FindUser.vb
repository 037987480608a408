''' <summary>
''' Filter form for the subscriber list. Jrogtagorcox attaches its handler to ButtonFilter and reads
''' the fields by their index in Controls, so the designer's Controls.Add order must stay as it is.
''' </summary>
Public Class FindUser

    Private Sub FindUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CucakHascenern(cmbHasce)
    End Sub

    ' The dates start with a blank custom format, so their Text reads empty and adds no condition
    ' to the filter until the user picks a date. Opening the calendar counts too: picking the date
    ' already held (today) raises no ValueChanged. (Mono raises CloseUp without a drop-down.)
    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged, DateTimePicker1.DropDown, DateTimePicker2.DropDown
        DirectCast(sender, DateTimePicker).CustomFormat = "dd/MM/yyyy"
    End Sub
End Class
