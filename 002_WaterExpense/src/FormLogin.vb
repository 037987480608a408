' Placeholder until the form is written.
Public Class FormLogin
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
