' Placeholder until the form is written.
Public Class HamaynqInfo
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
