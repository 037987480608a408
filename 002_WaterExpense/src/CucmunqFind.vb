''' <summary>
''' The filter of the meter readings. Cucmunqner attaches its handler to ButtonFilter and reads the
''' boxes by their index in Controls, so the designer's Controls.Add order must stay as it is.
''' </summary>
Public Class CucmunqFind

    ' The pickers show nothing (custom format " ") until the user picks a date, so the caller's
    ' Trim(Text) <> "" tells a chosen date from an untouched one. Opening the calendar counts too,
    ' as in FindUser: picking the date already held raises no ValueChanged.
    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker1.DropDown, DateTimePicker2.ValueChanged, DateTimePicker2.DropDown
        DirectCast(sender, DateTimePicker).CustomFormat = "dd/MM/yyyy"
    End Sub

End Class
