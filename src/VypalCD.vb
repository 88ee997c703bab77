' Builds one spoken vocabulary WAV track from a DataTable whose rows each name two MP3 recordings,
' using the native mp3player.dll to convert MP3 to WAV and to append WAV files. VytvorSoubor is
' the entry point. It wipes and recreates the scratch folder smazfdsl under the user's application
' data, puts an optional title and the start clip into segment 1.wav, and then hands the table to
' one of four builders chosen by TypWav. Each builder converts the row recordings and appends
' them, with repeats and pause clips, into numbered segment files. It then appends the end clip
' and joins the segments in order into the output file. Repeat counts and pause lengths are
' instance state read during building, and eventAktualniZvuk reports progress on a scale of twice
' the row count.
Imports System.io
Imports System.Data

Public Class VypalCD


#Region "Deklarace DLL a jejich nastaveni"
    ''' <summary>
    ''' Converts the MP3 at src into a WAV at dsc; it is only called through transformace.
    ''' </summary>
    Private Declare Function Convert Lib "mp3player.dll" Alias "ConvertMP3ToWAV" (ByVal src As String, ByVal dsc As String) As Integer
    ''' <summary>
    ''' Appends the WAV src onto dsc; it is only called through zretezitSoubory, whose callers pass
    ''' the same dsc again and again so that it grows into a segment or the final track.
    ''' </summary>
    Private Declare Function concatenate Lib "mp3player.dll" Alias "ConcatenateWAVFiles" (ByVal src As String, ByVal dsc As String) As Integer
#End Region

#Region "Deklarace promennych a eventu"
    ''' <summary>
    ''' When True, the builders write the finished track to the root of drive disk, named by the
    ''' first three characters of the cleaned table name; when False, they write it into the folder
    ''' m_cilovySoubor under the full cleaned name.
    ''' </summary>
    Dim formatSouboruMP3 As Boolean = False

    ''' <summary>
    ''' Target folder, set only by setCilovySoubor; while it is Nothing, VB string concatenation
    ''' treats it as empty, so folder-mode paths start with a bare backslash.
    ''' </summary>
    Private m_cilovySoubor As String
    ''' <summary>
    ''' Defaults kept by the parameterless constructor: each word once, a 1 s gap between words and
    ''' a 2 s gap after each pair, mapped to clips by the two pause lookups.
    ''' </summary>
    Private m_opakovatAng As Integer = 1
    Private m_opakovatCes As Integer = 1
    Private m_mezeraMeziSlovicky As Double = 1
    Private m_mezeraMeziDvojiciSlovicek As Double = 2

    ''' <summary>
    ''' Single drive letter taken from the first character of the application path and used as the
    ''' root for MP3-mode output.
    ''' </summary>
    Private disk As String
    Private prerusitTvorbuCD As Boolean = False
    ''' <summary>
    ''' The total is always twice the row count N: positions 1 to N are reported during the row
    ''' loop, then N plus N times j/q while the segments are joined, so the last segment reports
    ''' exactly the total.
    ''' </summary>
    Public Event eventAktualniZvuk(ByVal aktualniCislo As Integer, ByVal celkovyPocet As Integer)
#End Region

#Region "Vlastnosti"
    ''' <summary>
    ''' Read-only here, so that the target changes only through setCilovySoubor and its
    ''' existing-file check.
    ''' </summary>
    Public ReadOnly Property CilovySoubor() As String
        Get
            Return m_cilovySoubor
        End Get
    End Property

    ''' <summary>
    ''' Repeat counts feed For loops that start at 1, so 0 or a negative value makes the matching
    ''' word drop out of the track entirely.
    ''' </summary>
    Public Property OpakovatAng() As Integer
        Get
            Return m_opakovatAng
        End Get
        Set(ByVal Value As Integer)
            m_opakovatAng = Value
        End Set
    End Property

    ''' <summary>
    ''' Diky teto promenne se bude v zadanem cvicebnim slovicku vzdy opakovat uvedeny pocet slovicek
    ''' </summary>
    Public Property OpakovatCes() As Integer
        Get
            Return m_opakovatCes
        End Get
        Set(ByVal Value As Integer)
            m_opakovatCes = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as the Select Case key in VlozMezeraMeziSlovicky, so an in-between value such as 0.75
    ''' ends up as the 2 s fallback clip.
    ''' </summary>
    Public Property MezeraMeziSlovicky() As Double
        Get
            Return m_mezeraMeziSlovicky
        End Get
        Set(ByVal Value As Double)
            m_mezeraMeziSlovicky = Value
        End Set
    End Property

    ''' <summary>
    ''' Same lookup, but applied once after each word pair in VlozMezeraMeziDvojiciSlovicek.
    ''' </summary>
    Public Property MezeraMeziDvojiciSlovicek() As Double
        Get
            Return m_mezeraMeziDvojiciSlovicek
        End Get
        Set(ByVal Value As Double)
            m_mezeraMeziDvojiciSlovicek = Value
        End Set
    End Property


#End Region

#Region "Metody"
    Public Sub New()

        ' Taking one character relies on appPath beginning with a drive letter; with C the
        ' MP3-mode output becomes a path such as C:\Les.wav.
        Me.disk = ZkouseniPomalu.appPath.Substring(0, 1)

    End Sub

    ''' <summary>
    ''' Sets every building option at once; formatSouboru selects the drive-root output described at
    ''' formatSouboruMP3.
    ''' </summary>
    Public Sub New(ByVal formatSouboru As Boolean, ByVal OpakAng As Integer, ByVal OpakCes As Integer, ByVal MezeraMeziSlov As Double, ByVal MezeraMeziDvojiciSlov As Double)
        Me.m_opakovatAng = OpakAng
        Me.m_opakovatCes = OpakCes
        Me.m_mezeraMeziSlovicky = MezeraMeziSlov
        Me.m_mezeraMeziDvojiciSlovicek = MezeraMeziDvojiciSlov

        Me.formatSouboruMP3 = formatSouboru
        Me.disk = ZkouseniPomalu.appPath.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' An existing file path is refused with a message and False, and m_cilovySoubor keeps its old
    ''' value; any other path is taken, with True. File.Exists is False for a folder, so an
    ''' existing folder is accepted, and the builders use the value as a folder.
    ''' </summary>
    Public Function setCilovySoubor(ByVal soubor As String) As Boolean
        If File.Exists(soubor) Then
            MsgBox("V tomto adresáři se již nachízí soubor: " & soubor & ". To neni přípustné. Proto soubor nebude vytvořen.", MsgBoxStyle.Critical, "www.rennelor.cz")
        Else
            m_cilovySoubor = soubor
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses VB Dir, which returns the first matching name on the call with a path and the next name
    ''' on each call without arguments, ending with an empty string. The first file in lekce/000
    ''' whose name starts with the three-character adr is returned with its extension; otherwise the
    ''' sentinel "unset" is returned, which VytvorSoubor checks.
    ''' </summary>
    Private Function getTitulekCd(ByVal adr As String)
        Dim s As String
        ' Windows path APIs accept forward slashes alongside backslashes, which is why the mixed
        ' separators used throughout this class still resolve.
        Dim strFile As String = ZkouseniPomalu.appPath & "/lekce/000/"

        s = Dir(strFile)

        While s <> ""
            If s.Substring(0, 3) = adr Then
                Return s
            End If
            s = Dir()
        End While

        Return "unset"
    End Function

    ''' <summary>
    '''  Vytvoreni zacinajiciho souboru
    ''' </summary>
    Public Function VytvorSoubor(ByVal table As DataTable, ByVal adr As String, ByVal aktualniCisloLekce As Integer, ByVal celkovyPocetLekci As Integer, ByVal TypWav As TypWav) As String()
        ' Replaced by the builder's result; for a TypWav value outside the four handled cases it
        ' is returned with all three entries Nothing.
        Dim vysledky(2) As String 'Plna cesta k souboru, plna cesta k prekonvertovanemu (prepsanemu) zipovanemu souboru

        'Overeni existence adresare 'smazfdsl'
        overeniExistenceAdresare(adr)

        ' The scratch folder was just reset, so 1.wav starts empty. The title and start clip go in
        ' first, and the builder's first row (i = 0, and 0 Mod pocet10 = 0) also targets segment
        ' 1, so the row audio follows them.
        Dim titulekCd As String = getTitulekCd(adr)
        'Pokud existuje titulek, tak nejprve zretezeni tohoto titulku
        'Pokud neexistuje, tak nic neudelam k souboru.
        If Not titulekCd = "unset" Then
            'vlozeni urovne cvicneho slovicka
            zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/" & titulekCd, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & 1 & ".wav")
            'Vlozeni zacinajiciho souboru
            zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/zacatek.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & 1 & ".wav")
        End If

        Select Case TypWav
            Case TypWav.CeskoAnglicky
                vysledky = Me.CeskoAnglicky(table, adr)
            Case TypWav.AnglickoCesko
                vysledky = Me.AnglickoCesky(table, adr)
            Case TypWav.CeskoAnglickyCesko
                vysledky = Me.CeskoAnglickoCesko(table, adr)
            Case TypWav.test
                vysledky = Me.test(table, adr)
        End Select
        Return vysledky
    End Function

    ''' <summary>
    ''' Per row: Item(0) is played m_opakovatCes times, each followed by a word gap, then Item(1) is
    ''' played m_opakovatAng times with word gaps only between repeats, then comes a pair gap. With
    ''' OpakCes 2 and OpakAng 3, a row becomes A gap A gap B gap B gap B pairgap.
    ''' </summary>
    Private Function CeskoAnglicky(ByVal table As DataTable, ByVal adr As String) As String()
        Dim vysledky(2) As String 'Plna cesta k souboru, plna cesta k prekonvertovanemu (prepsanemu) zipovanemu souboru

        'Prirazovani cisel jednotlivym urovnem slovicek ( 0/10 * table.rows.count ) <- stejne jako ta q v prubehu cyklu
        Dim pocet10 As Integer = table.Rows.Count \ 10
        ' pocet10 is the number of rows that share one segment. Integer division gives 0 below 10
        ' rows, which would make the Mod below divide by zero, so it is raised to 1. For example,
        ' 25 rows give pocet10 = 2, q steps at i = 0, 2, …, 24 and ends at 13; 7 rows give 7
        ' segments.
        If pocet10 = 0 Then pocet10 = 1

        'Konverze a slepeni souboru
        Dim q As Integer = 0
        ' Rows are walked in table order, which is the order the words appear on the track.
        For i As Integer = 0 To table.Rows.Count - 1

            ' q becomes 1 on the first row, so segment numbers start at 1, matching the join loop
            ' 1 To q below.
            If i Mod pocet10 = 0 Then
                q = q + 1
            End If
            ' Both recordings of the row are converted into smazfdsl\adr, the folder
            ' overeniExistenceAdresare created, and each WAV keeps the base name stored in the
            ' table.
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(0) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav")
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(1) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav")

            For j As Integer = 1 To m_opakovatCes
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                Me.VlozMezeraMeziSlovicky(q)
            Next

            For j As Integer = 1 To m_opakovatAng
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                ' The last repeat gets no word gap, so the pair gap alone separates this row from
                ' the next one.
                If Not j = m_opakovatAng Then
                    VlozMezeraMeziSlovicky(q)
                End If
            Next

            ' The pair gap closes every row, the last one included, before the end clip is
            ' appended to the final segment.
            VlozMezeraMeziDvojiciSlovicek(q)


            'Prirazovani cisel jednotlivym urovnem slovicek
            RaiseEvent eventAktualniZvuk(i + 1, table.Rows.Count * 2)

        Next i

        'Vlozeni zaverecneho souboru
        zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/konec.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")

        'Vytvoreni vystupniho teziste
        Dim cestaVysledneho As String
        ' The output name is the table name with ?, /, \ and the double quote replaced by spaces,
        ' so it stays a single file name inside the target folder.
        cestaVysledneho = table.TableName

        cestaVysledneho = cestaVysledneho.Replace("?", " ")
        cestaVysledneho = cestaVysledneho.Replace("/", " ")
        cestaVysledneho = cestaVysledneho.Replace("\", " ")
        cestaVysledneho = cestaVysledneho.Replace("""", " ")

        ' MP3 mode writes to disk:\ plus the first three characters of the cleaned name; for
        ' example, table "Les 1" on drive C gives C:\Les.wav.
        If formatSouboruMP3 Then
            ' Segments are appended onto the output, so an existing file is removed first; its
            ' attributes are reset beforehand so a read-only file can still be deleted.
            If File.Exists(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav") Then
                IO.File.SetAttributes(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
            End If

            ' Segments are joined in number order. For progress with N = 25 and q = 13, j = 1
            ' gives 25 + 25/13 = 26.92, which becomes 27 when passed as the Integer argument, and
            ' j = 13 gives 50.
            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                ' Both slots are rewritten with the same values on each pass; with zero rows q
                ' stays 0, the loop never runs and both slots remain Nothing.
                vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
                vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
            Next
        Else
            ' Folder mode uses the full cleaned name inside m_cilovySoubor, with the same
            ' delete-first rule.
            If File.Exists(m_cilovySoubor & "\" & cestaVysledneho & ".wav") Then
                IO.File.SetAttributes(m_cilovySoubor & "\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(m_cilovySoubor & "\" & cestaVysledneho & ".wav")
            End If

            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", m_cilovySoubor & "\" & cestaVysledneho & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
                vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
            Next
        End If

        Return vysledky
    End Function

    ''' <summary>
    ''' Segmenting works as in CeskoAnglicky, but Item(0) is repeated m_opakovatAng times with a gap
    ''' after each, and Item(1) m_opakovatCes times with gaps only between repeats; the column order
    ''' stays the same and only the counts swap. Only this builder wraps the final join in Try, so a
    ''' failure writes the result into application data\vysledek instead.
    ''' </summary>
    Private Function AnglickoCesky(ByVal table As DataTable, ByVal adr As String) As String()
        Dim vysledky(2) As String 'Plna cesta k souboru, plna cesta k prekonvertovanemu (prepsanemu) zipovanemu souboru

        'Prirazovani cisel jednotlivym urovnem slovicek ( 0/10 * table.rows.count ) <- stejne jako ta q v prubehu cyklu
        Dim pocet10 As Integer = table.Rows.Count \ 10
        If pocet10 = 0 Then pocet10 = 1

        'Konverze a slepeni souboru
        Dim q As Integer = 0
        For i As Integer = 0 To table.Rows.Count - 1

            If i Mod pocet10 = 0 Then
                q = q + 1
            End If
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(0) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav")
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(1) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav")

            For j As Integer = 1 To m_opakovatAng
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                Me.VlozMezeraMeziSlovicky(q)
            Next

            For j As Integer = 1 To m_opakovatCes
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                If Not j = m_opakovatCes Then
                    VlozMezeraMeziSlovicky(q)
                End If
            Next

            VlozMezeraMeziDvojiciSlovicek(q)


            'Prirazovani cisel jednotlivym urovnem slovicek
            RaiseEvent eventAktualniZvuk(i + 1, table.Rows.Count * 2)
        Next i
        'Vlozeni zaverecneho souboru
        zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/konec.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")

        'Vytvoreni vystupniho teziste
        Dim cestaVysledneho As String
        cestaVysledneho = table.TableName

        cestaVysledneho = cestaVysledneho.Replace("?", " ")
        cestaVysledneho = cestaVysledneho.Replace("/", " ")
        cestaVysledneho = cestaVysledneho.Replace("\", " ")
        cestaVysledneho = cestaVysledneho.Replace("""", " ")


        If formatSouboruMP3 Then
            ' If any step of the drive-root join throws, the Catch redoes the whole join from
            ' segment 1 into a fresh vysledek file, so the progress event runs through its second
            ' half again.
            Try
                If File.Exists(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav") Then
                    IO.File.SetAttributes(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav", IO.FileAttributes.Normal)
                    IO.File.Delete(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
                End If

                For j As Integer = 1 To q
                    'Vytvoreni samotneho souboru - zretezeni
                    zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
                    RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                Next

                ' Slots are set once, after every segment has been appended.
                vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
                vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
            Catch ex As Exception
                ' The fallback folder is created on demand, and a previous file of the same name
                ' is removed for the same append reason as the main target.
                If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek") Then Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek")
                If File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav") Then
                    IO.File.SetAttributes(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                    IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav")
                End If

                For j As Integer = 1 To q
                    'Vytvoreni samotneho souboru - zretezeni
                    zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav")
                    RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                Next
                ' Unlike the success path, this failure branch leaves both slots empty.
                vysledky(0) = String.Empty
                vysledky(1) = String.Empty
                MessageBox.Show("Vysledek byl uložen do adresáře: " & My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek. Po dokončení skládání tady najdete výsledné zvukové soubory. Bohužel nejdou vytvořit soubory MP3, ale jen soubory ve formátu WAV.")
            End Try
        Else
            ' Folder-mode join with the same fallback; here the Catch still reports paths,
            ' pointing slot 1 at the vysledek file.
            Try
                If File.Exists(m_cilovySoubor & "\" & cestaVysledneho & ".wav") Then
                    IO.File.SetAttributes(m_cilovySoubor & "\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                    IO.File.Delete(m_cilovySoubor & "\" & cestaVysledneho & ".wav")
                End If
                For j As Integer = 1 To q
                    'Vytvoreni samotneho souboru - zretezeni
                    zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", m_cilovySoubor & "\" & cestaVysledneho & ".wav")
                    RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                Next
                vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
                vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
            Catch ex As Exception
                If Not Directory.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek") Then Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek")
                If File.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav") Then
                    IO.File.SetAttributes(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                    IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav")
                End If
                For j As Integer = 1 To q
                    'Vytvoreni samotneho souboru - zretezeni
                    zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho & ".wav")
                    RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
                Next
                vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
                ' Slot 1 names the fallback file without its .wav extension, like the other result
                ' paths.
                vysledky(1) = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek\" & cestaVysledneho
                MessageBox.Show("Vysledek byl uložen do adresáře: " & My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\vysledek. Po dokončení skládání tady najdete výsledné zvukové soubory.")
            End Try
        End If

        Return vysledky
    End Function

    ''' <summary>
    ''' Per row: Item(0) is played m_opakovatAng times and Item(1) m_opakovatCes times, each repeat
    ''' followed by a word gap. Then Item(0) is played again m_opakovatAng times with gaps only
    ''' between repeats, followed by a pair gap. With both counts set to 1, a row is A gap B gap A
    ''' pairgap.
    ''' </summary>
    Private Function CeskoAnglickoCesko(ByVal table As DataTable, ByVal adr As String) As String()
        Dim vysledky(2) As String 'Plna cesta k souboru, plna cesta k prekonvertovanemu (prepsanemu) zipovanemu souboru

        'Prirazovani cisel jednotlivym urovnem slovicek ( 0/10 * table.rows.count ) <- stejne jako ta q v prubehu cyklu
        Dim pocet10 As Integer = table.Rows.Count \ 10
        If pocet10 = 0 Then pocet10 = 1

        'Konverze a slepeni souboru
        Dim q As Integer = 0
        For i As Integer = 0 To table.Rows.Count - 1

            If i Mod pocet10 = 0 Then
                q = q + 1
            End If
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(0) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav")
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(1) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav")

            For j As Integer = 1 To m_opakovatAng
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                Me.VlozMezeraMeziSlovicky(q)
            Next

            For j As Integer = 1 To m_opakovatCes
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(1) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                VlozMezeraMeziSlovicky(q)
            Next

            For j As Integer = 1 To m_opakovatAng
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                If Not j = m_opakovatAng Then
                    VlozMezeraMeziSlovicky(q)
                End If
            Next

            VlozMezeraMeziDvojiciSlovicek(q)


            'Prirazovani cisel jednotlivym urovnem slovicek
            RaiseEvent eventAktualniZvuk(i + 1, table.Rows.Count * 2)

        Next i

        'Vlozeni zaverecneho souboru
        zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/konec.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")

        'Vytvoreni vystupniho teziste
        Dim cestaVysledneho As String
        cestaVysledneho = table.TableName

        cestaVysledneho = cestaVysledneho.Replace("?", " ")
        cestaVysledneho = cestaVysledneho.Replace("/", " ")
        cestaVysledneho = cestaVysledneho.Replace("\", " ")
        cestaVysledneho = cestaVysledneho.Replace("""", " ")

        ' Output naming and result slots follow the same two modes as CeskoAnglicky, without a
        ' fallback, and the slots are set once after the join.
        If formatSouboruMP3 Then
            If File.Exists(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav") Then
                IO.File.SetAttributes(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
            End If
            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
            Next
            vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
            vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
        Else
            If File.Exists(m_cilovySoubor & "\" & cestaVysledneho & ".wav") Then
                IO.File.SetAttributes(m_cilovySoubor & "\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(m_cilovySoubor & "\" & cestaVysledneho & ".wav")
            End If
            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", m_cilovySoubor & "\" & cestaVysledneho & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
            Next
            vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
            vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
        End If
        Return vysledky
    End Function

    ''' <summary>
    ''' Builds a track from Item(0) only. It is converted and repeated m_opakovatAng times, with the
    ''' 1 s clip between repeats whatever MezeraMeziSlovicky holds, then the pair gap. With OpakAng
    ''' 3, a row is A pauza1 A pauza1 A pairgap, and Item(1) is never converted.
    ''' </summary>
    Private Function test(ByVal table As DataTable, ByVal adr As String) As String()
        Dim vysledky(2) As String 'Plna cesta k souboru, plna cesta k prekonvertovanemu (prepsanemu) zipovanemu souboru

        'Prirazovani cisel jednotlivym urovnem slovicek ( 0/10 * table.rows.count ) <- stejne jako ta q v prubehu cyklu
        Dim pocet10 As Integer = table.Rows.Count \ 10
        If pocet10 = 0 Then pocet10 = 1

        'Konverze a slepeni souboru
        Dim q As Integer = 0
        ' Saved so the forced 1 s word gap can be undone after each repeat.
        Dim mezeraNastavena As Double = m_mezeraMeziSlovicky
        For i As Integer = 0 To table.Rows.Count - 1

            If i Mod pocet10 = 0 Then
                q = q + 1
            End If
            Me.transformace(ZkouseniPomalu.appPath & "/lekce/" & adr & "\" & table.Rows(i).Item(0) & ".mp3", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav")

            For j As Integer = 1 To m_opakovatAng
                Me.zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr & "\" & table.Rows(i).Item(0) & ".wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")
                If Not j = m_opakovatAng Then
                    ' VlozMezeraMeziSlovicky reads the field rather than a parameter, so the field
                    ' itself is set to 1 to make it pick pauza1.wav.
                    m_mezeraMeziSlovicky = 1
                    VlozMezeraMeziSlovicky(q)
                End If
                ' The configured value is put back after each repeat, so MezeraMeziSlovicky and
                ' later builds on this instance keep it.
                m_mezeraMeziSlovicky = mezeraNastavena
            Next
            VlozMezeraMeziDvojiciSlovicek(q)


            'Prirazovani cisel jednotlivym urovnem slovicek
            RaiseEvent eventAktualniZvuk(i + 1, table.Rows.Count * 2)
        Next i

        'Vlozeni zaverecneho souboru
        zretezitSoubory(ZkouseniPomalu.appPath & "/lekce/000/konec.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & q & ".wav")

        'Vytvoreni vystupniho teziste
        Dim cestaVysledneho As String
        cestaVysledneho = table.TableName

        cestaVysledneho = cestaVysledneho.Replace("?", " ")
        cestaVysledneho = cestaVysledneho.Replace("/", " ")
        cestaVysledneho = cestaVysledneho.Replace("\", " ")
        cestaVysledneho = cestaVysledneho.Replace("""", " ")

        ' Output handling is the same as in CeskoAnglickoCesko.
        If formatSouboruMP3 Then
            If File.Exists(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav") Then
                IO.File.SetAttributes(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
            End If

            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", disk & ":\" & cestaVysledneho.Substring(0, 3) & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
            Next

            vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
            vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
        Else
            If File.Exists(m_cilovySoubor & "\" & cestaVysledneho & ".wav") Then
                IO.File.SetAttributes(m_cilovySoubor & "\" & cestaVysledneho & ".wav", IO.FileAttributes.Normal)
                IO.File.Delete(m_cilovySoubor & "\" & cestaVysledneho & ".wav")
            End If

            For j As Integer = 1 To q
                'Vytvoreni samotneho souboru - zretezeni
                zretezitSoubory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & j & ".wav", m_cilovySoubor & "\" & cestaVysledneho & ".wav")
                RaiseEvent eventAktualniZvuk(table.Rows.Count + table.Rows.Count * (j / q), table.Rows.Count * 2)
            Next

            vysledky(0) = disk & ":\" & cestaVysledneho.Substring(0, 3)
            vysledky(1) = m_cilovySoubor & "\" & cestaVysledneho
        End If

        Return vysledky
    End Function

    'Overeni existence slozky smazfdsl, vytvoreni noveho adresare
    Private Sub overeniExistenceAdresare(ByVal adr As String)
        'Overeni existence adresare 'smazfdsl'
        If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\") Then
            'Mazani a zalozeni vychozich adresaru
            Directory.Delete(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\", True)
            ' The recursive delete removes the old segments, the converted words and every other
            ' adr folder from the previous build, because segments are only ever appended to.
            ' CreateDirectory also recreates smazfdsl itself on its way to the adr subfolder.
            Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr)
        Else
            'Zalozeni adresaru
            Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & adr)
        End If
    End Sub

    ''' <summary>
    ''' Sloucit dva soubory
    ''' </summary>
    ''' <param name="srcFile">Zretezovana cast</param>
    ''' <param name="dscFile">Hlava/Zaclad</param>
    Private Function zretezitSoubory(ByVal srcFile As String, ByVal dscFile As String) As Integer
        ' The target's attributes are reset before the DLL writes so that a read-only target does
        ' not block the append; when the target does not exist yet, as for the first piece of a
        ' segment, nothing is reset.
        If File.Exists(dscFile) Then
            IO.File.SetAttributes(dscFile, IO.FileAttributes.Normal)
        End If

        ' The DLL's integer code is returned unchanged.
        Dim vysledek As Integer = concatenate(srcFile, dscFile)

        ' The source is reset too, which also lets the recursive delete in
        ' overeniExistenceAdresare remove converted words on the next build.
        If File.Exists(srcFile) Then
            IO.File.SetAttributes(srcFile, IO.FileAttributes.Normal)
        End If
        Return vysledek
    End Function

    Private Function transformace(ByVal srcFile As String, ByVal dscFile As String) As Integer
        ' Converts the file, then resets the attributes of the new WAV before it gets appended
        ' anywhere.
        Dim vysledek As Integer = Convert(srcFile, dscFile)

        If File.Exists(dscFile) Then
            IO.File.SetAttributes(dscFile, IO.FileAttributes.Normal)
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Picks the pause clip for MezeraMeziSlovicky and appends it to segment temp. On this Double,
    ''' 0 To 0.5 matches the whole range, while the other cases match exact values only. So 0.3
    ''' gives pauza05, 1.5 gives pauza15, and 0.75, 6 or a negative value fall to Case Else and the
    ''' 2 s clip.
    ''' </summary>
    Private Function VlozMezeraMeziSlovicky(ByVal temp As Integer)
        Select Case m_mezeraMeziSlovicky
            Case 0 To 0.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza05.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 1
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza1.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 1.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza15.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 2
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza2.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 2.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza25.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 3
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza3.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 3.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza35.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 4
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza4.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 4.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza45.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza5.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case Else
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza2.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
        End Select

    End Function

    ''' <summary>
    ''' Same table for the pause after each pair, keyed on MezeraMeziDvojiciSlovicek; the default of
    ''' 2 selects pauza2.
    ''' </summary>
    Private Function VlozMezeraMeziDvojiciSlovicek(ByVal temp As Integer) As Integer
        Select Case m_mezeraMeziDvojiciSlovicek
            Case 0 To 0.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza05.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 1
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza1.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 1.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza15.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 2
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza2.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 2.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza25.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 3
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza3.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 3.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza35.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 4
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza4.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 4.5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza45.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case 5
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza5.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
            Case Else
                Return zretezitSoubory(ZkouseniPomalu.appPath & "\mez\pauza2.wav", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\smazfdsl\" & temp & ".wav")
        End Select
    End Function
#End Region
End Class
