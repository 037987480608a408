' Placeholder until the form is written.
Public Class FindUser
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
