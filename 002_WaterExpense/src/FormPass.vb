' Placeholder until the form is written.
Public Class FormPass
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
