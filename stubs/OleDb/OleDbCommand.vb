' Stand-in for System.Data.OleDb.OleDbCommand (Jet): runs its text on SQLite through
' Mono.Data.Sqlite. The parameters go to the "?" marks by position, as in OleDb: they are handed
' over unnamed in their order, their names are ignored. Every SQLite error becomes OleDbException.
' The program's SQL runs on SQLite as written (SQLite 3.23+ knows true/false), so nothing is translated.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Runs its text on the connection's SQLite connection, passing the parameter values on in
    ''' order and turning SQLite errors into OleDbException; a command behind a reader is handed to
    ''' the connection, which disposes it on Close.
    ''' </summary>
    Public Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        ''' <summary>
        ''' Always reads Text and ignores what is set, unlike OleDb, which also takes
        ''' StoredProcedure and TableDirect.
        ''' </summary>
        Public Overrides Property CommandType() As CommandType
            Get
                Return CommandType.Text
            End Get
            Set(ByVal value As CommandType)
            End Set
        End Property

        Public Shadows Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' No transaction is kept in this stub; the real command stores the one set.
        ''' </summary>
        Protected Overrides Property DbTransaction() As DbTransaction
            Get
                Return Nothing
            End Get
            Set(ByVal value As DbTransaction)
            End Set
        End Property

        Public Overrides Property DesignTimeVisible() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        ''' <summary>An SQLite command with this text and the parameter values, unnamed, in order.</summary>
        Private Function PrikazSqlite() As SqliteCommand
            If _connection Is Nothing Then Throw New InvalidOperationException("The command has no connection.")
            Dim prikaz As New SqliteCommand(CommandText, _connection.Sqlite)
            prikaz.CommandTimeout = CommandTimeout
            For Each p As OleDbParameter In _parameters
                Dim hodnota As New SqliteParameter()
                hodnota.Value = p.Value
                prikaz.Parameters.Add(hodnota)
            Next
            Return prikaz
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Try
                Dim prikaz As SqliteCommand = PrikazSqlite()
                _connection.PridejPrikaz(prikaz)
                Return prikaz.ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using prikaz As SqliteCommand = PrikazSqlite()
                    Return prikaz.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using prikaz As SqliteCommand = PrikazSqlite()
                    Return prikaz.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function
    End Class

End Namespace
