' Helper methods run SQL through OLE DB against the database named by connectionString. Each
' database method opens its own connection and closes it before returning. Most read only the
' first row of a result and return a fallback value (-1, 0.0 or an empty string) when anything
' throws, so callers must check for that value. The renumbering routine reads a group of rows and
' writes each row's new position back through AddEditDell_Item, keeping its own reader open while
' those updates run. A text helper removes blank lines from multi-line input.
Option Strict On
Imports System.Data.OleDb

Public Class ClassDataUtil
    '############# Grelu modren ##############
    Public Function AddEditDell_Item(ByVal sSQL As String) As Integer
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(sSQL, dbConnection)
        Try
            dbConnection.Open()
            Return dbCommand.ExecuteNonQuery()
        Catch Ex As Exception
            Return -1
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Function
    '############# Grelu modren End ##############
    '############# Pahpanel modren Element ##############
    Public Function AddEditDell_El(ByVal sSQL As String) As Integer
        Dim id As Integer
        Dim strSQL2 As String = "Select @@Identity"
        Using dbConnection As New OleDbConnection(connectionString)
            Using dbCommand As New OleDbCommand(sSQL, dbConnection)
                dbConnection.Open()
                dbCommand.ExecuteNonQuery()
                ' The same command and the same open connection are reused on purpose. @@Identity
                ' is tied to the session, so a new connection would not see the ID generated by
                ' the statement just run.
                dbCommand.CommandText = strSQL2
                id = CInt(dbCommand.ExecuteScalar())
            End Using
        End Using
        Return id
    End Function
    '############# Pahpanel modren Element End##############
    Public Function ElementNextID(ByVal pDasht As String, ByVal pTablica As String) As Long
        Dim strSQL As String = "SELECT max(" & pDasht & ") as pID From " & pTablica & ";"
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(strSQL, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            dbReader.Read()
            ElementNextID = CLng(dbReader.Item("pID"))
            dbReader.Close()
        Catch Ex As Exception
            ElementNextID = -1
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns pDast2 from the first row where pDast1 equals pID. If no row matches, Read returns
    ''' False, Item throws, and the result is -1.
    ''' </summary>
    Public Function VeradarcruMutqExacID(ByVal pTablica As String, ByVal pDast1 As String, ByVal pDast2 As String, ByVal pID As Long) As Long
        Dim strSQL As String = "SELECT DISTINCT " & pDast1 & ", " & pDast2 & " FROM " & pTablica & " WHERE " & pDast1 & " = " & pID & ";"
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(strSQL, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            dbReader.Read()
            VeradarcruMutqExacID = CLng(dbReader.Item(pDast2))
            dbReader.Close()
        Catch ex As Exception
            VeradarcruMutqExacID = -1
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Function
    Public Sub LcruCucakumMutqExacIDnern(ByVal pTablica As String, ByVal pDast1 As String, ByVal pDast2 As String, ByVal pID As Long, ByVal pDGV As Windows.Forms.DataGridView)
        Dim strSQL As String = "SELECT DISTINCT " & pDast1 & ", " & pDast2 & " FROM " & pTablica & " WHERE " & pDast1 & " = " & pID & ";"
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(strSQL, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            dbReader.Read()
            dbReader.Close()
        Catch ex As Exception
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the named column of the first row as a Double. A missing row, a NULL or any error
    ''' all give 0.0, so a missing value reads as zero.
    ''' </summary>
    Public Function HashviGumarnDB(ByVal sSQL As String, ByVal pElqDasht As String) As Double
        HashviGumarnDB = 0.0
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(sSQL, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            dbReader.Read()
            HashviGumarnDB = CDbl(dbReader.Item(pElqDasht))
            dbReader.Close()
        Catch ex As Exception
            HashviGumarnDB = 0.0
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Function
    '############# Kargavorel ct anuny##############
    Public Sub KargavoriHertakanutyunn(ByVal pBagin As Integer, ByVal pTablica As String)
        Dim strSQL1 As String = "SELECT [ID], [Hert], [Tip] FROM [" & pTablica & "] Where [ID_2] = " & pBagin & " Order By Hert, ID;"
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(strSQL1, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            Dim j As Integer = 1
            While dbReader.Read()
                Dim i As Integer
                Dim sElID As Integer
                Dim sHert As Integer
                Dim sNewTxt As String

                sElID = CInt(dbReader.Item("ID").ToString)
                sHert = CInt(dbReader.Item("Hert").ToString)
                ' Only rows whose Hert differs from their position are written. In the example
                ' above, the first row is left unchanged.
                If (j <> sHert) Then
                    ' Rows with Tip 4 also get Name_k rewritten to a fixed label followed by the
                    ' new position.
                    If (CDbl(dbReader.Item("Tip").ToString) = 4) Then
                        sNewTxt = "UPDATE [" & pTablica & "] SET [Name_k] = 'Հարց " & CStr(j) & "', [Hert] = " & CStr(j) & " WHERE [ID] = " & CStr(sElID) & "; "
                    Else
                        sNewTxt = "UPDATE [" & pTablica & "] SET [Hert] = " & CStr(j) & " WHERE [ID] = " & CStr(sElID) & "; "
                    End If
                    i = AddEditDell_Item(sNewTxt)
                    ' A failed or zero-row update ends the pass. Rows already renumbered stay
                    ' changed, and Finally still closes the connection.
                    If (i < 1) Then Exit Sub
                End If
                j = j + 1
            End While
            dbReader.Close()
        Catch ex As Exception
            ' Errors are shown in a message box and are not passed back to the caller.
            MsgBox(ex.Message)
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Sub
    '############# End Kargavorel ct anuny##############
    Public Function VeradarcruArgeqn(ByVal sSQL As String, ByVal pElqDasht As String) As String
        VeradarcruArgeqn = ""
        Dim dbConnection As New OleDbConnection(connectionString)
        Dim dbCommand As New OleDbCommand(sSQL, dbConnection)
        Try
            dbConnection.Open()
            Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
            dbReader.Read()
            VeradarcruArgeqn = dbReader.Item(pElqDasht).ToString
            dbReader.Close()
        Catch ex As Exception
            VeradarcruArgeqn = ""
        Finally
            If (Not dbConnection Is Nothing) Then dbConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Splits the text on CR LF, drops lines that are empty or only whitespace, and rejoins the
    ''' rest with CR LF. For example, "a" CR LF CR LF "  " CR LF "b" becomes "a" CR LF "b". Spaces
    ''' inside the kept lines are not trimmed, and a lone LF is not treated as a line break.
    ''' </summary>
    Public Function VerjiSinvolEnter(ByVal pBar As String) As String
        VerjiSinvolEnter = ""
        Dim sBar() As String = Nothing
        Dim sBarII() As String = Nothing
        Dim sBarTrim As String
        sBar = New String() {Chr(13) & Chr(10)}
        sBarII = pBar.Split(sBar, StringSplitOptions.RemoveEmptyEntries)
        For Each sBarTrim In sBarII
            If Trim(sBarTrim) <> "" Then
                If VerjiSinvolEnter = "" Then
                    VerjiSinvolEnter = sBarTrim
                Else
                    VerjiSinvolEnter = VerjiSinvolEnter & Chr(13) & Chr(10) & sBarTrim
                End If
            End If
        Next
    End Function

End Class
