' Stand-in for the Jet OleDb provider (System.Data.OleDb): runs the program's Jet SQL on a SQLite file through Mono.Data.Sqlite.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Opens the SQLite file named by the Jet string's Data Source. A missing or empty file is built
    ''' from db.sql in the same folder.
    ''' </summary>
    Public Class OleDbConnection
        Friend ReadOnly Db As SqliteConnection
        Private ReadOnly _file As String

        Public Sub New(ByVal connectionString As String)
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            _file = CStr(b("Data Source")).Replace("\", "/")
            Db = New SqliteConnection("Data Source=" & _file)
        End Sub

        Public Sub Open()
            Dim build As Boolean = Not File.Exists(_file) OrElse New FileInfo(_file).Length = 0
            Db.Open()
            If build Then
                ' One transaction, so a failed script leaves an empty file that the next Open rebuilds.
                Using t As SqliteTransaction = Db.BeginTransaction(), c As New SqliteCommand(File.ReadAllText(Path.Combine(Path.GetDirectoryName(_file), "db.sql")), Db, t)
                    c.ExecuteNonQuery()
                    t.Commit()
                End Using
            End If
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Holds Jet SQL and runs it translated: SELECT TOP n becomes LIMIT n, and #d/M/yyyy# literals and
    ''' quoted date texts become 'yyyy-MM-dd HH:mm:ss', the form DATETIME columns are read back from.
    ''' </summary>
    Public Class OleDbCommand
        Private Shared ReadOnly Top As New Regex("^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private Shared ReadOnly Literal As New Regex("'(?:[^']|'')*'|#[^#']*#")
        Private Shared ReadOnly DateText As New Regex("^'\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d\d:\d\d( [AP]M)?)?'$")

        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = CommandText
            Dim m As Match = Top.Match(sql)
            If m.Success Then sql = "SELECT " & sql.Substring(m.Length) & " LIMIT " & m.Groups(1).Value
            Return New SqliteCommand(Literal.Replace(sql, AddressOf DateLiteral), Connection.Db)
        End Function

        ''' <summary>
        ''' #...# is month first, as in Jet, and day first only where the first number cannot be a
        ''' month. A quoted date is either the program's "dd/MM/yyyy HH:mm:ss" or a Date turned into
        ''' text in the current culture.
        ''' </summary>
        Private Shared Function DateLiteral(ByVal m As Match) As String
            Dim s As String = m.Value, d As Date, inv As CultureInfo = CultureInfo.InvariantCulture
            If s(0) = "#"c Then
                If Not Date.TryParseExact(s.Trim("#"c), {"M/d/yyyy", "M/d/yyyy H:mm:ss", "d/M/yyyy", "d/M/yyyy H:mm:ss"}, inv, DateTimeStyles.None, d) Then Return s
            ElseIf Not DateText.IsMatch(s) OrElse Not (Date.TryParseExact(s.Trim("'"c), "dd/MM/yyyy HH:mm:ss", inv, DateTimeStyles.None, d) OrElse Date.TryParse(s.Trim("'"c), d)) Then
                Return s
            End If
            Return d.ToString("\'yyyy-MM-dd HH:mm:ss\'", inv)
        End Function
    End Class

    ''' <summary>
    ''' Fills a DataSet from the translated SELECT. Column types come from the declared SQLite types
    ''' (INTEGER gives Int64, DATETIME DateTime, BOOLEAN Boolean, DOUBLE Double, TEXT String).
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Shadows Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.New(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' A closed connection is opened for the fill and closed after it, an open one stays open.
        ''' </summary>
        Public Overrides Function Fill(ByVal dataSet As DataSet) As Integer
            Dim con As OleDbConnection = SelectCommand.Connection
            Dim closed As Boolean = con.Db.State = ConnectionState.Closed
            If closed Then con.Open()
            Try
                Using c As SqliteCommand = SelectCommand.ToSqlite(), r As IDataReader = c.ExecuteReader()
                    Return Fill(dataSet, "Table", r, 0, 0)
                End Using
            Finally
                If closed Then con.Close()
            End Try
        End Function
    End Class

End Namespace
