' Placeholder until the form is written.
Public Class UsersAddEdit
    Inherits Form
    Public pXmbagrum As Long
    Public pZapros As String
    Public pCopy As Boolean
    Friend WithEvents Button1 As New Button
    Friend WithEvents Button2 As New Button
End Class
