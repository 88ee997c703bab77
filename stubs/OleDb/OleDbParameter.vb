' Stand-in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection (Jet): the values of
' the "?" marks, in order. Names and OleDbType are kept but not used; SourceColumn, SourceVersion and
' SourceColumnNullMapping let DbDataAdapter.Update fill the values from each row.
Imports System.Collections.Generic
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public Class OleDbParameter
        Inherits DbParameter

        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Value As Object
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        ''' <summary>
        ''' DbType and OleDbType are separate fields here. In the real class they stay in step, so
        ''' setting one changes the other, and an unset type is inferred from Value.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Property OleDbType As OleDbType = OleDbType.VarWChar

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            Me.ParameterName = name
            Me.OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            Me.New(name, dataType, size)
            Me.SourceColumn = srcColumn
        End Sub

        ' The form the designer of Visual Studio .NET 2003 writes.
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            ' The precision and scale arguments are dropped here. The real class keeps them in its
            ' Precision and Scale properties.
            Me.New(parameterName, dbType, size, srcColumn)
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.SourceVersion = srcVersion
            Me.Value = value
        End Sub

        ' The form the designer of Visual Studio 2005 and later writes.
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal sourceColumnNullMapping As Boolean, ByVal value As Object)
            Me.New(parameterName, dbType, size, direction, False, precision, scale, sourceColumn, sourceVersion, value)
            Me.SourceColumnNullMapping = sourceColumnNullMapping
        End Sub

        Public Overrides Sub ResetDbType()
            ' The real ResetDbType goes back to the type inferred from Value. This one always sets
            ' Object.
            Me.DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Nothing, or a parameter already held by another collection, is simply added here.
            ' The real collection throws for both.
            _list.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size, sourceColumn))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _list.Add(DirectCast(value, OleDbParameter))
            Return _list.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each p As OleDbParameter In values
                _list.Add(p)
            Next
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
            Set(ByVal value As OleDbParameter)
                _list(index) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function

        Public Overrides Sub Clear()
            _list.Clear()
        End Sub

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _list.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _list.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _list.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _list.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _list(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            ' For a name that is not in the collection, IndexOf gives -1, so this throws
            ' ArgumentOutOfRangeException from the list. The real collection throws
            ' IndexOutOfRangeException.
            Return _list(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _list(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _list(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(_list, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return DirectCast(_list, ICollection).SyncRoot
            End Get
        End Property
    End Class

End Namespace
