Public Class LoginTests
    ' Shows a new FormLogin the way Main does (ShowDialog) while a timer types the given passwords
    ' one by one and clicks Մուտք; when they run out with the dialog still open it clicks Ելք.
    Private Function Mutq(ByVal ParamArray pCackagirner() As String) As DialogResult
        Dim F As New FormLogin
        Dim i As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               If i < pCackagirner.Length Then
                                   F.TextBox1.Text = pCackagirner(i)
                                   i += 1
                                   F.Button1.PerformClick()
                               Else
                                   F.Button2.PerformClick()
                               End If
                               t.Start()
                           End Sub
        t.Start()
        Try
            Return F.ShowDialog()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Function

    ' Fills FormPass (shown, as from the menu) and clicks Պահպանել; returns the messages shown.
    Private Function PoxelCackagir(ByVal pHin As String, ByVal pNor1 As String, ByVal pNor2 As String) As List(Of String)
        Dim F As New FormPass
        F.Show()
        F.TextBox1.Text = pHin
        F.TextBox2.Text = pNor1
        F.TextBox3.Text = pNor2
        Dim sms = WithMessages(Sub() F.Button1.PerformClick())
        F.Close()
        Return sms
    End Function

    <Fact>
    Public Sub Login_SeededPasswordOpens()
        NewDatabase()
        Dim pArdyunq As DialogResult
        Dim sms = WithMessages(Sub() pArdyunq = Mutq("1234"))
        Assert.Equal(DialogResult.OK, pArdyunq)
        Assert.Empty(sms)
    End Sub

    ' A wrong password is refused and the dialog stays; the third wrong one ends it without OK,
    ' so the right one typed after that no longer counts; Ելք ends it without OK too.
    <Fact>
    Public Sub Login_WrongPasswordRefused_EndsAfterThree()
        NewDatabase()
        Dim pArdyunq As DialogResult
        Dim sms = WithMessages(Sub() pArdyunq = Mutq("1", "1234"))
        Assert.Equal(DialogResult.OK, pArdyunq)
        Assert.Equal({"Ծածկագիրը սխալ է:"}, sms)

        sms = WithMessages(Sub() pArdyunq = Mutq("1", "2", "3", "1234"))
        Assert.Equal(DialogResult.Cancel, pArdyunq)
        Assert.Equal(3, sms.Count)

        sms = WithMessages(Sub() pArdyunq = Mutq())
        Assert.Equal(DialogResult.Cancel, pArdyunq)
    End Sub

    <Fact>
    Public Sub Password_Changed_ThenLoginWithNew()
        NewDatabase()
        Assert.Equal({"Ծածկագիրը փոխված է:"}, PoxelCackagir("1234", "abcd", "abcd"))

        Dim pArdyunq As DialogResult
        Dim sms = WithMessages(Sub() pArdyunq = Mutq("1234", "abcd"))
        Assert.Equal(DialogResult.OK, pArdyunq)
        Assert.Equal({"Ծածկագիրը սխալ է:"}, sms)
    End Sub

    ' Nothing is saved when the old password is wrong or the two new ones differ.
    <Fact>
    Public Sub Password_NotChanged_WrongOldOrDifferentNew()
        NewDatabase()
        Assert.Equal({"Հին ծածկագիրը սխալ է:"}, PoxelCackagir("4321", "abcd", "abcd"))
        Assert.Equal({"Նոր ծածկագրերը չեն համընկնում:"}, PoxelCackagir("1234", "abcd", "abce"))

        Dim pArdyunq As DialogResult
        WithMessages(Sub() pArdyunq = Mutq("1234"))
        Assert.Equal(DialogResult.OK, pArdyunq)
    End Sub

    ' The community name is saved, kept in pHamaynqAnun, and shown the next time.
    <Fact>
    Public Sub HamaynqInfo_SavesName()
        NewDatabase()
        Dim F As New HamaynqInfo
        F.Show()
        F.TextBox1.Text = "Աբովյան"
        F.Button1.PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal("Աբովյան", pHamaynqAnun)

        pHamaynqAnun = ""
        F = New HamaynqInfo
        F.Show()
        Assert.Equal("Աբովյան", F.TextBox1.Text)
        F.Close()
    End Sub
End Class
