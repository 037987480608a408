''' <summary>
''' Records monthly water meter readings for one water user and rebuilds that user's debt for the
''' month. An ID typed in (then Enter) or picked from the UserID grid goes to CuycTurBazayic. That
''' method shows the user and then calls CuycTurChildBazayic, which builds one row of three text
''' boxes per active meter in Panel1. Each row is filled through NaxkinNorHajord with the previous,
''' current and next readings, which are kept in pmyContol. Button1 checks each entered reading
''' against its neighbours, inserts or updates it and sums the consumption; with CheckBox1 ticked it
''' also replaces the month's Debts row and reprices the next one. Changing the date reloads
''' everything for the same ID.
''' </summary>
Public Class CucmunqAddEdit
    ''' <summary>
    ''' One entry per meter row shown, in the row order of CuycTurChildBazayic's query. Each entry
    ''' holds the meter ID, its three text boxes, and the previous (pNaxqin), this month's (pNerka)
    ''' and next (pHajord) readings that Button1 validates against.
    ''' </summary>
    Dim pmyContol() As ImClacner.Cucmungner
    ''' <summary>
    ''' Handed on to Cucmunqner before TarmacruTvyalnern is called on it after a save.
    ''' </summary>
    Public pZapros As String
    ''' <summary>
    ''' Together with pCopy, decides whether a save keeps the form open for the next user (pXmbagrum
    ''' 0 or pCopy True) or closes it.
    ''' </summary>
    Public pXmbagrum As Long
    Public pCopy As Boolean
    Public pID_PX As Long

    ''' <summary>
    ''' Collapses the form to its 70-pixel header with just the ID entry, hiding the readings and
    ''' buttons and clearing the user labels, so nothing of a previous user stays visible.
    ''' </summary>
    Private Sub Zroyakan()
        GroupBox1.Visible = False
        Button1.Visible = False
        Button2.Visible = False
        labAnun.Text = ""
        labAzganun.Text = ""
        labHayranun.Text = ""
        labHasce.Text = ""
        Me.Height = 70
    End Sub

    ''' <summary>
    ''' Opens the form back to 373 pixels; it is called only after a user row has been read.
    ''' </summary>
    Private Sub Gorcox()
        GroupBox1.Visible = True
        Button1.Visible = True
        Button2.Visible = True
        Me.Height = 373
    End Sub

    Private Sub CucmunqAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono takes the anchored distances when the form is already collapsed (Zroyakan), so
        ' bottom-anchored buttons would come back below the form; they keep the designer's place.
        Button1.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        Button2.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        ' Setting the date can raise ValueChanged, which reloads for whatever ID is in txtHamar;
        ' Zroyakan at the end collapses the form again either way. CheckBox1 starts ticked, so
        ' saves write debts unless the user unticks it.
        DateTimePicker1.Value = Date.Today
        txtHamar.Text = ""
        CheckBox1.Checked = True
        Zroyakan()
    End Sub

    Private Sub txtHamar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHamar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Val turns empty or non-numeric text into 0.
            CuycTurBazayic(Val(txtHamar.Text))
        End If
    End Sub

    ''' <summary>
    ''' Collapses first, so the form only reopens if a user is found.
    ''' </summary>
    Public Sub CuycTurBazayic(ByVal pID As Long)
        Zroyakan()
        ' Only users with Օperate = 0 are shown; the ID goes in as a parameter.
        Dim strSQL As String = "SELECT ID, FirstName, LastName, MiddleName, Address, Apartment FROM WaterUsers" & _
                         " WHERE (ID=@ID) AND (Օperate=0);"
        Dim command As New OleDb.OleDbCommand(strSQL)
        command.Parameters.Add("@ID", OleDb.OleDbType.Integer).Value = Convert.ToInt32(pID)

        Dim objConnection As New OleDb.OleDbConnection(connectionString)
        command.CommandType = CommandType.Text
        command.Connection = objConnection
        Try
            objConnection.Open()
            Dim datareader As OleDb.OleDbDataReader = command.ExecuteReader()
            ' When no row matches, Read returns False and the first column access throws. The
            ' empty Catch swallows that, so Gorcox is skipped and the form stays collapsed.
            datareader.Read()
            labAnun.Text = datareader("FirstName").ToString
            labAzganun.Text = datareader("LastName").ToString
            labHayranun.Text = datareader("MiddleName").ToString
            labHasce.Text = datareader("Address").ToString & " " & datareader("Apartment").ToString
            Gorcox()
            datareader.Close()

        Catch ex As Exception

        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try

        ' Meters are loaded even when the user lookup failed, so Panel1 always follows the current
        ' ID.
        CuycTurChildBazayic(pID)
    End Sub

    Private Sub CuycTurChildBazayic(ByVal pID As Long)
        ' Old rows are removed before pmyContol is rebuilt, keeping the panel and the array in
        ' step.
        Panel1.Controls.Clear()
        ' Only meters with Օperate False are loaded, ordered by ID; that order fixes which
        ' pmyContol entry each meter gets.
        Dim strSQL As String = "SELECT ID, Code FROM WaterMeter WHERE (WaterUserID = " & pID & ") And (Օperate = False)  ORDER BY ID;"
        Dim objConnection As New OleDb.OleDbConnection(connectionString)
        Dim objADOCommand As New OleDb.OleDbCommand(strSQL, objConnection)
        ' Create DataSource
        Dim ds As New DataTable
        Dim objADODataSetCommand As New OleDb.OleDbDataAdapter(objADOCommand)
        Dim Chap As Integer
        Dim im As Integer

        Try
            ' Fill opens and closes the connection itself. On failure the message is shown and the
            ' method returns with Panel1 already cleared.
            objADODataSetCommand.Fill(ds)
            objConnection.Open()
            Chap = ds.Rows.Count
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try

        ' With no meters Chap is 0, so im is -1 and ReDim makes an empty array; both loops below
        ' and the save loop in Button1 then do nothing.
        im = Chap - 1
        ReDim pmyContol(im)
        Dim Dir As Integer
        Dim Pldir As Byte

        For i As Integer = 0 To im
            pmyContol(i) = New ImClacner.Cucmungner
            pmyContol(i).pID = 0
            pmyContol(i).pCod = New TextBox
            pmyContol(i).pNaxqinArgeq = New TextBox
            pmyContol(i).pArgeq = New TextBox

            pmyContol(i).pCod.BorderStyle = BorderStyle.FixedSingle
            pmyContol(i).pNaxqinArgeq.BorderStyle = BorderStyle.FixedSingle
            pmyContol(i).pArgeq.BorderStyle = BorderStyle.FixedSingle

            ' Rows stack 25 pixels apart from a top of 7: row 0 at 7, row 1 at 32, row 2 at 57.
            If i = 0 Then
                Dir = 7
            Else
                Dir = pmyContol(i - 1).pCod.Top + 25
            End If

            ' The three boxes of a row sit side by side: code at 10 (110 wide), previous reading
            ' at 124 and current reading at 211 (83 wide each).
            With pmyContol(i).pCod
                .Name = "pCod" & i
                .Width = 110
                .Top = Dir
                .Left = 10
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top
            End With
            Panel1.Controls.Add(pmyContol(i).pCod)

            With pmyContol(i).pNaxqinArgeq
                .Name = "pNaxqinArgeq" & i
                .Width = 83
                .Top = Dir
                .Left = 124
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top
            End With
            Panel1.Controls.Add(pmyContol(i).pNaxqinArgeq)

            With pmyContol(i).pArgeq
                .Name = "pArgeq" & i
                .Width = 83
                .Top = Dir
                .Left = 211
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top
            End With
            Panel1.Controls.Add(pmyContol(i).pArgeq)
        Next i

        ' Byte index following the row order. Its increment overflows past 255, so a 256th meter
        ' raises an overflow once its row is filled.
        Pldir = 0
        For Each r As DataRow In ds.Rows
            pmyContol(Pldir).pID = r(0).ToString
            ' Readings must be loaded before the text is set, because the boxes show pNaxqin and
            ' pNerka.
            NaxkinNorHajord(r(0).ToString, Pldir)
            pmyContol(Pldir).pCod.Text = r(1).ToString
            pmyContol(Pldir).pNaxqinArgeq.Text = pmyContol(Pldir).pNaxqin
            pmyContol(Pldir).pArgeq.Text = pmyContol(Pldir).pNerka
            ' Only the current-reading box stays editable; code and previous reading are for
            ' display.
            pmyContol(Pldir).pCod.Enabled = False
            pmyContol(Pldir).pNaxqinArgeq.Enabled = False
            Pldir += 1
        Next r
    End Sub

    ''' <summary>
    ''' Fills pNerka, pNaxqin and pHajord of entry pHertakan for meter pJrachapID, relative to the
    ''' month chosen in DateTimePicker1.
    ''' </summary>
    Private Sub NaxkinNorHajord(ByVal pJrachapID As Long, ByVal pHertakan As Byte)
        Dim strVeradar As String
        Dim Amsativ As String

        Dim DataUtil As New Water_Expense.ClassDataUtil

        '#####-----------  Uystakan Amsva Anelu hamar
        pmyContol(pHertakan).pNerka = AmsvaCucmunq(pJrachapID)
        '#####----------- Naxkin Executel
        Amsativ = Month(DateTimePicker1.Text) & "/1/" & Year(DateTimePicker1.Text)
        ' The previous reading is the highest one dated before the first of the chosen month; for
        ' example, 15 March 2024 gives #3/1/2024#, the month-first form of Access date literals.
        ' Because saves reject falling readings, the highest is also the latest.
        strVeradar = "SELECT MAX(Cucmunq) as verji FROM Cucmunqner Where WaterMeterID = " & pJrachapID & " And (Amsativ < #" & Amsativ & "#)"
        Dim myC As String = DataUtil.VeradarcruArgeqn(strVeradar, "verji")

        ' No earlier reading (or a 0) falls back to the meter's Pointer column as the starting
        ' value.
        If Val(myC) = 0 Then
            strVeradar = "SELECT Pointer FROM WaterMeter Where ID = " & pJrachapID & ";"
            myC = DataUtil.VeradarcruArgeqn(strVeradar, "Pointer")
        End If
        pmyContol(pHertakan).pNaxqin = Val(myC)

        '#####----------- Hajord Executel
        strVeradar = "SELECT MIN(Cucmunq) as verji FROM Cucmunqner Where  WaterMeterID = " & pJrachapID & " And (Amsativ >= #" & Water_Expense.Module_Himnakan.HajordAmsva1(DateTimePicker1.Text) & "#);"
        myC = DataUtil.VeradarcruArgeqn(strVeradar, "verji")
        pmyContol(pHertakan).pHajord = Val(myC)
    End Sub

    ''' <summary>
    ''' Returns the reading stored for the chosen calendar month and year, or 0 when there is none.
    ''' Button1 treats 0 as insert and anything else as update, so a stored 0 also counts as absent.
    ''' </summary>
    Private Function AmsvaCucmunq(ByVal pJrachapID As Long) As Long
        Dim myMonth As String = Month(DateTimePicker1.Text)
        Dim myRez As String
        Dim myDataUtil As New Water_Expense.ClassDataUtil
        Dim myStr As String = "SELECT Cucmunq FROM Cucmunqner Where WaterMeterID = " & pJrachapID & " And  MONTH(Amsativ) = " & myMonth & " AND YEAR(Amsativ) = " & Year(DateTimePicker1.Text) & ";"
        myRez = myDataUtil.VeradarcruArgeqn(myStr, "Cucmunq")
        AmsvaCucmunq = Val(myRez)
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>
    ''' Saves every meter row whose current box holds a number, then rebuilds debts. For example,
    ''' with previous 135 and next 160, an entry of 150 passes, writes 150, and adds 15 to this
    ''' month's consumption and 10 to the next month's.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pI As Integer
        pI = UBound(pmyContol)
        Dim [myClass] As New ClassDataUtil
        Dim Result As Integer = 0
        Dim strConsultat As String = ""
        Dim Tmes_Taref_Tarber As Double = 0
        Dim Tmes_Hajorde_Tarber As Double = 0
        Dim HajordeOrvaCarvacy As Boolean = False
        ' Rate for the chosen month; the consumption is multiplied by it to give the money owed.
        Dim Tarox_Tmes As Double = Water_Expense.Module_Himnakan.AmsovSakagin(Me.DateTimePicker1.Value)

        For i As Integer = 0 To pI
            ' Rows whose box is empty or not numeric are skipped without a message.
            If IsNumeric(pmyContol(i).pArgeq.Text) Then
                ' Read in the culture that IsNumeric checked it in ("1,300" is 1300), and formatted
                ' with the invariant culture so the SQL gets a dot as decimal separator whatever the
                ' desktop culture is; the charges below are written the same way.
                Dim Argeq As String = CDbl(pmyContol(i).pArgeq.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                ' pNerka 0 means there is no reading this month yet, so the reading is inserted;
                ' otherwise the month's row is updated.
                If pmyContol(i).pNerka = 0 Then 'Take in 
                    If pmyContol(i).pHajord = 0 Then 'Hajord չկա
                        ' A falling reading stops the whole save: rows already written earlier in
                        ' the loop stay written, and no debt is recorded.
                        If CDbl(pmyContol(i).pArgeq.Text) < pmyContol(i).pNaxqin Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող փոքր լինել նախորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        Else
                            strConsultat = "INSERT INTO [Cucmunqner] ([WaterMeterID], [Cucmunq], [Amsativ], [Օperate]) VALUES (" + _
                                    pmyContol(i).pID.ToString + ", " & Argeq & ", '" & Format((Me.DateTimePicker1.Value), "yyyy-MM-dd") & "', 0)"
                            Result = [myClass].AddEditDell_Item(strConsultat)
                            If Result > 0 Then
                                ' Consumption only counts when the write reported affected rows.
                                Tmes_Taref_Tarber += CDbl(pmyContol(i).pArgeq.Text) - pmyContol(i).pNaxqin
                            End If
                        End If
                    Else 'Hajord կա 
                        If CDbl(pmyContol(i).pArgeq.Text) < pmyContol(i).pNaxqin Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող փոքր լինել նախորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        End If
                        ' With a later reading present, the new value must lie between the
                        ' previous and next readings, e.g. 135 ≤ value ≤ 160.
                        If CDbl(pmyContol(i).pArgeq.Text) > pmyContol(i).pHajord Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող մեծ լինել հաջորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        Else
                            strConsultat = "INSERT INTO [Cucmunqner] ([WaterMeterID], [Cucmunq], [Amsativ], [Օperate]) VALUES (" + _
                                    pmyContol(i).pID.ToString + ", " & Argeq & ", '" & Format((Me.DateTimePicker1.Value), "yyyy-MM-dd") & "', 0)"
                            Result = [myClass].AddEditDell_Item(strConsultat)
                            If Result > 0 Then
                                Tmes_Taref_Tarber += CDbl(pmyContol(i).pArgeq.Text) - pmyContol(i).pNaxqin
                                ' The gap up to the next reading is collected separately so the
                                ' next month's debt can be repriced below.
                                Tmes_Hajorde_Tarber += pmyContol(i).pHajord - CDbl(pmyContol(i).pArgeq.Text)
                                HajordeOrvaCarvacy = True
                            End If
                        End If
                    End If
                Else 'Update
                    If pmyContol(i).pHajord = 0 Then 'Hajord չկա
                        If CDbl(pmyContol(i).pArgeq.Text) < pmyContol(i).pNaxqin Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող փոքր լինել նախորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        Else
                            ' Matches the month and year of the chosen date, and also moves the
                            ' stored Amsativ to that exact day.
                            strConsultat = "UPDATE [Cucmunqner] SET [Cucmunq] = " & Argeq & ", Amsativ = '" & Format((Me.DateTimePicker1.Value), "yyyy-MM-dd") & _
                                "' WHERE WaterMeterID =" & pmyContol(i).pID & " And MONTH(Amsativ) = " & Month(DateTimePicker1.Text) & " AND YEAR(Amsativ) = " & Year(DateTimePicker1.Text) & "; "
                            Result = [myClass].AddEditDell_Item(strConsultat)
                            If Result > 0 Then
                                Tmes_Taref_Tarber += CDbl(pmyContol(i).pArgeq.Text) - pmyContol(i).pNaxqin
                            End If
                        End If
                    Else 'Hajord կա 
                        If CDbl(pmyContol(i).pArgeq.Text) < pmyContol(i).pNaxqin Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող փոքր լինել նախորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        End If
                        If CDbl(pmyContol(i).pArgeq.Text) > pmyContol(i).pHajord Then
                            Dim MyForm As New FormHaxordagrutyun
                            MyForm.Lab_SMS.Text = "Ջրաչափի ցուցմունքը չի կարող մեծ լինել հաջորդ ցուցմունքից:"
                            MyForm.ShowDialog()
                            Exit Sub
                        Else
                            strConsultat = "UPDATE [Cucmunqner] SET [Cucmunq] = " & Argeq & ", [Amsativ] = '" & Format((Me.DateTimePicker1.Value), "yyyy-MM-dd") & _
                                "' WHERE WaterMeterID =" & pmyContol(i).pID & " And MONTH(Amsativ) = " & Month(DateTimePicker1.Text) & " AND YEAR(Amsativ) = " & Year(DateTimePicker1.Text) & "; "
                            Result = [myClass].AddEditDell_Item(strConsultat)
                            If Result > 0 Then
                                Tmes_Taref_Tarber += CDbl(pmyContol(i).pArgeq.Text) - pmyContol(i).pNaxqin
                                Tmes_Hajorde_Tarber += pmyContol(i).pHajord - CDbl(pmyContol(i).pArgeq.Text)
                                HajordeOrvaCarvacy = True
                            End If
                        End If
                    End If
                End If
            End If
        Next i

        '#####-----------  Mutqagrel dbagumum
        If CheckBox1.Checked And Result > 0 Then
            Dim Veradarc As String
            Dim Chap As Double
            '      delete in Debts
            Veradarc = [myClass].VeradarcruArgeqn("Select count(ID) As qanak From Debts WHERE WaterUserID = " & CLng(Val(txtHamar.Text)) & " AND MONTH(Amsativ) = " & Month(Me.DateTimePicker1.Value) & _
                " AND YEAR(Amsativ) = " & Year(Me.DateTimePicker1.Value), "qanak")
            ' Any existing Debts rows for this user and month are removed, so the insert below
            ' leaves exactly one.
            If Val(Veradarc) > 0 Then [myClass].AddEditDell_Item("DELETE FROM [Debts]  WHERE WaterUserID = " & CLng(Val(txtHamar.Text)) & " AND MONTH(Amsativ) = " & Month(Me.DateTimePicker1.Value) & _
                " AND YEAR(Amsativ) = " & Year(Me.DateTimePicker1.Value) & ";")
            ' For example, 15 and 5 units across two meters give 20; at a rate of 100 that is
            ' 2000.
            Chap = Tmes_Taref_Tarber * Tarox_Tmes

            [myClass].AddEditDell_Item("INSERT INTO [Debts] ([WaterUserID], [WaterExpense], [money], [Amsativ]) VALUES (" & _
                    CLng(Val(txtHamar.Text)) & ", " & Tmes_Taref_Tarber.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & Chap.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", '" & Format((Me.DateTimePicker1.Value), "yyyy-MM-dd") & "')")
            If HajordeOrvaCarvacy Then
                ' Finds the user's first debt dated on or after HajordAmsva1's date. Its amount is
                ' replaced with the consumption up to the next readings, priced at that debt's own
                ' month rate.
                strConsultat = "SELECT MIN(Amsativ) as verji FROM Debts Where  WaterUserID = " & CLng(Val(txtHamar.Text)) & _
                               " And (Amsativ >= #" & Water_Expense.Module_Himnakan.HajordAmsva1(DateTimePicker1.Text) & "#);"
                Dim verji As String = [myClass].VeradarcruArgeqn(strConsultat, "verji")
                If Not Trim(verji) = "" Then
                    Tarox_Tmes = Water_Expense.Module_Himnakan.AmsovSakagin(verji)
                    Dim DDate As Date
                    DDate = verji
                    ' The escaped slashes stay literal whatever the culture's date separator is,
                    ' giving the month-first form that the # literal below expects.
                    verji = Format(DDate, "MM\/dd\/yyyy")
                End If
                Chap = Tmes_Hajorde_Tarber * Tarox_Tmes

                [myClass].AddEditDell_Item("UPDATE [Debts] SET [WaterExpense] = " & Tmes_Hajorde_Tarber.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", [money] = " & _
                                         Chap.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE WaterUserID = " & CLng(Val(txtHamar.Text)) & " And (Amsativ = #" & verji & "#)")
            End If
        End If

        Dim KeepOpen As Boolean
        ' For pXmbagrum 0 or a copy, the form stays open: the other forms are updated and the ID
        ' is cleared for the next user. Otherwise the same calls are made and the form closes.
        KeepOpen = pXmbagrum = 0 Or pCopy
        If KeepOpen = True Then
            Cucmunqner.pZapros = pZapros
            Cucmunqner.TarmacruTvyalnern()
            CaxsPartq.TarmacruTvyalnern()
            txtHamar.Text = ""
            Zroyakan()
        Else
            Cucmunqner.pZapros = pZapros
            Cucmunqner.TarmacruTvyalnern()
            CaxsPartq.TarmacruTvyalnern()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the UserID picker modally and listens to clicks on its grid; picking a row fills in
    ''' and loads the ID.
    ''' </summary>
    Private Sub Button1ll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1ll.Click
        Dim oForm As New UserID()
        AddHandler oForm.DataGridView1.CellMouseDown, AddressOf Ogtagorcoxinshum
        oForm.ShowDialog()
    End Sub

    Private Sub Ogtagorcoxinshum(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If e.RowIndex > -1 Then
            ' Takes the first control of the grid's parent as the grid and later closes that
            ' parent, which relies on the grid sitting directly on the picker form as its first
            ' control.
            Dim myGrid As DataGridView = sender.Parent.Controls(0)
            If myGrid.RowCount > 0 Then
                ' The first cell of the clicked row is taken as the user ID.
                txtHamar.Text = myGrid.Rows(e.RowIndex).Cells(0).Value
                CuycTurBazayic(Val(txtHamar.Text))
            End If
            sender.Parent.Close()
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Changing the month changes which readings count as previous, current and next, so the
        ' user and meters are reloaded.
        CuycTurBazayic(Val(txtHamar.Text))
    End Sub
End Class
