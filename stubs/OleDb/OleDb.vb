' Stand-in for System.Data.OleDb with the Access (Jet/ACE) provider: the OleDb classes the add-in
' uses, handing every query on to SQLite through Mono.Data.Sqlite. "data source=" is the file,
' "mode=read" opens it read-only; provider and password mean nothing here.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As Global.Mono.Data.Sqlite.SqliteConnection
        Private ReadOnly path As String

        Shared Sub New()
            Global.Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(OleDbLike))
        End Sub

        Public Sub New(connectionString As String)
            Dim b As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim v As Object = Nothing
            If b.TryGetValue("data source", v) Then path = CStr(v).Trim().Replace("\", "/")
            Dim ro = b.TryGetValue("mode", v) AndAlso CStr(v).Trim().ToLowerInvariant() = "read"
            Inner = New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & If(ro, ";Read Only=True", ""))
        End Sub

        Public Sub Open()
            ' Jet fails on a missing file; SQLite would create an empty one.
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.", path)
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Collections.Generic.List(Of Object)

        ' OleDb binds by position; the name is not used.
        Public Sub AddWithValue(name As String, value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Access SQL the add-in writes, as SQLite reads it: "?" → @p1.., "DELETE * FROM" → "DELETE FROM",
        ' the column name TO → [TO]; quoted text stays as it is.
        Friend Function ToSqlite() As Global.Mono.Data.Sqlite.SqliteCommand
            Dim n = 0
            Dim sql = Text.RegularExpressions.Regex.Replace(CommandText, "'[^']*'|\?|\bTO\b|^\s*delete\s+\*",
                Function(m)
                    Dim s = m.Value.ToLowerInvariant()
                    If s = "?" Then n += 1 : Return "@p" & n
                    If s = "to" Then Return "[TO]"
                    If s.EndsWith("*") Then Return "DELETE"
                    Return m.Value
                End Function, Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim k = Connection.Inner.CreateCommand()
            k.CommandText = sql
            For i = 0 To Parameters.Values.Count - 1
                k.Parameters.AddWithValue("@p" & (i + 1), AsDate(Parameters.Values(i)))
            Next
            Return k
        End Function

        ' A date written as text (Access turns it into a date) is stored as a date, so DATETIME columns read back.
        Private Shared Function AsDate(v As Object) As Object
            Dim d As Date
            If TypeOf v Is String AndAlso Text.RegularExpressions.Regex.IsMatch(v, "^\d{1,2}[./]\d{1,2}[./]\d{4}( \d{1,2}:\d\d(:\d\d)?)?$") AndAlso
                (Date.TryParse(v, d) OrElse Date.TryParse(v, New Globalization.CultureInfo("ru-RU"), Globalization.DateTimeStyles.None, d)) Then Return d
            Return v
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using k = ToSqlite()
                Return k.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly r As Global.Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(reader As Global.Mono.Data.Sqlite.SqliteDataReader)
            r = reader
        End Sub

        ' A reader read to its end is closed, so an unclosed one holds no lock on the file.
        Public Function Read() As Boolean
            If r.IsClosed Then Return False
            If r.Read() Then Return True
            r.Close()
            Return False
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return r(name)
            End Get
        End Property

        Public Sub Close()
            r.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(dataTable As DataTable) As Integer
            Using a As New Global.Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.ToSqlite())
                Return a.Fill(dataTable)
            End Using
        End Function

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using a As New Global.Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.ToSqlite())
                Return a.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

    ' The add-in only creates builders; it never calls Update, so nothing is built.
    Public Class OleDbCommandBuilder
        Public Sub New(adapter As OleDbDataAdapter)
        End Sub
    End Class

    ' LIKE as Access compares: case-insensitive for every alphabet (SQLite's own only for Latin).
    <Global.Mono.Data.Sqlite.SqliteFunction(Name:="like", Arguments:=2, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class OleDbLike
        Inherits Global.Mono.Data.Sqlite.SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Dim p = "^" & Text.RegularExpressions.Regex.Escape(CStr(args(0))).Replace("%", ".*").Replace("_", ".") & "$"
            Return Text.RegularExpressions.Regex.IsMatch(CStr(args(1)), p, Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
        End Function
    End Class
End Namespace
