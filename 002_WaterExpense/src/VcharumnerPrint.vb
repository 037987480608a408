' Placeholder until the form is written.
Public Class VcharumnerPrint
    Inherits Form
    Friend WithEvents DataGridView2 As New DataGridView
End Class
