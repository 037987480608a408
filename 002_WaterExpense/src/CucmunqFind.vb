' Placeholder until the form is written.
Public Class CucmunqFind
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
