''' <summary>
''' The query builder of the lists. The calling form fills ComboBox1 with the fields, attaches its own
''' handlers to ComboBox1, ButtonMutq and ButtonFilter, and reaches the other controls by their index
''' in Controls, so the designer's Controls.Add order must stay as it is.
''' </summary>
Public Class CaxsPartqFind
    ' Set by every caller to 3.
    Public pKanchoxPatuhan As Integer
End Class
