' Builds one WAV audio track for a lesson from the rows of the slovicka table in DSSlovicka.
' prevodDoWav121 converts each row's zvukang and zvukces MP3 sounds to WAV in a scratch folder on
' the application's drive. It then appends them, with pause files from appPath\mez, into numbered
' chunk files, and a new chunk starts every deli rows. Chunk 1 opens with the lesson's intro sound
' and zacatek.wav, and the last chunk closes with konec.wav. The chunks are then joined in number
' order into a file under adrKdeChceUloz. Row order comes from nahodnaRadaZaznamu, which the
' method refills first, and progress labels on okzob and okkon change after each row.
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class FormCD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps must run in this order: clear the scratch folder, fix the row order, write the
    ''' intro, append each row's sounds, then join the chunks and delete the scratch folder. The
    ''' method declares no return type and sets no return value, so callers get Nothing.
    ''' </summary>
    Private Function prevodDoWav121()
        ' hlav is the first character of appPath, used as a drive letter, so the scratch folder
        ' sits on the application's drive. For example, appPath "C:\Prog" gives "C:\smazfdsl\".
        Dim hlav As String = ZkouseniPomalu.appPath.Substring(0, 1)
        'vyrob adr pro smazFDSL a odmazej vsecko od minula
        Dim cisLekce As String

        Try
            ' If the table has no rows, the exception is swallowed and cisLekce stays Nothing.
            ' VB's & treats Nothing as an empty string, so the subfolder and MP3 paths then fall
            ' back to their parent folders.
            cisLekce = DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "\"
        Catch ex As Exception

        End Try

        ' cisNovZac is the number of the chunk now being written. Chunk files are named n.wav and
        ' sit directly in the scratch root, while converted word sounds go into the cisLekce
        ' subfolder.
        Dim cisNovZac As Integer = 0

        Dim k As Integer
        Dim iRow As Integer
        Dim j As Integer
        Dim I As Integer

        'TADY JE BULA PRI PREDVYROBE DASDU CD
        ' Both branches do the same thing: the lesson subfolder is emptied by deleting and
        ' recreating it. CreateDirectory also makes the scratch root when it is missing. An
        ' existing root is deleted first, so chunks left by a run whose clean-up failed go too.
        If Directory.Exists(hlav & ":\smazfdsl\") = False Then
            If Directory.Exists(hlav & ":\smazfdsl\" & cisLekce) = True Then
                Directory.Delete(hlav & ":\smazfdsl\" & cisLekce, True)
                Directory.CreateDirectory(hlav & ":\smazfdsl\" & cisLekce)
            Else
                Directory.CreateDirectory(hlav & ":\smazfdsl\" & cisLekce)
            End If
        Else
            Directory.Delete(hlav & ":\smazfdsl\", True)
            If Directory.Exists(hlav & ":\smazfdsl\" & cisLekce) = True Then
                Directory.Delete(hlav & ":\smazfdsl\" & cisLekce, True)
                Directory.CreateDirectory(hlav & ":\smazfdsl\" & cisLekce)
            Else
                Directory.CreateDirectory(hlav & ":\smazfdsl\" & cisLekce)
            End If
        End If

        'TADY. KONEC

        For i = 1 To nahodnaRadaZaznamu.Count
            ' The For bound is read once, so removing item 1 Count times empties the collection.
            ' Its items are 1-based row numbers, read back later as Rows(n - 1).
            nahodnaRadaZaznamu.Remove(1)
        Next

        ' With RadioPostupne checked the rows keep table order 1..N. Otherwise ZamichaniZaznamu
        ' gets the row count and fills the same collection, which also drives printing and audio.
        If RadioPostupne.Checked = True Then
            For i = 1 To DSSlovicka.Tables("slovicka").Rows.Count
                nahodnaRadaZaznamu.Add(i)
            Next
        Else
            ZkouseniPomalu.ZamichaniZaznamu(DSSlovicka.Tables("slovicka").Rows.Count, nahodnaRadaZaznamu)
        End If

        Dim deli As Integer
        ' Integer division sets how many rows go into one chunk. For example, 25 rows give deli =
        ' 2, so a chunk starts at iRow 0, 2, …, 24, which makes 13 chunks. With fewer than 10 rows
        ' deli would be 0, and Mod 0 would fail, so it is set to 10 and all rows land in chunk 1.
        deli = DSSlovicka.Tables("slovicka").Rows.Count \ 10
        If deli < 1 Then
            deli = 10
        End If
        Dim vysledek As String
        'zisk vsech podadresaru, tady to samozrejme vypada takto: 
        vysledek = Dir(appPath & "\lekce\000\")
        ' Dir with a path starts listing that folder, and Dir() with no argument returns the next
        ' name, or "" when none are left. The loop stops at the first file whose first three
        ' characters equal the lesson number, for example a file 012xxx.wav for lesson "012".
        While vysledek <> ""
            If (GetAttr(appPath & "\lekce\000\" & vysledek) And _
            FileAttribute.Normal) = 0 Then
                If vysledek.Substring(0, 3) = (DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce")) Then
                    ' The lesson's intro file and then zacatek.wav are written into chunk 1 before
                    ' any word is appended, so they open the final track. If no file matches,
                    ' chunk 1 starts with the first word and zacatek.wav is left out.
                    Concatenate(appPath & "\lekce\000\" & vysledek, hlav & ":\smazfdsl\" & 1 & ".wav")
                    Concatenate(appPath & "\lekce\000\" & "zacatek.wav", hlav & ":\smazfdsl\" & 1 & ".wav")
                    Exit While
                End If

            End If

            vysledek = Dir()
        End While

        If tisknoutSlovicka = True Then
            ' The print uses the same nahodnaRadaZaznamu order as the audio loop below, so the
            ' printed list follows the track.
            tiskObsahu(DSSlovicka, nahodnaRadaZaznamu, "nazevTisku")
        End If

        Dim pocetcyklu As Integer
        Dim zvukces As String
        Dim zvukang As String

        pocetcyklu = DSSlovicka.Tables("slovicka").Rows.Count
        okzob.LabelStav.Text = "1/" & pocetcyklu

        For iRow = 0 To DSSlovicka.Tables("slovicka").Rows.Count - 1

            ' nahodnaRadaZaznamu is 1-based and holds 1-based row numbers, hence iRow + 1 to read
            ' it and - 1 to index Rows. For example, a collection holding 3, 1, 2 makes iRow 0
            ' read Rows(2).
            zvukang = DSSlovicka.Tables("slovicka").Rows(nahodnaRadaZaznamu(iRow + 1) - 1).Item("zvukang")
            zvukces = DSSlovicka.Tables("slovicka").Rows(nahodnaRadaZaznamu(iRow + 1) - 1).Item("zvukces")
            ' Each MP3 becomes a WAV in the scratch subfolder, and that WAV is the source appended
            ' by the Concatenate calls for this row.
            Convert(lekcePath & cisLekce & zvukang & ".mp3", hlav & ":\smazfdsl\" & cisLekce & zvukang & ".wav")
            Convert(lekcePath & cisLekce & zvukces & ".mp3", hlav & ":\smazfdsl\" & cisLekce & zvukces & ".wav")

            ' cisNovZac goes from 0 to 1 at row 0, so the first words continue chunk 1 after the
            ' intro. It only ever grows, so after the loop it holds the number of the last chunk.
            If iRow Mod deli = 0 Then
                cisNovZac = cisNovZac + 1
            End If
            ' Each row is laid out as: zvukang opakovatAnglicky times, each followed by a word
            ' gap; a pair gap; zvukces opakovatCesky times with word gaps; a pair gap; zvukang
            ' again opakovatAnglicky times with word gaps; a final pair gap. A count of 0 skips
            ' that block but keeps its pair gap.
            For j = 1 To opakovatAnglicky
                'vlozeni slovicka v anglictine
                Concatenate(hlav & ":\smazfdsl\" & cisLekce & zvukang & ".wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")

                ' The word gap mezeraMeziSlovicky picks a pause file. Any value from 0 to 0.5 uses
                ' pauza05, and exact values 1, 1.5, …, 5 use the matching file. For example, 0.3
                ' gives pauza05 and 2.5 gives pauza25.
                If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                Else
                    ' Values that match no branch, such as 1.2, negatives or anything above 5,
                    ' fall back to pauza2.
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                End If
            Next

            ' The pair gap mezeraDvojiciSlovicek uses the same mapping as the word gap, including
            ' the pauza2 fallback, and separates one language block from the next.
            If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            Else
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            End If

            ' The zvukces block uses opakovatCesky as its repeat count but the same word-gap
            ' mapping as the zvukang blocks.
            For k = 1 To opakovatCesky
                'vlozeni slovicka v cestine
                Concatenate(hlav & ":\smazfdsl\" & cisLekce & zvukces & ".wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")

                If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                Else
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                End If
            Next
            ' This pair gap follows the zvukces block and comes before the repeated zvukang block.
            If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            Else
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            End If

            ' The zvukang sound is appended a second time, so each row ends on the same sound it
            ' started with.
            For j = 1 To opakovatAnglicky
                'vlozeni slovicka v anglictine
                Concatenate(hlav & ":\smazfdsl\" & cisLekce & zvukang & ".wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")

                If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 1.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 2.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 3.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 4.5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                ElseIf mezeraMeziSlovicky = 5 Then
                    'vlozeni pauzy
                    Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                Else
                    Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
                End If
            Next

            ' This pair gap closes the row, so the next row, or konec.wav, follows after it.
            If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza05.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza1.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 1.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza15.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 2.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza25.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza3.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 3.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza35.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza4.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 4.5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza45.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            ElseIf mezeraDvojiciSlovicek = 5 Then
                'vlozeni pauzy
                Concatenate(appPath & "\mez\pauza5.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            Else
                Concatenate(appPath & "\mez\pauza2.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")
            End If

            ' Both labels show rows done over the total, for example 3/25, and update only after a
            ' row's sounds are fully appended.
            okkon.LabelSlovicka.Text = (iRow + 1) & "/" & pocetcyklu
            okzob.LabelStav.Text = (iRow + 1) & "/" & pocetcyklu
        Next
        ' konec.wav goes into the chunk with the highest number, so it ends up last in the joined
        ' track.
        Concatenate(appPath & "\lekce\000\" & "konec.wav", hlav & ":\smazfdsl\" & cisNovZac & ".wav")


        ' Setting RowFilter on the table's DefaultView also changes what any other code reading
        ' lekce through DefaultView sees.
        Dim rowsLek As DataView = DSLekce.Tables("lekce").DefaultView
        rowsLek.RowFilter = "cislekce = '" & DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "'"
        Dim nazevLek As String

        Try
            ' Slash, backslash and question mark are removed because they cannot appear in a file
            ' name. If no lesson matches, nazevLek stays Nothing and the output name ends with the
            ' underscore. The loop runs from the end, so a removal shifts no character that is
            ' still to be checked.
            nazevLek = rowsLek.Item(0).Item("nazevlekce")
            Dim y As Integer
            For y = nazevLek.Length - 1 To 0 Step -1
                If nazevLek(y) = "/" Or nazevLek(y) = "\" Or nazevLek(y) = "?" Then
                    nazevLek = nazevLek.Remove(y, 1)
                End If
            Next
        Catch
        End Try
        ' Chunks must be joined in ascending order to keep the word order. The result goes to
        ' adrKdeChceUloz, named as lesson number, underscore, lesson name; an old track of that name
        ' goes first, as Concatenate appends.
        Dim stopa As String = adrKdeChceUloz & DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "_" & nazevLek & ".wav"
        File.Delete(stopa)
        ' cisNovZac reaches 1 at row 0 and only grows, so numbers 1..cisNovZac cover every chunk
        ' that was written. Joining them in ascending order keeps the intro first and konec.wav
        ' last.
        For I = 1 To cisNovZac
            Concatenate(hlav & ":\smazfdsl\" & I & ".wav", stopa)
        Next

        'This smaze vsecko
        Try
            If Directory.Exists(hlav & ":\smazfdsl\") Then
                ' Any error while deleting is swallowed, so a locked file leaves the folder in
                ' place. The track already written to stopa is not affected.
                Directory.Delete(hlav & ":\smazfdsl\", True)

            End If
        Catch ex As Exception
        End Try
    End Function

End Class
