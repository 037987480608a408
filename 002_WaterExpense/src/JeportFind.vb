''' <summary>
''' The filter of the monthly payments list. ReportsOpshi attaches its handler to ButtonFilter and
''' reads the boxes by their index in Controls, so the designer's Controls.Add order must stay as it
''' is.
''' </summary>
Public Class JeportFind

    Private Sub JeportFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The address list offers the subscribers' addresses; any text can still be typed.
        CucakHascenern(ComboBox1)
    End Sub

End Class
