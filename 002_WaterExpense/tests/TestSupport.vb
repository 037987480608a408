Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shared by the tests: a fresh database per test, and the program's message boxes closed by the
' test itself.
Friend Module TestSupport
    ' Each call points |DataDirectory| at a new empty folder, so the program creates WEDB.mdb
    ' there from its schema on first use.
    Public Function NewDatabase() As String
        Dim pDir As String = Path.Combine(Path.GetTempPath(), "wetest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pDir)
        AppDomain.CurrentDomain.SetData("DataDirectory", pDir)
        Return pDir
    End Function

    Public Sub Exec(ByVal pSQL As String)
        If MutqagriBazayum(pSQL) < 0 Then Throw New Exception("SQL failed: " & pSQL)
    End Sub

    ' Runs pAction while a timer closes every message box (FormHaxordagrutyun) and answers every
    ' question (FormAyoVoch) with pAyo; returns the texts of the messages shown.
    Public Function WithMessages(ByVal pAction As Action, Optional ByVal pAyo As Boolean = True) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If TypeOf f Is FormHaxordagrutyun Then
                                       texts.Add(DirectCast(f, FormHaxordagrutyun).Lab_SMS.Text)
                                       f.Close()
                                   ElseIf TypeOf f Is FormAyoVoch Then
                                       If pAyo Then DirectCast(f, FormAyoVoch).Button1.PerformClick() Else DirectCast(f, FormAyoVoch).Button2.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            pAction()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return texts
    End Function
End Module
