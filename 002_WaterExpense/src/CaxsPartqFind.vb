' Placeholder until the form is written.
Public Class CaxsPartqFind
    Inherits Form
    Public pKanchoxPatuhan As Integer
    Friend WithEvents ButtonFilter As New Button
    Friend WithEvents ButtonMutq As New Button
    Friend WithEvents ComboBox1 As New ComboBox
End Class
