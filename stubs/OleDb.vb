' Stand-in for Jet OLE DB (Microsoft.Jet.OLEDB.4.0 through System.Data.OleDb, the Access file
' WEDB.mdb), which does not exist here and which Mono's own OleDb cannot open. The work is handed
' to SQLite (Mono.Data.Sqlite). It is VB compiled into WaterExpense because a class of the project
' wins over System.Data's of the same name, where a separate assembly would be ambiguous.
' It keeps only the members the program calls; OleDbType stays System.Data's.
' - "Data Source=|DataDirectory|\WEDB.mdb": |DataDirectory| is the AppDomain's "DataDirectory"
'   data, else the program's folder; Provider and the Jet password are ignored. A missing file is
'   created from WEDB.sql beside the program.
' - The files' Jet SQL is run as it is, except what SQLite reads differently (JetSQL below):
'   #M/d/yyyy# literals, "+" beside a string, @@Identity; MONTH() and YEAR() are SQL functions,
'   and LIKE ignores case for every letter (SQLite's only for Latin ones), as Jet's does.
' - Dates are kept as text 'yyyy-MM-dd' (with " HH:mm:ss" only when there is a time), the way the
'   files write them in SQL, so that "=" on a date matches; DATETIME columns, and MAX or MIN of
'   them, read back as Date.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Baza As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal pConnectionString As String)
            ConnectionString = pConnectionString
        End Sub

        Public Sub Open()
            Dim pKap As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim pPanak As String = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
            If pPanak = "" Then pPanak = AppDomain.CurrentDomain.BaseDirectory
            Dim pFayl As String = CStr(pKap("Data Source")).Replace("|DataDirectory|", pPanak).Replace("\", "/")
            Dim pNor As Boolean = Not File.Exists(pFayl)
            Baza = New SqliteConnection("Data Source=" & pFayl)
            Baza.Open()
            If pNor Then
                Using pHraman As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WEDB.sql")), Baza)
                    pHraman.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Baza IsNot Nothing Then Baza.Dispose()
            Baza = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property CommandType As CommandType
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal pSQL As String)
            CommandText = pSQL
        End Sub

        Public Sub New(ByVal pSQL As String, ByVal pConnection As OleDbConnection)
            CommandText = pSQL
            Connection = pConnection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using pHraman As SqliteCommand = Sqlite()
                Return pHraman.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using pHraman As SqliteCommand = Sqlite()
                Return pHraman.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite())
        End Function

        ' The SQLite command: the SQL translated, the parameters bound by name.
        Friend Function Sqlite() As SqliteCommand
            Dim pHraman As New SqliteCommand(JetSQL(CommandText), Connection.Baza)
            For Each p As OleDbParameter In Parameters
                pHraman.Parameters.AddWithValue(p.ParameterName, p.SqliteArjeq())
            Next
            Return pHraman
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Jet SQL to SQLite, outside string literals: #M/d/yyyy# becomes 'yyyy-MM-dd' (day first
        ' when month first is no date, as Jet reads it), "+" beside a string literal becomes "||",
        ' @@Identity becomes last_insert_rowid().
        Friend Shared Function JetSQL(ByVal pSQL As String) As String
            Return Regex.Replace(pSQL, "(\+\s*)?'(?:[^']|'')*'(\s*\+)?|#(\d{1,2})/(\d{1,2})/(\d{4})#|@@Identity",
                Function(m As Match) As String
                    If m.Value.StartsWith("#") Then
                        Dim pAmis As Integer = CInt(m.Groups(3).Value), pOr As Integer = CInt(m.Groups(4).Value), pTari As Integer = CInt(m.Groups(5).Value)
                        If pAmis > 12 OrElse pOr > Date.DaysInMonth(pTari, pAmis) Then
                            Dim pAmisOr As Integer = pAmis : pAmis = pOr : pOr = pAmisOr
                        End If
                        Return "'" & JetAmsativ(New Date(pTari, pAmis, pOr)) & "'"
                    ElseIf m.Value.StartsWith("@") Then
                        Return "last_insert_rowid()"
                    End If
                    Return m.Value.Replace("+", "||")
                End Function, RegexOptions.IgnoreCase)
        End Function

        Friend Shared Function JetAmsativ(ByVal pAmsativ As Date) As String
            If pAmsativ.TimeOfDay = TimeSpan.Zero Then Return pAmsativ.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            Return pAmsativ.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object

        Public Sub New(ByVal pName As String, ByVal pType As OleDbType)
            ParameterName = pName
            OleDbType = pType
        End Sub

        Public Sub New(ByVal pName As String, ByVal pType As OleDbType, ByVal pSize As Integer)
            Me.New(pName, pType)
        End Sub

        ' The value converted to the parameter's type, as OLE DB does; a date as the stored text.
        Friend Function SqliteArjeq() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Select Case OleDbType
                Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp
                    Return OleDbCommand.JetAmsativ(CDate(Value))
                Case OleDbType.Integer, OleDbType.SmallInt, OleDbType.BigInt, OleDbType.TinyInt, OleDbType.UnsignedTinyInt
                    Return CLng(Value)
                Case OleDbType.Double, OleDbType.Single, OleDbType.Currency, OleDbType.Decimal, OleDbType.Numeric
                    Return CDbl(Value)
                Case OleDbType.Boolean
                    Return CBool(Value)
                Case OleDbType.VarChar, OleDbType.VarWChar, OleDbType.Char, OleDbType.WChar, OleDbType.LongVarChar, OleDbType.LongVarWChar, OleDbType.BSTR
                    Return CStr(Value)
            End Select
            If TypeOf Value Is Date Then Return OleDbCommand.JetAmsativ(CDate(Value))
            Return Value
        End Function
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal pName As String, ByVal pType As OleDbType) As OleDbParameter
            Dim pParam As New OleDbParameter(pName, pType)
            Add(pParam)
            Return pParam
        End Function
    End Class

    ' The rows are read at once, so that no SQLite read lock stays open while the caller writes
    ' through another connection, as Jet allows. Item throws when there is no current row.
    Public Class OleDbDataReader
        Private ReadOnly Toxer As New DataTable
        Private Tox As Integer = -1

        Friend Sub New(ByVal pHraman As SqliteCommand)
            Using pAdapter As New SqliteDataAdapter(pHraman)
                pAdapter.Fill(Toxer)
            End Using
            pHraman.Dispose()
        End Sub

        Public Function Read() As Boolean
            Tox += 1
            Return Tox < Toxer.Rows.Count
        End Function

        ' A date that SQLite gives back as its stored text (MAX or MIN of a date column) reads as a
        ' Date, as Jet gives it.
        Default Public ReadOnly Property Item(ByVal pName As String) As Object
            Get
                Dim pArjeq As Object = Toxer.Rows(Tox)(pName)
                If TypeOf pArjeq Is String AndAlso Regex.IsMatch(CStr(pArjeq), "^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2})?$") Then Return Date.Parse(CStr(pArjeq), CultureInfo.InvariantCulture)
                Return pArjeq
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal pCommand As OleDbCommand)
            SelectCommand = pCommand
        End Sub

        ' Like OLE DB's: a closed connection is opened for the fill and closed again.
        Public Function Fill(ByVal pTable As DataTable) As Integer
            Dim pBac As Boolean = SelectCommand.Connection.Baza Is Nothing
            If pBac Then SelectCommand.Connection.Open()
            Try
                Using pHraman As SqliteCommand = SelectCommand.Sqlite(), pAdapter As New SqliteDataAdapter(pHraman)
                    Return pAdapter.Fill(pTable)
                End Using
            Finally
                If pBac Then SelectCommand.Connection.Close()
            End Try
        End Function
    End Class

    ' Jet's MONTH() and YEAR() of a stored date.
    <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMONTH
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Date.Parse(CStr(args(0)), CultureInfo.InvariantCulture).Month
        End Function
    End Class

    <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYEAR
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Date.Parse(CStr(args(0)), CultureInfo.InvariantCulture).Year
        End Function
    End Class

    <SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLIKE
        Inherits SqliteFunction

        ' args(0) is the pattern: % any text, _ one character.
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Dim pNmush As String = "^" & Regex.Escape(CStr(args(0))).Replace("%", ".*").Replace("_", ".") & "$"
            Return If(Regex.IsMatch(CStr(args(1)), pNmush, RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
        End Function
    End Class
End Namespace
