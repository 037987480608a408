Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shared by the tests: a fresh database per test, the program's message boxes and dialogs answered
' by the test itself, and the program's lists and exports read back.
Friend Module TestSupport
    ' Each call points |DataDirectory| at a new empty folder, so the program creates WEDB.mdb
    ' there from its schema on first use.
    Public Function NewDatabase() As String
        Dim pDir As String = Path.Combine(Path.GetTempPath(), "wetest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pDir)
        AppDomain.CurrentDomain.SetData("DataDirectory", pDir)
        Return pDir
    End Function

    Public ReadOnly Formner As Global.Water_Expense.My.MyProject.MyForms = Global.Water_Expense.My.MyProject.Forms

    Public Function Glxavor() As FormMain
        Formner.FormMain.Show()
        Return Formner.FormMain
    End Function

    ' Runs pBacel, which shows a T with ShowDialog; a timer hands it to pLracru, then closes it.
    Public Sub Modal(Of T As Form)(ByVal pBacel As Action, ByVal pLracru As Action(Of T))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim D = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                If D Is Nothing Then Return
                                tm.Stop()
                                pLracru(D)
                                If D.Visible Then D.Close()
                            End Sub
        tm.Start()
        Try
            pBacel()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ' A right click on row pRow as the lists handle it, then a click on pItem.
    Public Sub Menu(ByVal G As DataGridView, ByVal M As ContextMenuStrip, ByVal pRow As Integer, ByVal pItem As ToolStripItem)
        G.Rows(pRow).Selected = True
        Dim r = G.GetCellDisplayRectangle(1, pRow, False)
        M.Show(G, r.X + 3, r.Y + 3)
        pItem.PerformClick()
    End Sub

    ' The form's list grid DataGridView2 (a private field), wherever it sits.
    Public Function Cank(ByVal F As Form) As DataGridView
        Return DirectCast(F.Controls.Find("DataGridView2", True)(0), DataGridView)
    End Function

    ' The grid's rows, each the given columns as shown joined with "|".
    Public Function Toxer(ByVal G As DataGridView, ByVal ParamArray pSyuner() As String) As String()
        Return G.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", pSyuner.Select(Function(s) r.Cells(s).FormattedValue))).ToArray()
    End Function

    ' One column of the form's list as shown, the rows joined with spaces.
    Public Function Syun(ByVal L As Form, ByVal pSyun As String) As String
        Return String.Join(" ", Toxer(Cank(L), pSyun))
    End Function

    Public Function Arjeq(ByVal pSQL As String) As String
        Return New ClassDataUtil().VeradarcruArgeqn(pSQL, "n")
    End Function

    ' The lines the Excel stand-in wrote while pAction ran.
    Public Function Excel(ByVal pAction As Action) As String()
        Dim OldOut = Console.Out
        Dim pGrac As New StringWriter
        Console.SetOut(pGrac)
        Try
            pAction()
        Finally
            Console.SetOut(OldOut)
        End Try
        Return pGrac.ToString.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' Calls a form's private event handler as the control's event would.
    Public Sub Handler(ByVal F As Form, ByVal pAnun As String, ByVal ParamArray pArgs() As Object)
        F.GetType().GetMethod(pAnun, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, pArgs)
    End Sub

    ' Runs pAction under the regional settings pAnun (the thread's culture), then sets them back.
    Public Sub Mshakuyt(ByVal pAnun As String, ByVal pAction As Action)
        Dim pHin = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(pAnun)
        Try
            pAction()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = pHin
        End Try
    End Sub

    ' How many files the process holds open on the test's database: each connection left open
    ' keeps one. (A descriptor closed since it was listed reads as Nothing.)
    Public Function BacKaper() As Integer
        Dim pBaza As String = Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "WEDB.mdb")
        Return Directory.GetFiles("/proc/self/fd").Count(Function(f) Mono.Unix.UnixPath.TryReadLink(f) = pBaza)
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
