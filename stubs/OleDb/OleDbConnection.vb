' Stand-in for System.Data.OleDb.OleDbConnection (Jet, slovnik.mdb): Mono has no OleDb, so the
' work goes to SQLite through Mono.Data.Sqlite. From a Jet connection string only Data Source is
' taken (backslashes turned into slashes); Provider, password and Mode are ignored.
' A missing file or one that is not an SQLite database fails in Open with OleDbException.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _sqlite As SqliteConnection
        ' Commands whose readers were handed out: their statements must be finalized before the
        ' file can be closed, so Close disposes them.
        Private ReadOnly _prikazy As New System.Collections.Generic.List(Of SqliteCommand)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        ''' <summary>The Data Source part of the Jet connection string, as a path.</summary>
        Public Overrides ReadOnly Property DataSource() As String
            Get
                For Each polozka As String In _connectionString.Split(";"c)
                    Dim i As Integer = polozka.IndexOf("="c)
                    If i > 0 AndAlso String.Equals(polozka.Substring(0, i).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return polozka.Substring(i + 1).Trim().Replace("\", "/")
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If _sqlite Is Nothing Then Return ConnectionState.Closed
                Return _sqlite.State
            End Get
        End Property

        ''' <summary>The open SQLite connection the commands run on.</summary>
        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
                Return _sqlite
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Try
                Dim b As New SqliteConnectionStringBuilder()
                b.DataSource = DataSource
                b.FailIfMissing = True
                _sqlite = New SqliteConnection(b.ToString())
                _sqlite.Open()
                ' SQLite reads the file only at the first statement: a file that is no database fails here.
                Using c As New SqliteCommand("SELECT count(*) FROM sqlite_master", _sqlite)
                    c.ExecuteScalar()
                End Using
            Catch ex As Exception
                Close()
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Friend Sub PridejPrikaz(ByVal prikaz As SqliteCommand)
            _prikazy.Add(prikaz)
        End Sub

        Public Overrides Sub Close()
            For Each prikaz As SqliteCommand In _prikazy
                prikaz.Dispose()
            Next
            _prikazy.Clear()
            If _sqlite IsNot Nothing Then
                _sqlite.Dispose()
                _sqlite = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

End Namespace
