' Stand-in for the Jet database engine (Microsoft.Jet.OLEDB.4.0 reached through System.Data.OleDb), which
' Mono lacks: the cards database (BasePath, Cards.mdb) is an SQLite 3 file, and these classes hand the
' SQL that SQL.vb sends on to SQLite through Mono.Data.Sqlite. Only the members SQL.vb calls exist.
' Declared in the program's own sources, they win over the framework's classes of the same names.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Db As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Like Jet, a missing file is an error; backslashes are taken as the path separator (MONO_IOMAP).
        Public Sub Open()
            Dim b As New SqliteConnectionStringBuilder
            b.DataSource = Text.RegularExpressions.Regex.Match(ConnectionString, "Data Source='([^']*)'").Groups(1).Value.Replace("\"c, IO.Path.DirectorySeparatorChar)
            b.FailIfMissing = True
            Db = New SqliteConnection(b.ToString)
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ' Values for the positional ? placeholders, in order; their names are ignored, as OleDb does.
    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Friend Function ToSqlite() As SqliteCommand
            ' Jet's STRING column type is text; SQLite would give that name numeric affinity.
            Dim sql As String = CommandText
            If sql.TrimStart.ToUpper.StartsWith("ALTER TABLE") Then sql = Text.RegularExpressions.Regex.Replace(sql, "\bSTRING\b", "TEXT", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim c As New SqliteCommand(sql, Connection.Db)
            For Each v As Object In Parameters
                c.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return c
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As New OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand.CommandText = selectCommandText
            SelectCommand.Connection = selectConnection
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using c As SqliteCommand = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                Return a.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
