#Region " Imports "

Imports System.IO
Imports Microsoft.Office.Interop

#End Region

Public Class FormMain

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' This is the default instance, so repeated clicks show the same form instead of opening
        ' new copies.
        Jrogtagorcox.MdiParent = Me ' This sets the MDI Form to the form 
        Jrogtagorcox.Show()

    End Sub

    Private Sub mnuPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPassword.Click
        FormPass.MdiParent = Me ' This sets the MDI Form to the form 
        FormPass.Show()

    End Sub

    Private Sub mnuElq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuElq.Click
        Application.Exit()

    End Sub

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is MdiClient Then
                ' Child forms are drawn on the MdiClient control, not on the form itself, so only
                ' its BackColor changes what is seen behind them.
                DirectCast(ctl, MdiClient).BackColor = Color.FromArgb(236, 240, 249)
                Exit For
            End If
        Next

    End Sub

    Private Sub FormMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' This repaints the whole window so the centered background image is redrawn at the new
        ' size.
        Me.Refresh()

    End Sub

    Private Sub mnuSakagin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSakagin.Click
        Sakagner.MdiParent = Me ' This sets the MDI Form to the form 
        Sakagner.TopMost = True
        Sakagner.Show()

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Cucmunqner.MdiParent = Me ' This sets the MDI Form to the form 
        Cucmunqner.Show()

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        CaxsPartq.MdiParent = Me ' This sets the MDI Form to the form 
        CaxsPartq.Show()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Vcharumner.MdiParent = Me ' This sets the MDI Form to the form 
        Vcharumner.Show()

    End Sub

    Private Sub mnuVcharum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVcharum.Click
        ReportsOpshi.MdiParent = Me ' This sets the MDI Form to the form 
        ReportsOpshi.Show()

    End Sub

    Private Sub mnuHamaynqInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHamaynqInfo.Click
        HamaynqInfo.MdiParent = Me ' This sets the MDI Form to the form 
        HamaynqInfo.Show()

    End Sub

    Private Sub mnuArxiv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArxiv.Click
        Dim Arxiv_DBPath As String
        ' The file the connection opens: |DataDirectory| is the AppDomain's DataDirectory when it
        ' is set, else the executable's folder.
        Arxiv_DBPath = AppDomain.CurrentDomain.GetData("DataDirectory")
        If Arxiv_DBPath = "" Then Arxiv_DBPath = New IO.FileInfo(Application.ExecutablePath).DirectoryName
        Arxiv_DBPath = Arxiv_DBPath & "\WEDB.mdb"

        If Not File.Exists(Arxiv_DBPath) Then

            Dim hax As New FormHaxordagrutyun
            hax.Lab_SMS.Text = "ֆայլն բացակայում է:"
            hax.ShowDialog()
            Exit Sub
        End If

        Dim NewFilePath As String = ""
        Dim iStream As Stream = Nothing
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim FileName As String
        ' Parts are not zero-padded, so backup names do not sort by date.
        FileName = DateAndTime.Day(Date.Now) & "_" & Month(Date.Now) & "_" & Year(Date.Now)

        saveFileDialog1.FileName = "WEDB_" & FileName
        saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        saveFileDialog1.Filter = "Access files (*.mdb)|*.mdb"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' OpenFile creates or empties the chosen file, confirming it can be written. The
            ' stream must be closed before File.Copy, or the copy fails on the open file.
            iStream = saveFileDialog1.OpenFile()
            If (iStream IsNot Nothing) Then
                NewFilePath = saveFileDialog1.FileName
                iStream.Close()
            End If
        End If

        ' The path stays empty when the dialog is cancelled or no stream was returned, so nothing
        ' is copied.
        If NewFilePath = "" Then Exit Sub

        ' Overwrite must stay True, since OpenFile has already created the target file.
        File.Copy(Arxiv_DBPath, NewFilePath, True)
    End Sub

    Private Sub mnuCaxser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCaxser.Click
        ReportCaxser.MdiParent = Me ' This sets the MDI Form to the form 
        ReportCaxser.Show()

    End Sub

    Private Sub mnuVcharumner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVcharumner.Click
        ReportVcharumner.MdiParent = Me ' This sets the MDI Form to the form 
        ReportVcharumner.Show()

    End Sub

    Private Sub mnuPartq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPartq.Click
        ReportsPartker.MdiParent = Me ' This sets the MDI Form to the form 
        ReportsPartker.Show()
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSplitButton1.ButtonClick

    End Sub


    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        Dim p As New System.Diagnostics.Process

        ' The bare help file name below is found through this working directory, not the current
        ' directory.
        p.StartInfo.WorkingDirectory = My.Application.Info.DirectoryPath
        p.StartInfo.FileName = "JurHelp.chm"

        p.Start()
    End Sub

    Private Sub mnuAmisHashiv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAmisHashiv.Click
        Module_Himnakan.AmsvaVcharumnerCank()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        About.MdiParent = Me ' This sets the MDI Form to the form 
        About.Show()
    End Sub
End Class
