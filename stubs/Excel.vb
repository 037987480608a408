' Stand-in for Microsoft Excel, which Module_Himnakan reaches late-bound through
' CreateObject("Excel.Application") (OutTvyalnerExcel, AmsvaVcharumnerCank). There is no Excel
' and no COM here; under Mono CreateObject makes an instance of the class in the program that
' carries this ProgId. Excel is a host program: this keeps only the members those two call, keeps
' the cells it is given, and when Visible becomes True writes the sheet row by row, tab-separated,
' to standard output, so a run shows what was exported.
Namespace Global.Microsoft.Office.Interop.Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public SheetsInNewWorkbook As Object
        Public ReadOnly Workbooks As New Workbooks
        Private ReadOnly mSheet As New Worksheet
        Private ReadOnly mCells As New System.Collections.Generic.Dictionary(Of String, Range)
        Private mVisible As Boolean

        Public Function Worksheets(ByVal Index As Object) As Worksheet
            Return mSheet
        End Function

        Public Function Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Dim pKey As String = CInt(RowIndex) & "," & CInt(ColumnIndex)
            If Not mCells.ContainsKey(pKey) Then mCells(pKey) = New Range
            Return mCells(pKey)
        End Function

        ' "A1" or "A1:F1": the range's first cell.
        Public Function Range(ByVal Cell1 As Object) As Range
            Dim pHasce As String = CStr(Cell1).Split(":"c)(0).ToUpper
            Dim pSyun As Integer = 0
            Dim i As Integer = 0
            While Char.IsLetter(pHasce(i))
                pSyun = pSyun * 26 + AscW(pHasce(i)) - AscW("A"c) + 1
                i = i + 1
            End While
            Return Cells(CInt(pHasce.Substring(i)), pSyun)
        End Function

        Public Function Columns(ByVal Index As Object) As Range
            Return New Range
        End Function

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                If value And Not mVisible Then GrelTertn()
                mVisible = value
            End Set
        End Property

        'Թերթը տող առ տող, սյուները tab-ով բաժանված
        Private Sub GrelTertn()
            Dim pTox As Integer = 0, pSyun As Integer = 0
            For Each pKey As String In mCells.Keys
                pTox = Math.Max(pTox, CInt(pKey.Split(","c)(0)))
                pSyun = Math.Max(pSyun, CInt(pKey.Split(","c)(1)))
            Next
            For r As Integer = 1 To pTox
                Dim pArjeqner As New System.Collections.Generic.List(Of String)
                For c As Integer = 1 To pSyun
                    If mCells.ContainsKey(r & "," & c) Then
                        pArjeqner.Add(CStr(mCells(r & "," & c).Value))
                    Else
                        pArjeqner.Add("")
                    End If
                Next
                System.Console.Out.WriteLine(String.Join(vbTab, pArjeqner))
            Next
            System.Console.Out.Flush()
        End Sub
    End Class

    Public Class Workbooks
        Public Sub Add()
        End Sub
    End Class

    Public Class Worksheet
        Public Sub [Select]()
        End Sub
    End Class

    Public Class Range
        Public Value As Object
        Public ReadOnly Font As New Font
        Public ReadOnly Interior As New Interior
        Public HorizontalAlignment As Object
        Public WrapText As Object
        Public MergeCells As Object
        Public ColumnWidth As Object

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range
            End Get
        End Property

        Public Sub BorderAround(ByVal LineStyle As Object)
        End Sub

        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Size As Object
        Public Bold As Object
        Public Color As Object
    End Class

    Public Class Interior
        Public Color As Object
    End Class
End Namespace
