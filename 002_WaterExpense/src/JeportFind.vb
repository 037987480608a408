' Placeholder until the form is written.
Public Class JeportFind
    Inherits Form
    Friend WithEvents ButtonFilter As New Button
End Class
