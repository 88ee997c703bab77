' Stand-in for System.Data.OleDb.OleDbException (Jet): what the OleDb stand-ins throw for every
' SQLite error (the SqliteException is kept as InnerException).
Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits System.Runtime.InteropServices.ExternalException

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
