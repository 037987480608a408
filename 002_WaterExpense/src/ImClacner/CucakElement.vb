' Defines plain data holders: an ID and text pair, a quantity and amount pair kept as strings, and
' a structure grouping one meter's record ID, text boxes and three numeric readings.
Namespace ImClacner
Friend Class MyCucakEl
    Public ReadOnly ID As String
    Public ReadOnly Text As String

    Sub New(ByVal ID As String, ByVal Text As String)
        Me.ID = ID
        Me.Text = Text
    End Sub

    ''' <summary>
    ''' Returning Text means any string conversion of this object, such as a list display, shows the
    ''' text rather than the ID.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Public Class ClasQanakGumar
    ''' <summary>
    ''' Ջրի ծախսը
    ''' </summary>
    Public Qanak As String
    ''' <summary>
    ''' Գումարը
    ''' </summary>
    Public Gumar As String
End Class

''' <summary>
''' Մեկ ջրաչափի տողը ցուցմունքների ձևում
''' </summary>
Public Structure Cucmungner
    Public pID As Long
    Public pCod As TextBox
    Public pNaxqinArgeq As TextBox
    Public pArgeq As TextBox
    Public pNaxqin As Double
    Public pNerka As Double
    Public pHajord As Double
End Structure

End Namespace
