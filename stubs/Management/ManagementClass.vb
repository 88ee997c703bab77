' Stand-in for System.Management (WMI), which Mono does not implement.
' Only what the program calls: New ManagementClass("Win32_LogicalDisk").GetInstances() gives one
' ManagementObject per mounted drive, read as obj("deviceid") (first character of its root + ":")
' and obj("FreeSpace") (free bytes of that drive, from System.IO.DriveInfo).
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementClass
        Private ReadOnly trida As String

        Public Sub New(ByVal path As String)
            trida = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim vysledek As New ManagementObjectCollection
            If trida <> "Win32_LogicalDisk" Then Return vysledek
            For Each disk As DriveInfo In DriveInfo.GetDrives()
                If disk.IsReady Then
                    Dim obj As New ManagementObject
                    obj.Vlastnosti("deviceid") = disk.RootDirectory.FullName.Substring(0, 1) & ":"
                    obj.Vlastnosti("FreeSpace") = CULng(disk.AvailableFreeSpace)
                    vysledek.Add(obj)
                End If
            Next
            Return vysledek
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend ReadOnly Vlastnosti As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Vlastnosti(propertyName)
            End Get
        End Property
    End Class

End Namespace
