' Stand-in for ChilkatZip2Lib, the COM zip component (interface ChilkatZip2, class
' ChilkatZip2Class): only the members the program calls, the zip work done by
' System.IO.Compression. No purchased unlock code exists for it, so UnlockComponent gives what the
' component gives without a purchase: a 30-day trial from its first unlock on this machine, the
' date kept in HKLM SOFTWARE\ChilkatZip2, value FirstUnlock (yyyy-MM-dd).
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Win32

Public Interface ChilkatZip2
    Function UnlockComponent(ByVal unlockCode As String) As Boolean
    Function OpenZip(ByVal zipPath As String) As Boolean
    Function Unzip(ByVal dirPath As String) As Integer
    Function NewZip(ByVal zipPath As String) As Boolean
    Property AppendFromDir() As String
    Function AppendFiles(ByVal filePattern As String, ByVal recurse As Integer) As Boolean
    Function WriteZip() As Boolean
    Function WriteZipAndClose() As Boolean
    ReadOnly Property LastErrorText() As String
End Interface

Public Class ChilkatZip2Class
    Implements ChilkatZip2

    Private odemceno As Boolean
    Private chyba As String = ""
    Private zdrojovyAdresar As String = ""
    Private cestaZip As String
    ' Entry name (forward slashes, relative to AppendFromDir) and the file it is read from;
    ' Nothing for a folder entry.
    Private ReadOnly polozky As New List(Of KeyValuePair(Of String, String))

    ''' <summary>
    ''' Any code starts or continues the trial; it refuses once 30 days have passed since the first
    ''' unlock on this machine.
    ''' </summary>
    Public Function UnlockComponent(ByVal unlockCode As String) As Boolean Implements ChilkatZip2.UnlockComponent
        Dim regKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\ChilkatZip2")
        Dim prvni As String = CStr(regKey.GetValue("FirstUnlock", ""))
        If prvni = "" Then
            prvni = Date.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            regKey.SetValue("FirstUnlock", prvni)
        End If
        regKey.Close()
        Dim od As Date
        odemceno = Date.TryParseExact(prvni, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, od) AndAlso Date.Today < od.AddDays(30)
        chyba = If(odemceno, "", "UnlockComponent: the 30-day trial that began on " & prvni & " has expired. A purchased unlock code is required.")
        Return odemceno
    End Function

    Public Function OpenZip(ByVal zipPath As String) As Boolean Implements ChilkatZip2.OpenZip
        If Not zamceno("OpenZip") Then
            Try
                ZipFile.OpenRead(cesta(zipPath)).Dispose()
                cestaZip = cesta(zipPath)
                Return True
            Catch ex As Exception
                chyba = "OpenZip: " & zipPath & ": " & ex.Message
            End Try
        End If
        cestaZip = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Extracts the opened zip into dirPath, overwriting files; returns the number of files, or -1.
    ''' </summary>
    Public Function Unzip(ByVal dirPath As String) As Integer Implements ChilkatZip2.Unzip
        If zamceno("Unzip") Then Return -1
        If cestaZip Is Nothing Then
            chyba = "Unzip: no zip is open."
            Return -1
        End If
        Try
            Dim pocet As Integer = 0
            Using zip As ZipArchive = ZipFile.OpenRead(cestaZip)
                For Each polozka As ZipArchiveEntry In zip.Entries
                    Dim cil As String = Path.Combine(cesta(dirPath), cesta(polozka.FullName))
                    If polozka.FullName.EndsWith("/") Then
                        Directory.CreateDirectory(cil)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(cil))
                        polozka.ExtractToFile(cil, True)
                        pocet += 1
                    End If
                Next
            End Using
            Return pocet
        Catch ex As Exception
            chyba = "Unzip: " & ex.Message
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Starts a new, empty zip to be written to zipPath by WriteZip.
    ''' </summary>
    Public Function NewZip(ByVal zipPath As String) As Boolean Implements ChilkatZip2.NewZip
        If zamceno("NewZip") Then Return False
        cestaZip = cesta(zipPath)
        polozky.Clear()
        Return True
    End Function

    Public Property AppendFromDir() As String Implements ChilkatZip2.AppendFromDir
        Get
            Return zdrojovyAdresar
        End Get
        Set(ByVal value As String)
            zdrojovyAdresar = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the files (and folders) matching filePattern, taken relative to AppendFromDir, and with
    ''' a non-zero recurse those in its subfolders too. Entries are named relative to AppendFromDir.
    ''' Nothing is read until WriteZip.
    ''' </summary>
    Public Function AppendFiles(ByVal filePattern As String, ByVal recurse As Integer) As Boolean Implements ChilkatZip2.AppendFiles
        If zamceno("AppendFiles") Then Return False
        Dim zaklad As String = Path.GetFullPath(cesta(zdrojovyAdresar)).TrimEnd("/"c)
        Dim vzor As String = cesta(filePattern).TrimStart("/"c)
        Dim adresar As String = Path.Combine(zaklad, Path.GetDirectoryName(vzor))
        If Not Directory.Exists(adresar) Then
            chyba = "AppendFiles: directory not found: " & adresar
            Return False
        End If
        Dim volba As SearchOption = If(recurse <> 0, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
        For Each slozka As String In Directory.GetDirectories(adresar, Path.GetFileName(vzor), volba)
            polozky.Add(New KeyValuePair(Of String, String)(slozka.Substring(zaklad.Length + 1) & "/", Nothing))
        Next
        For Each soubor As String In Directory.GetFiles(adresar, Path.GetFileName(vzor), volba)
            polozky.Add(New KeyValuePair(Of String, String)(soubor.Substring(zaklad.Length + 1), soubor))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes every entry appended since NewZip to the zip file, replacing it; the zip stays open
    ''' for more entries.
    ''' </summary>
    Public Function WriteZip() As Boolean Implements ChilkatZip2.WriteZip
        If zamceno("WriteZip") Then Return False
        If cestaZip Is Nothing Then
            chyba = "WriteZip: no zip was started with NewZip."
            Return False
        End If
        Try
            Using zip As New ZipArchive(New FileStream(cestaZip, FileMode.Create), ZipArchiveMode.Create)
                For Each polozka As KeyValuePair(Of String, String) In polozky
                    If polozka.Value Is Nothing Then
                        zip.CreateEntry(polozka.Key)
                    Else
                        zip.CreateEntryFromFile(polozka.Value, polozka.Key)
                    End If
                Next
            End Using
            Return True
        Catch ex As Exception
            chyba = "WriteZip: " & ex.Message
            Return False
        End Try
    End Function

    Public Function WriteZipAndClose() As Boolean Implements ChilkatZip2.WriteZipAndClose
        Dim zapsano As Boolean = WriteZip()
        cestaZip = Nothing
        polozky.Clear()
        Return zapsano
    End Function

    Public ReadOnly Property LastErrorText() As String Implements ChilkatZip2.LastErrorText
        Get
            Return chyba
        End Get
    End Property

    ''' <summary>
    ''' True (with LastErrorText set) while the component is not unlocked.
    ''' </summary>
    Private Function zamceno(ByVal metoda As String) As Boolean
        If Not odemceno Then chyba = metoda & ": the component is not unlocked. Call UnlockComponent first."
        Return Not odemceno
    End Function

    ''' <summary>
    ''' Paths arrive with Windows backslashes; inside the zip and on this system they are "/".
    ''' </summary>
    Private Shared Function cesta(ByVal p As String) As String
        Return p.Replace("\", "/")
    End Function

End Class
