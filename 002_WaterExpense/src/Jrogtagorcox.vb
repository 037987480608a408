' Lists the active rows of the WaterUsers table in DataGridView2 and lets the user filter, export,
' add, edit, copy and soft-delete them, or expand a row to show its WaterMeter rows in
' PanelTvyalner through DataGridView1. Every reload builds the same SELECT with WHERE (Օperate =
' False), then the text in pZapros, then a fixed ORDER BY, and hands it to DataGridErevaTvyal,
' which fills the grid through Populate. pBacRowId and the hidden cell 7 together mark the one
' expanded row, and pakiChildGridn undoes that marking and hides the panel. Other forms are opened
' with this form's pZapros or the clicked row's ID copied into their public fields.
Imports System.Data.OleDb

Public Class Jrogtagorcox
    ''' <summary>
    ''' Pasted verbatim between WHERE (Օperate = False) and ORDER BY, so it must be empty or begin
    ''' with AND. HarcumFindClick builds it in that shape, and ToolStripButton2 clears it.
    ''' </summary>
    Public pZapros As String 'Որոշելու համար ֆիլտրի պայմանը
    ''' <summary>
    ''' When above zero and the grid has rows, it is passed to NshiGridiToxn with the grid and 1
    ''' after Load and after TarmacruTvyalnern. A value of zero or less skips that call.
    ''' </summary>
    Public pSelectTox As Long 'Գտնելու համար նշվելիքի ID-ն
    ''' <summary>
    ''' A grid row index, not a record ID, and -1 when no row is expanded. A refill replaces every
    ''' row, so the reload paths set it back to -1.
    ''' </summary>
    Public pBacRowId As Integer 'Բացված տողի համարը գտնելու համար
    'Գրիդը բեռնելու համար
    Private Sub Jrogtagorcox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears any earlier binding and rows before the columns below are added.
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Refresh()
        ' With auto-generation off, only the columns added below appear, each bound to a query
        ' field through DataPropertyName.
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.RowHeadersVisible = True
        DataGridView2.RowHeadersWidth = 22
        ' Ստեղծելու ենք նկարների սյունակը
        Dim ImgColumn As New DataGridViewImageColumn
        ' This becomes column 0. CellMouseUp treats a click in column 0 as expand or collapse, and
        ' the double-click handler ignores it.
        With ImgColumn
            .ImageLayout = DataGridViewImageCellLayout.Zoom
            .Name = "dImage"
            .HeaderText = ""
            .Image = My.Resources.Plus16
            .Width = 21
        End With
        DataGridView2.Columns.Add(ImgColumn)

        Dim NumbersColumn As New DataGridViewTextBoxColumn
        ' Column 1: every handler reads the record ID from Cells(1), so adding or moving columns
        ' before it breaks those reads.
        With NumbersColumn
            .DataPropertyName = "ID"
            .HeaderText = "Համար"
            .Name = "ID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 50
            .Visible = True
        End With
        DataGridView2.Columns.Add(NumbersColumn)
        Dim AzganunColumn As New DataGridViewTextBoxColumn
        With AzganunColumn
            .DataPropertyName = "LastName"
            .HeaderText = "Ազգանուն"
            .Name = "LastName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 110
        End With
        DataGridView2.Columns.Add(AzganunColumn)
        Dim AnunColumn As New DataGridViewTextBoxColumn
        With AnunColumn
            .DataPropertyName = "FirstName"
            .HeaderText = "Անուն"
            .Name = "FirstName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 110
        End With
        DataGridView2.Columns.Add(AnunColumn)

        Dim HayranunColumn As New DataGridViewTextBoxColumn
        With HayranunColumn
            .DataPropertyName = "MiddleName"
            .HeaderText = "Հայրանուն"
            .Name = "MiddleName"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 110
        End With
        DataGridView2.Columns.Add(HayranunColumn)
        Dim HasceColumn As New DataGridViewTextBoxColumn
        With HasceColumn
            .DataPropertyName = "Address"
            .HeaderText = "Հասցե"
            .Name = "Address"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 200
        End With
        DataGridView2.Columns.Add(HasceColumn)

        Dim BnakaranColumn As New DataGridViewTextBoxColumn
        With BnakaranColumn
            .DataPropertyName = "Apartment"
            .HeaderText = "Բնակարան"
            .Name = "Apartment"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 80
        End With
        DataGridView2.Columns.Add(BnakaranColumn)

        Dim nskOmitaqColumn As New DataGridViewTextBoxColumn
        ' Column 7 is unbound and hidden. It holds "1" while its row's meter panel is open and is
        ' empty otherwise. CellMouseUp and pakiChildGridn address it as Cells(7), so the six
        ' columns before it fix that index.
        With nskOmitaqColumn
            .HeaderText = ""
            .Name = "nksx"
            .Width = 20
            .Visible = False
        End With
        DataGridView2.Columns.Add(nskOmitaqColumn)

        Dim HeraxosColumn As New DataGridViewTextBoxColumn
        With HeraxosColumn
            .DataPropertyName = "Phone"
            .HeaderText = "Հեռախոս"
            .Name = "Phone"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 70
        End With
        DataGridView2.Columns.Add(HeraxosColumn)
        Dim PaymanagriHamarColumn As New DataGridViewTextBoxColumn
        With PaymanagriHamarColumn
            .DataPropertyName = "PaymanagriHamr"
            .HeaderText = "Պայմանագրի համար"
            .Name = "PaymanagriHamr"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 100
        End With
        DataGridView2.Columns.Add(PaymanagriHamarColumn)

        Dim GrancumColumn As New DataGridViewTextBoxColumn
        With GrancumColumn
            .DataPropertyName = "RegistrationDate"
            .HeaderText = "Գրանցման ամսաթիվ"
            .Name = "RegistrationDate"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 100
        End With
        DataGridView2.Columns.Add(GrancumColumn)

        ' Example: with pZapros = " AND (ID = 7)" this gives "... WHERE (Օperate = False)  AND (ID
        ' = 7) ORDER BY LastName, ...". Rows whose Օperate is True are the ones the delete command
        ' marked, and they never appear here.
        Dim pDG_SQL As String = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment, RegistrationDate, Phone, PaymanagriHamr  FROM WaterUsers " & _
                " WHERE (Օperate = False) " & _
                pZapros & _
                " ORDER BY LastName, FirstName, MiddleName, Address;"
        DataGridErevaTvyal(pDG_SQL)
        DataGridView2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

        If DataGridView2.RowCount > 0 And pSelectTox > 0 Then NshiGridiToxn(DataGridView2, pSelectTox, 1)
        ' Freshly loaded rows are all collapsed, so no row index is carried over.
        pBacRowId = -1
    End Sub
    ' Գրիդը բեռնելու համար
    Public Sub DataGridErevaTvyal(ByVal pDG_SQL As String)
        DataGridView2.DataSource = Nothing ' Կարելի էր չանել. գուցե դա բավարար լիներ կողքի գրիդը ջնջելու համար
        DataGridView2.Rows.Clear()
        DataGridView2.AutoGenerateColumns = False
        ' Populate returns a new DataTable each call, so the grid is never bound to rows from an
        ' earlier query.
        DataGridView2.DataSource = Populate(pDG_SQL)
        ' Mono formats an image cell with no value as Nothing, not as the column's Image, so each
        ' row gets the image itself (the Excel export and the painting both need it).
        For Each pTox As DataGridViewRow In DataGridView2.Rows
            pTox.Cells(0).Value = My.Resources.Plus16
        Next
        DataGridView2.Refresh()
        Label_Qanak.Text = "Քանակը: " & DataGridView2.RowCount
    End Sub
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        ' Each call opens its own connection from connectionString and closes it in the Finally
        ' block, even when Fill throws. The exception still reaches the caller.
        Dim connection As New  _
            OleDb.OleDbConnection(connectionString)
        connection.Open() 'Կապի բացում
        Dim command As New OleDb.OleDbCommand(sqlCommand, connection)
        Dim sqlDataA As New OleDb.OleDbDataAdapter()
        sqlDataA.SelectCommand = command
        Dim sqlDataT As New DataTable 'Զրոյացնում ենք միշտ
        ' The table's locale is fixed to the invariant culture, so its sorting and comparisons do
        ' not follow the machine's regional settings.
        sqlDataT.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            sqlDataA.Fill(sqlDataT)
        Finally
            connection.Close()
        End Try
        Return sqlDataT
    End Function
    ''' <summary>
    ''' Collapses any open row first, while pBacRowId still points at it, then reloads with the
    ''' current pZapros.
    ''' </summary>
    Public Sub TarmacruTvyalnern()
        If pBacRowId <> -1 Then pakiChildGridn()
        pBacRowId = -1
        ' Սկզբնական ցուցադրում բեռնելու համար
        Dim pDG_SQL As String = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment, RegistrationDate, Phone, PaymanagriHamr  FROM WaterUsers " & _
                " WHERE (Օperate = False) " & _
                pZapros & _
                " ORDER BY LastName, FirstName, MiddleName, Address;"
        DataGridErevaTvyal(pDG_SQL)
        If DataGridView2.RowCount > 0 And pSelectTox > 0 Then NshiGridiToxn(DataGridView2, pSelectTox, 1)
    End Sub
    'Սկզբնական վիճակի կոճակը
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' An empty pZapros leaves only the Օperate filter, so the full list comes back.
        pZapros = ""
        TarmacruTvyalnern()
    End Sub
    'Տպելու կոճակը
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Passes the grid as shown, including the image column whose cells DataGridErevaTvyal
        ' fills, to OutTvyalnerExcel with False.
        OutTvyalnerExcel(DataGridView2, False)
    End Sub
    'Գրիդի 2-րդ սյունակր վեկտորացնելու  
    Private Sub DataGridView2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        ' Column 1 is the ID column, so numbers line up on the right.
        If e.ColumnIndex = 1 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' A double-click on the expand column does nothing. Any other cell opens the customer for
        ' editing.
        If e.RowIndex > -1 And e.ColumnIndex <> 0 Then
            ' Convert.ToString turns a DBNull value into an empty string, and Val then yields 0
            ' instead of throwing.
            Dim pIDn = DataGridView2.Rows(e.RowIndex).Cells(1).Value
            ' Collapses the open panel before the modal dialog. pBacRowId is left unchanged here.
            If pBacRowId <> -1 Then pakiChildGridn()
            UsersAddEdit.pXmbagrum = Val(Convert.ToString(pIDn))
            UsersAddEdit.Button1.Text = "Խմբագրել"
            UsersAddEdit.pZapros = pZapros
            UsersAddEdit.pCopy = False
            ' The fields above are set on the default instance before ShowDialog, which blocks
            ' until the dialog closes.
            UsersAddEdit.ShowDialog()
        End If
    End Sub
    'Պատճենահանել Խմբագրել ջնջել և ցուցադրել տարբերակը գրիդի երկու ստորին սյունակների տարածքում
    Private Sub EditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        ' The menu's screen top-left is taken as the click point. CellMouseUp opens the menu at
        ' the cursor, so converting that point to grid coordinates and hit-testing finds the
        ' right-clicked cell.
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            UsersAddEdit.pXmbagrum = Val(DataGridView2.Rows(hti.RowIndex).Cells(1).Value)
            UsersAddEdit.Button1.Text = "Խմբագրել"
            UsersAddEdit.pZapros = pZapros
            UsersAddEdit.pCopy = False
            UsersAddEdit.ShowDialog()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Opens the same hit test, but once confirmed it acts on every selected row, not only the one
    ''' under the menu.
    ''' </summary>
    Private Sub DelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            Dim FormAyoVoch As New FormAyoVoch
            FormAyoVoch.Lab_MMS.Text = "Ցանկանում ե՞ք հեռացնել տվյալը"
            FormAyoVoch.ShowDialog()
            ' popAyoVoch is read after the confirmation dialog has closed.
            If popAyoVoch = True Then
                Dim Vovqdatar As Integer
                ' Each selected user gets Օperate = True, so the row stays in the table but drops
                ' out of every query here that filters on Օperate = False.
                For i As Long = 0 To DataGridView2.RowCount - 1
                    If DataGridView2.Rows(i).Selected = True Then
                        Dim mID = DataGridView2.Rows(i).Cells(1).Value
                        Dim lPaytarumVoch As String = "UPDATE [WaterUsers] SET Օperate = True WHERE ID = " + mID.ToString() + "; "
                        Vovqdatar = MutqagriBazayum(lPaytarumVoch)
                        ' A result of 0 or less stops at once, before the refresh. Users updated
                        ' earlier in the loop stay marked in the database while the grid still
                        ' lists them.
                        If Vovqdatar <= 0 Then
                            Dim Form As New FormHaxordagrutyun
                            Form.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                            Form.ShowDialog()
                            Exit Sub
                        End If
                        ' The user's meters get the same mark. The affected count is not checked,
                        ' so a user with no meters is not treated as an error.
                        lPaytarumVoch = "UPDATE [WaterMeter] SET Օperate = True WHERE WaterUserID = " + mID.ToString() + ";"
                        MutqagriBazayum(lPaytarumVoch)
                    End If
                Next
                ' Vovqdatar starts at 0 and is only assigned inside the loop, so it is still 0
                ' here when no row was selected, and the error message is shown.
                If Vovqdatar = 0 Then
                    Dim Form As New FormHaxordagrutyun
                    Form.Lab_SMS.Text = "Տվյալների հեռացման ժամանակ տեղի է ունեցել սխալ"
                    Form.ShowDialog()
                Else
                    ' The reload below replaces all rows, so any expanded index would be stale.
                    pBacRowId = -1
                    Dim pDG_SQL = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment, RegistrationDate, Phone, PaymanagriHamr  FROM WaterUsers " & _
                    " WHERE (Օperate = False) " & _
                    pZapros & _
                    " ORDER BY LastName, FirstName, MiddleName, Address;"
                    DataGridErevaTvyal(pDG_SQL)
                End If
                ' Hidden in both outcomes because the row it belonged to may be gone.
                PanelTvyalner.Visible = False
            End If
        Else
        End If
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        ' Opens the dialog with the row's ID and pCopy = True. Unlike the edit path, it relabels
        ' Button2 and leaves Button1's text as it was.
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            UsersAddEdit.pXmbagrum = Val(DataGridView2.Rows(hti.RowIndex).Cells(1).Value)
            UsersAddEdit.pZapros = pZapros
            UsersAddEdit.Button2.Text = "Ավելացնել"
            UsersAddEdit.pCopy = True
            UsersAddEdit.ShowDialog()
        Else
        End If

    End Sub
    'Տողի վրա աջ կտտացված
    Private Sub DataGridView2_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp
        ' e.RowIndex is -1 for the header row, which is ignored.
        If e.RowIndex > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Selecting the row does not clear other selections, so earlier selected rows stay
                ' selected and the delete command acts on all of them.
                DataGridView2.Rows(e.RowIndex).Selected = True
                Dim MousePoint As Point = DataGridView2.PointToClient(MousePosition)
                ' Mono's ContextMenuStrip.Show(control, x, y) leaves SourceControl empty, so the menu's
                ' commands read DataGridView2 itself.
                ContextMenuStrip1.Show(DataGridView2, MousePoint.X, MousePoint.Y)
                ' The early return keeps a right-click in column 0 from also toggling the
                ' expansion.
                Return
            End If
            If e.ColumnIndex = 0 Then
                ' Բացում ենք
                Dim TextCell1 As DataGridViewTextBoxCell = DataGridView2.Rows(e.RowIndex).Cells(7)
                ' Only one panel exists, so a different open row is collapsed before this one
                ' opens.
                If pBacRowId <> -1 And pBacRowId <> e.RowIndex Then pakiChildGridn()
                ' A freshly loaded unbound cell holds Nothing, which VB's string = treats as equal
                ' to "", so such a row counts as collapsed.
                If TextCell1.Value = "" Then
                    TextCell1.Value = "1" ' Marks the row as expanded
                    ' Set before the row height changes below, because RowHeightChanged reads
                    ' pBacRowId to place the panel.
                    pBacRowId = e.RowIndex
                    Dim TextCell2 As DataGridViewTextBoxCell = DataGridView2.Rows(e.RowIndex).Cells(1)
                    ' The row's ID from Cells(1) is converted to Long for the meter query.
                    ChildGridEreva(DataGridView1, TextCell2.Value)
                    Dim ChildGridRows As Integer = DataGridView1.RowCount
                    PanelTvyalner.Width = 307
                    ' Example: 3 meters give 22 * 3 + 23 = 89 for the panel and 89 + 23 = 112 for
                    ' the row.
                    If ChildGridRows > 0 And ChildGridRows < 7 Then PanelTvyalner.Height = 22 * ChildGridRows + 23 ' +23-ը դա սյունակի տեսք ունեցողների բարձրությունն է
                    ' From 7 meters on, the height stops growing at 155 and the width goes from
                    ' 307 to 322.
                    If ChildGridRows >= 7 Then
                        PanelTvyalner.Height = 155
                        PanelTvyalner.Width = 322
                    End If
                    ' With no meters, the panel is only the 23-pixel column-header strip.
                    If ChildGridRows = 0 Then PanelTvyalner.Height = 23
                    ' The row grows by the panel's height plus 23, which leaves its own text line
                    ' visible. This change fires RowHeightChanged, which moves the panel.
                    DataGridView2.Rows(e.RowIndex).Height = PanelTvyalner.Height + 23
                    ' Mono cannot paint or format an Icon in an image cell: a Bitmap of it.
                    DataGridView2.Rows(e.RowIndex).Cells(0).Value = My.Resources.Minus.ToBitmap()
                    PanelTvyalner.Visible = True
                Else
                    ' Փակում ենք
                    TextCell1.Value = ""
                    PanelTvyalner.Visible = False
                    DataGridView2.Rows(e.RowIndex).Height = 22
                    ' Collapsed rows get Plus9, while rows from a fresh load carry Plus16.
                    DataGridView2.Rows(e.RowIndex).Cells(0).Value = My.Resources.Plus9.ToBitmap()
                End If
            End If
        Else
        End If
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' ID 0 opens the dialog for a new user. pCopy is not set here.
        UsersAddEdit.pXmbagrum = 0
        UsersAddEdit.Button1.Text = "Ավելացնել"
        UsersAddEdit.pZapros = pZapros
        UsersAddEdit.ShowDialog()
    End Sub
    'Գրիդի գրառումներ բերելու համար
    Private Sub ChildGridEreva(ByVal pDGV As DataGridView, ByVal pID As Long)
        ' Columns are cleared and rebuilt on every expansion, so repeated calls do not pile up
        ' columns.
        pDGV.DataSource = Nothing
        pDGV.Rows.Clear()
        pDGV.Columns.Clear()
        pDGV.Refresh()
        pDGV.AutoGenerateColumns = False
        pDGV.RowHeadersVisible = True
        pDGV.RowHeadersWidth = 22
        ' The ID is bound but hidden, so column 1 is the code and column 2 is the pointer that
        ' DataGridView1_CellFormatting aligns.
        Dim NumbersColumn As New DataGridViewTextBoxColumn
        With NumbersColumn
            .DataPropertyName = "ID"
            .HeaderText = "ID"
            .Name = "ID"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 20
            .Visible = False
        End With
        pDGV.Columns.Add(NumbersColumn)
        Dim CodeColumn As New DataGridViewTextBoxColumn
        With CodeColumn
            .DataPropertyName = "Code"
            .HeaderText = "Ջրաչափի կոդը"
            .Name = "Code"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 140
        End With
        pDGV.Columns.Add(CodeColumn)
        Dim PointerColumn As New DataGridViewTextBoxColumn
        With PointerColumn
            .DataPropertyName = "Pointer"
            .HeaderText = "Սկզբնական ցուցիչը"
            .Name = "Pointer"
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Width = 140
        End With
        pDGV.Columns.Add(PointerColumn)
        ' pID is a Long, so it goes into the SQL as a plain number. Meters already marked by the
        ' delete command are left out.
        Dim pDG_SQL As String = "SELECT ID, Code, Pointer" & _
          " FROM WaterMeter" & _
          " WHERE (WaterUserID = " & pID & ")" & _
          " AND (Օperate = False)" & _
          " ORDER BY ID;"
        DataGridErevaChildTvyal(pDGV, pDG_SQL)
        pDGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
    End Sub
    ''' <summary>
    ''' Same steps as DataGridErevaTvyal for any grid, without the image fill or the count label.
    ''' </summary>
    Public Sub DataGridErevaChildTvyal(ByVal pDGV As DataGridView, ByVal pDG_SQL As String)
        pDGV.DataSource = Nothing ' Կարելի էր չանել. գուցե դա բավարար լիներ կողքի գրիդը ջնջելու համար
        pDGV.Rows.Clear()
        pDGV.AutoGenerateColumns = False
        pDGV.DataSource = Populate(pDG_SQL)
        pDGV.Refresh()
    End Sub
    Private Sub pakiChildGridn()
        ' Rows(-1) or an index past the last row throws. The empty Catch swallows that, so a call
        ' with nothing open, as in ToolStripButton1_Click, changes nothing. pBacRowId itself is
        ' not reset here; callers do that.
        Try
            Dim TextCell1 As DataGridViewTextBoxCell = DataGridView2.Rows(pBacRowId).Cells(7)
            TextCell1.Value = ""
            DataGridView2.Rows(pBacRowId).Height = 22
            DataGridView2.Rows(pBacRowId).Cells(0).Value = My.Resources.Plus9.ToBitmap()
            PanelTvyalner.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView2_RowHeightChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView2.RowHeightChanged
        ' Runs for any row's height change but always places the panel against the ID cell of row
        ' pBacRowId. GetCellDisplayRectangle returns an empty rectangle when that cell is scrolled
        ' out of view.
        Dim rectangle As Rectangle = DataGridView2.GetCellDisplayRectangle(1, pBacRowId, False)
        Dim x = DataGridView1.Left
        Dim y = DataGridView1.Top
        ' Example: an ID cell at (43, 50) with DataGridView1 at (0, 0) puts the panel at (69, 80).
        PanelTvyalner.Location = New Point(x + rectangle.Left + 26, y + rectangle.Top + 30)
        Me.Invalidate()
    End Sub
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        ' Scrolling moves the expanded row, so the panel is moved with it, but only while it is
        ' shown.
        If PanelTvyalner.Visible = True Then
            Dim rectangle As Rectangle = DataGridView2.GetCellDisplayRectangle(1, pBacRowId, False)
            Dim x = DataGridView1.Left
            Dim y = DataGridView1.Top
            PanelTvyalner.Location = New Point(x + rectangle.Left + 26, y + rectangle.Top + 30)
            Me.Invalidate()
        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Each click makes a new non-modal FindUser child of Water_Expense.FormMain with its own
        ' handler, so pakiChildGridn runs as soon as the form is shown.
        Dim MyForm As New FindUser()
        MyForm.MdiParent = Water_Expense.FormMain
        AddHandler MyForm.ButtonFilter.Click, AddressOf HarcumFindClick
        MyForm.Show()
        pakiChildGridn()
    End Sub
    Private Sub HarcumFindClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim sBtn As Button = DirectCast(sender, Button)
        ' Each field is found by its position in the button's parent's Controls collection, so
        ' this depends on the control order of the FindUser form. A different order reads the
        ' wrong box, or DirectCast throws if the type differs.
        Dim tb_FirstName As TextBox = DirectCast(sBtn.Parent.Controls(12), TextBox)
        Dim tb_LastName As TextBox = DirectCast(sBtn.Parent.Controls(10), TextBox)
        Dim tb_MiddleName As TextBox = DirectCast(sBtn.Parent.Controls(8), TextBox)
        Dim cb_Address As ComboBox = DirectCast(sBtn.Parent.Controls(4), ComboBox)
        Dim tb_Apartment As TextBox = DirectCast(sBtn.Parent.Controls(5), TextBox)
        Dim tb_ID As TextBox = DirectCast(sBtn.Parent.Controls(0), TextBox)
        Dim Gb_RegistrationDate As GroupBox = DirectCast(sBtn.Parent.Controls(2), GroupBox)
        Dim txt_dtb1 As DateTimePicker = DirectCast(Gb_RegistrationDate.Controls(1), DateTimePicker)
        Dim txt_dtb2 As DateTimePicker = DirectCast(Gb_RegistrationDate.Controls(0), DateTimePicker)
        pZapros = "" 'Սկզբնական կետը
        ' FirstName matches anywhere in the value ('%x%'), while the fields below match only as a
        ' prefix ('x%'). Doubling single quotes keeps a value like O'Ne as 'O''Ne%'.
        If Trim(tb_FirstName.Text) <> "" Then pZapros = "  FirstName LIKE '%" & Replace(Trim(tb_FirstName.Text), "'", "''") & "%'"
        If Trim(tb_LastName.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " LastName LIKE '" & Replace(Trim(tb_LastName.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND LastName LIKE '" & Replace(Trim(tb_LastName.Text), "'", "''") & "%'"
            End If
        End If
        If Trim(tb_MiddleName.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " MiddleName LIKE '" & Replace(Trim(tb_MiddleName.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND MiddleName LIKE '" & Replace(Trim(tb_MiddleName.Text), "'", "''") & "%'"
            End If
        End If
        If Trim(cb_Address.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " Address LIKE '" & Replace(Trim(cb_Address.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND Address LIKE '" & Replace(Trim(cb_Address.Text), "'", "''") & "%'"
            End If
        End If
        If Trim(tb_Apartment.Text) <> "" Then
            If pZapros = "" Then
                pZapros = " Apartment LIKE '" & Replace(Trim(tb_Apartment.Text), "'", "''") & "%'"
            Else
                pZapros = pZapros & " AND Apartment LIKE '" & Replace(Trim(tb_Apartment.Text), "'", "''") & "%'"
            End If
        End If

        ' With both pickers filled, the dates form an inclusive range; otherwise only an exact
        ' match on the first date is used. The backslashes keep the slashes literal whatever the
        ' culture's date separator is, and the # delimiters with month first form a date literal.
        If Trim(txt_dtb1.Text) <> "" Then
            If Trim(txt_dtb2.Text) <> "" Then
                If pZapros = "" Then
                    pZapros = " (RegistrationDate >= #" & Format(txt_dtb1.Value, "MM\/dd\/yyyy") & "# And " & _
                    "RegistrationDate <= #" & _
                      Format(txt_dtb2.Value, "MM\/dd\/yyyy") & "#" & _
                        ")"
                Else
                    pZapros = pZapros & " AND (RegistrationDate >= #" & Format(txt_dtb1.Value, "MM\/dd\/yyyy") & "# And " & _
                     "RegistrationDate <= #" & _
                       Format(txt_dtb2.Value, "MM\/dd\/yyyy") & "#" & _
                         ")"
                End If
            Else
                If pZapros = "" Then
                    pZapros = " RegistrationDate = #" & Format(txt_dtb1.Value, "MM\/dd\/yyyy") & "#"
                Else
                    pZapros = pZapros & " AND RegistrationDate = #" & Format(txt_dtb1.Value, "MM\/dd\/yyyy") & "#"
                End If
            End If
        End If

        If Trim(tb_ID.Text) <> "" Then
            If pZapros = "" Then
                ' Val reads leading digits: "12a" gives ID = 12, and text with no leading digits
                ' gives ID = 0.
                pZapros = " ID = " & Val(tb_ID.Text)
            Else
                pZapros = pZapros + " AND ID = " & Val(tb_ID.Text)
            End If
        End If

        ' Example: first name "An" and ID "7" give " AND (  FirstName LIKE '%An%' AND ID = 7)",
        ' the shape the WHERE clause below expects.
        If pZapros <> "" Then pZapros = " AND (" & pZapros & ")"
        Dim pDG_SQL As String = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment, RegistrationDate, Phone, PaymanagriHamr  FROM WaterUsers " & _
                " WHERE (Օperate = False) " & _
                pZapros & _
                " ORDER BY LastName, FirstName, MiddleName, Address;"
        DataGridErevaTvyal(pDG_SQL)
        ' A late-bound call on the same parent whose Controls were read above, which closes the
        ' find form after the grid is reloaded.
        sender.Parent.Close()
    End Sub

    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Column 2 of DataGridView1 is the meter's starting pointer, so it lines up on the right.
        If e.ColumnIndex = 2 Then
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub
    Private Sub mnuJrCucmunq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJrCucmunq.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            Cucmunqner.MdiParent = Water_Expense.FormMain
            Cucmunqner.Show()
            ' Unlike this form's pZapros, the strings passed to these forms are full WHERE
            ' clauses. Example: ID 12 gives " WHERE (WaterMeter.Օperate = False AND WaterUsers.ID
            ' = 12)". Each is assigned after Show, and the form's TarmacruTvyalnern is then called
            ' explicitly.
            Cucmunqner.pZapros = " WHERE (WaterMeter.Օperate = False AND WaterUsers.ID = " & DataGridView2.Rows(hti.RowIndex).Cells(1).Value & ")"
            Cucmunqner.TarmacruTvyalnern()
        End If
    End Sub
    Private Sub mnuJrCaxsPartq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJrCaxsPartq.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            CaxsPartq.MdiParent = Water_Expense.FormMain
            CaxsPartq.Show()
            ' Only the user's ID is filtered here; there is no Օperate condition, unlike the meter
            ' list above.
            CaxsPartq.pZapros = " WHERE (WaterUsers.ID = " & DataGridView2.Rows(hti.RowIndex).Cells(1).Value & ")"
            CaxsPartq.TarmacruTvyalnern()
        End If
    End Sub
    Private Sub mnuVcharumner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVcharumner.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            Vcharumner.MdiParent = Water_Expense.FormMain
            Vcharumner.Show()
            Vcharumner.pZapros = " WHERE (WaterUsers.ID = " & DataGridView2.Rows(hti.RowIndex).Cells(1).Value & ")"
            Vcharumner.TarmacruTvyalnern()
        End If
    End Sub
    Private Sub mnuJrPartqGer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJrPartqGer.Click
        Dim MyMousePoint As New Point(ContextMenuStrip1.Left, ContextMenuStrip1.Top)
        Dim dgvPoint As Point = DataGridView2.PointToClient(MyMousePoint)
        Dim hti As DataGridView.HitTestInfo = DataGridView2.HitTest(dgvPoint.X, dgvPoint.Y)
        If hti.ColumnIndex >= 0 AndAlso hti.RowIndex >= 0 Then
            ReportsPartker.MdiParent = Water_Expense.FormMain
            ReportsPartker.Show()
            ' Follows the same pattern as the three commands above: show as an MDI child, set a
            ' WHERE clause on the row's ID, then call TarmacruTvyalnern.
            ReportsPartker.pZapros = " WHERE (WaterUsers.ID = " & DataGridView2.Rows(hti.RowIndex).Cells(1).Value & ")"
            ReportsPartker.TarmacruTvyalnern()
        End If
    End Sub

End Class
