' Stand-in for System.Data.OleDb (OleDbConnection, OleDbCommand, OleDbDataAdapter), which Mono does
' not implement and whose Jet engine is not here. It holds only the members that frmGrouper calls and
' hands each statement, as written, to SQLite through Mono.Data.Sqlite: the Data Source of the
' connection string is opened as a SQLite database file.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Database As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim parts As New Global.System.Data.Common.DbConnectionStringBuilder()
            parts.ConnectionString = connectionString
            Dim target As New SqliteConnectionStringBuilder()
            ' The path is written for Windows: a backslash separates folders. As with Jet, a missing
            ' file is an error, not a new database.
            target.DataSource = CStr(parts("Data Source")).Replace("\"c, Global.System.IO.Path.DirectorySeparatorChar)
            target.FailIfMissing = True
            Database = New SqliteConnection(target.ConnectionString)
        End Sub

        Public Sub Open()
            Database.Open()
        End Sub

        Public Sub Close()
            Database.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Statement As New SqliteCommand()
        Private theConnection As OleDbConnection

        Public Property CommandText() As String
            Get
                Return Statement.CommandText
            End Get
            Set(ByVal value As String)
                Statement.CommandText = value
            End Set
        End Property

        Public Property Connection() As OleDbConnection
            Get
                Return theConnection
            End Get
            Set(ByVal value As OleDbConnection)
                theConnection = value
                Statement.Connection = value.Database
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Statement.ExecuteNonQuery()
        End Function

        Public Sub Dispose()
            Statement.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Adapter As New SqliteDataAdapter()

        Public WriteOnly Property SelectCommand() As OleDbCommand
            Set(ByVal value As OleDbCommand)
                Adapter.SelectCommand = value.Statement
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Adapter.Fill(dataSet, srcTable)
        End Function

        Public Sub Dispose()
            Adapter.Dispose()
        End Sub
    End Class
End Namespace
