Module OK
    'Ֆունկցիան լրացնում է արժեքը մինչև pErkarutyun նիշ pNish նիշով
    'pAjic- True` լրացնում է աջից, False` ձախից ("5" -> "05")
    Public Function Frmt(ByVal pArjeq As String, ByVal pErkarutyun As Integer, ByVal pNish As String, ByVal pAjic As Boolean) As String
        If pAjic Then
            Return pArjeq.PadRight(pErkarutyun, CChar(pNish))
        End If
        Return pArjeq.PadLeft(pErkarutyun, CChar(pNish))
    End Function
End Module
