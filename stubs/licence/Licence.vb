' Stand-in for licence.dll, the maker's licence library: class Licence (registration through the
' licence server and the trial count of program starts). The licence server always refuses, so no
' user is ever registered; the trial of 15 starts stays in force.
Imports Microsoft.Win32

Public Class Licence

    Friend ReadOnly url As String

    Public Sub New(ByVal url As String, ByVal registryPath As String)
        Me.url = url
    End Sub

    ''' <summary>
    ''' The licence server refuses every registration, so the user is never registered.
    ''' </summary>
    Public Function registeringUser() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Counts this start in HKLM SOFTWARE\Bramezo under valueName, kept as a string. True while the
    ''' count after this start is at most 15, so the menu's "15 minus count" shows the starts left
    ''' and the 16th start is refused. The count is never reset.
    ''' </summary>
    Public Function verificationRun(ByVal valueName As String) As Boolean
        Dim regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Bramezo")
        Dim pocetSpusteni As Integer = CInt(regKey.GetValue(valueName, "0")) + 1
        regKey.SetValue(valueName, CStr(pocetSpusteni))
        regKey.Close()
        Return pocetSpusteni <= 15
    End Function

End Class
