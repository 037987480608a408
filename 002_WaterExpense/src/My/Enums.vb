' Declares shared named values in the My namespace: one module-level DataTable and enumerations
' whose unnumbered members count up from zero.
Imports Microsoft.VisualBasic

Namespace My
    Public Module Nomer
        Public k_hay As DataTable
    End Module

    Public Enum YesNo
        _Yes
        _No
    End Enum


    Public Enum BillType
        _Receite
        _Pord
    End Enum


    Public Enum Months
        ''' <summary>
        ''' Takes value 0, so the members after it match calendar month numbers 1 to 12.
        ''' </summary>
        _Կես
        _Հունվար = 1
        _Փետրվար = 2
        _Մարտ = 3
        _Ապրիլ = 4
        _Մայիս = 5
        _Հունիս = 6
        _Հուլիս = 7
        _Օգոստոս = 8
        _Սեպտեմբեր = 9
        _Հոկտեմբեր = 10
        _Նոյեմբեր = 11
        _Դեկտեմբեր = 12
    End Enum

    Public Enum Tariftype
        _կենցակցական
        _Սոցավատ
        _Մասնակի_կենցակցական
        _Մասնակի_սոցավատ
    End Enum
End Namespace
