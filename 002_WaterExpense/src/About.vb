' Placeholder until the form is written.
Public Class About
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
