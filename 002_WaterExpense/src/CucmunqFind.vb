''' <summary>
''' The filter of the meter readings. Cucmunqner attaches its handler to ButtonFilter and reads the
''' boxes by their index in Controls, so the designer's Controls.Add order must stay as it is.
''' </summary>
Public Class CucmunqFind

    ' The pickers show nothing (custom format " ") until the user sets a date, so the caller's
    ' Trim(Text) <> "" tells a chosen date from an untouched one.
    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker1.CloseUp, DateTimePicker2.ValueChanged, DateTimePicker2.CloseUp
        CType(sender, DateTimePicker).CustomFormat = "dd/MM/yyyy"
    End Sub

End Class
