' Stand-in for System.Runtime.InteropServices.Marshal, of which the program calls only
' ReleaseComObject (after each Excel export in Module_Himnakan). There is no COM here: the Excel
' it releases is the program's own stand-in (stubs/Excel.vb), and Mono's ReleaseComObject throws
' for any object that is not COM ("Value must be a Com object"), which ended both exports before
' the culture was put back. Compiled into WaterExpense, this class wins over mscorlib's.
Namespace Global.System.Runtime.InteropServices

    Public Class Marshal
        ' Nothing to release; 0 is the reference count left.
        Public Shared Function ReleaseComObject(ByVal o As Object) As Integer
            Return 0
        End Function
    End Class
End Namespace
