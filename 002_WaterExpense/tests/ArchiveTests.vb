Imports System.IO

' File menu of FormMain: archive the database, exit.
Public Class ArchiveTests
    ' The archive's SaveFileDialog (Mono's dialog form) is answered from a timer: the file name
    ' typed, then its Save button.
    <Fact>
    Public Sub Archive_ChosenFileIsCopyOfDatabase()
        Dim pDir = NewDatabase()
        Exec("INSERT INTO WaterUsers (FirstName, LastName) VALUES ('Արամ', 'Պետրոսյան')")
        Dim pArxiv = Path.Combine(pDir, "arxiv.mdb")
        Dim M = Glxavor()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
            Dim D = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
            If D Is Nothing Then Return
            t.Stop()
            D.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pArxiv
            DirectCast(D.AcceptButton, Button).PerformClick()
        End Sub
        t.Start()
        Try
            Assert.Empty(WithMessages(Sub() M.mnuArxiv.PerformClick()))
        Finally
            t.Dispose()
            M.Close()
        End Try
        Assert.Equal(File.ReadAllBytes(Path.Combine(pDir, "WEDB.mdb")), File.ReadAllBytes(pArxiv))
    End Sub

    ' FormMain shown as Main shows it; Ելք ends it and every form with it.
    <Fact>
    Public Sub Exit_EndsTheProgram()
        NewDatabase()
        Dim M = Formner.FormMain
        Dim pMnac As Boolean = False
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
            If M.Visible And Not pMnac Then
                pMnac = True
                M.mnuElq.PerformClick()
            ElseIf M.Visible Then
                t.Stop()
                M.Close()
            End If
        End Sub
        t.Start()
        M.ShowDialog()
        t.Dispose()
        Assert.True(M.IsDisposed)
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub
End Class
