' Builds one WAV audio track for the current lesson's word list and saves it under adrKdeChceUloz.
' prevodDoWav takes the drive letter of the application path and resets a temp folder smazfdsl on
' that drive. It orders the word rows in nahodnaRadaZaznamu and converts each row's zvukang and
' zvukces MP3 into WAV clips in a lesson subfolder. Those clips and pause files from appPath\mez
' are passed through Concatenate into numbered part files 1.wav, 2.wav and so on in the folder
' root, opened by the lesson intro and closed by konec.wav. The parts are then joined in number
' order into the final track, and the temp folder is deleted. Progress goes to labels on okzob and
' okkon, and the list is printed through tiskObsahu when tisknoutSlovicka is set.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions

Imports system.drawing.printing            'tiskni
Imports system.drawing.font                'font
Imports system.drawing.color               'barva
Imports system.drawing.brushes             'barva
Imports system.drawing.pen              'tiskni

Partial Public Class FormCD
    Inherits System.Windows.Forms.Form

#Region "kompresevat postupne"
    ''' <summary>
    ''' Declared with no As clause and no Return, so its result is always Nothing. All of its work
    ''' goes through files, shared fields and form controls.
    ''' </summary>
    Private Function prevodDoWav()
        Dim cislekce As String
        Try
            ' cislekce is the lesson number of the first word row with a backslash added, so it
            ' can be used as a subfolder segment in the clip paths below. If the read fails, for
            ' example with no rows, the error is swallowed and cislekce stays Nothing.
            cislekce = DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "\"
        Catch ex As Exception
        End Try
        ' cisNovZac is the number of the part file being filled. It starts at the Integer default
        ' 0 and becomes 1 on the first word, so the intro written to 1.wav and the first words
        ' share a part. poradekKontoly is reused as the index of two later loops.
        Dim i, cisNovZac, pocetcyklu, poradekKontoly As Integer
        Dim cesta As String
        ' Only the drive letter is kept, for example "C" from an appPath of "C:\...", and every
        ' temp path adds ":\smazfdsl\" to it.
        cesta = ZkouseniPomalu.appPath.Substring(0, 1)
        'zjisti zda existuje slozka smazfdsl , pokud ne tak ji vytvoisto : aplikace pro cd
        If Directory.Exists(cesta + ":\smazfdsl\") = False Then
            'pokud neexsituji tak proveri jeslita lekce uz tam neni : muze tam byt jen kdysli kompaktace neskoncila
            If Directory.Exists(cesta + ":\smazfdsl\" + cislekce) = True Then
                Directory.Delete(cesta + ":\smazfdsl\" + cislekce, True)
                Directory.CreateDirectory(cesta + ":\smazfdsl\" + cislekce)
            Else
                ' CreateDirectory also creates smazfdsl itself when it is missing, so the numbered
                ' part files can later be written into its root.
                Directory.CreateDirectory(cesta + ":\smazfdsl\" + cislekce)
            End If
        Else
            'if bez create : nevybrer jenom zmen tag
            ' Part files left in the root by a run whose clean-up failed go too, or the new words
            ' would be appended after their sound.
            Directory.Delete(cesta + ":\smazfdsl\", True)
            If Directory.Exists(cesta + ":\smazfdsl\" + cislekce) = True Then
                Directory.Delete(cesta + ":\smazfdsl\" + cislekce, True)
                Directory.CreateDirectory(cesta + ":\smazfdsl\" + cislekce)
            Else
                ' The root was deleted just above, so this recreates both smazfdsl and the lesson
                ' subfolder from empty.
                Directory.CreateDirectory(cesta + ":\smazfdsl\" + cislekce)
            End If
        End If
        'poprve nastav na zadni vysledek
        For i = 1 To nahodnaRadaZaznamu.Count Step 1
            ' Count is read once when the loop starts, and each pass removes the current first
            ' item, so the collection ends empty. For example, three items take three Remove(1)
            ' calls.
            nahodnaRadaZaznamu.Remove(1)
        Next
        ' nahodnaRadaZaznamu holds 1-based row numbers. In this mode it gets 1, 2 … N in table
        ' order.
        If RadioPostupne.Checked = True Then
            For i = 1 To DSSlovicka.Tables("slovicka").Rows.Count Step 1
                nahodnaRadaZaznamu.Add(i)
            Next
        Else
            ' Otherwise the order is filled into the same collection by
            ' ZkouseniPomalu.ZamichaniZaznamu from the row count.
            ZkouseniPomalu.ZamichaniZaznamu((DSSlovicka.Tables("slovicka").Rows.Count), nahodnaRadaZaznamu)
        End If
        ' prumer is how many words go into one part file. With 35 rows, 35 \ 10 = 3, so a new part
        ' starts at i = 0, 3, 6 … 33, giving 12 parts.
        Dim prumer As Integer = DSSlovicka.Tables("slovicka").Rows.Count \ 10
        If prumer < 1 Then
            ' Below 10 rows the integer division gives 0, and a Mod by 0 would fail. Using 10
            ' instead means only i = 0 starts a part, so the whole lesson stays in 1.wav.
            prumer = 10
        End If

        Dim zvukang, zvukces As String
        Dim nazev As String
        'hledej zvuk zacatku
nahrejZac:    nazev = Dir(ZkouseniPomalu.appPath & "\lekce\000\", vbNormal)

        Do Until nazev = ""
            If (GetAttr(ZkouseniPomalu.appPath & "\lekce\000\" + nazev) And vbNormal) = 0 Then
                ' Picks the first file in lekce\000 whose first three characters equal the raw
                ' lesson number, with no backslash. It goes into 1.wav followed by zacatek.wav,
                ' and the search stops. If no file matches, 1.wav starts directly with the first
                ' word.
                If nazev.Substring(0, 3) = DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") Then
                    'v anglictine
                    Concatenate(ZkouseniPomalu.appPath & "\lekce\000\" + nazev, cesta + ":\smazfdsl\" + CStr(1) + ".wav")
                    Concatenate(ZkouseniPomalu.appPath & "\lekce\000\zacatek.wav", cesta + ":\smazfdsl\" + CStr(1) + ".wav")
                    Exit Do
                End If
            End If
            nazev = Dir()
        Loop

        'pocitadlo uchovavejici cislo ktere se prave prehravalo
        pocetcyklu = DSSlovicka.Tables("slovicka").Rows.Count
        ' The label shows word number over word count. It starts at 1 and is advanced after each
        ' word in the loop below.
        okzob.LabelStav.Text = "1/" & pocetcyklu

        If tisknoutSlovicka = True Then
            ' Printing runs before any audio is built, with the same word order that the track
            ' will use.
            tiskObsahu(DSSlovicka, nahodnaRadaZaznamu, "nazevTisku")
        End If

        'prubeh zkouseni
        For i = 0 To DSSlovicka.Tables("slovicka").Rows.Count - 1

            'kopiruje soubor misto prehrani
            'konverotvat ang do wav
            zvukang = DSSlovicka.Tables("slovicka").Rows(nahodnaRadaZaznamu(i + 1) - 1).Item("zvukang")
            ' Both the collection and its values are 1-based, so 1 is subtracted to get the
            ' DataRow index. For example, at i = 0 with a first entry of 5, row 4 is read.
            zvukces = DSSlovicka.Tables("slovicka").Rows(nahodnaRadaZaznamu(i + 1) - 1).Item("zvukces")
            ' Because cislekce ends in a backslash, the clips land in the smazfdsl\<lesson>
            ' subfolder, apart from the numbered part files in the root. A base name that appears
            ' twice in the lesson is converted again to the same path.
            Convert(ZkouseniPomalu.lekcePath & cislekce & zvukang & ".mp3", cesta + ":\smazfdsl\" & cislekce & zvukang & ".wav")
            'ces
            Convert(ZkouseniPomalu.lekcePath & cislekce & zvukces & ".mp3", cesta + ":\smazfdsl\" & cislekce & zvukces & ".wav")
            'cislo cykluv rate 10 vrati dany cyklus : muze se i delit pokud je numerchar proom a za tecjmao lze zjistit celek
            If (i Mod prumer = 0) Then
                ' Every prumer-th word moves output to the next part number, and all of that
                ' word's sounds go into that part.
                cisNovZac = cisNovZac + 1
            End If
SkocUmisteniKtedyPokracovat:

            ' With RadioAC checked, each word is built as zvukang first, then zvukces. The Else
            ' branch builds the same blocks in the reverse order.
            If RadioAC.Checked = True Then
                ' Each of the opakovatAnglicky repeats adds the zvukang clip and one
                ' mezeraMeziSlovicky gap. For example, a value of 2 gives clip, gap, clip, gap.
                For j = 1 To opakovatAnglicky Step 1
                    'spojit anglicke nahravky ang -ang vla c s  ang ces
                    Concatenate(cesta + ":\smazfdsl\" & cislekce & zvukang & ".wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    'pak na tuto char mezeru vloz mezeru mezi anglictinou a cestinou
                    If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                        ' Every gap chain maps a number of seconds to a pause file. Any value from
                        ' 0 to 0.5 uses pauza05, and exact 1, 1.5 … 5 use their own file. Anything
                        ' else, such as 0.75, 6 or a negative value, falls through to pauza2.
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    Else
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    End If
                Next j
                'pauza mezi dvojici slov
                If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                    ' After the repeats of one recording, one mezeraDvojiciSlovicek gap is added,
                    ' chosen by the same mapping. The word therefore ends with its within-word gap
                    ' followed by this gap.
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                Else
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                End If


                ' If opakovatCesky is 0 the loop adds nothing, but the pair gap after it is still
                ' written.
                For k = 1 To opakovatCesky Step 1
                    Concatenate(cesta + ":\smazfdsl\" & cislekce & zvukces & ".wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    'pauza mezi slovickami
                    If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    Else
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    End If
                Next k
                'mezera medzi dvojicemi
                If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                Else
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                End If
            Else
                'cesky anglicky
                For k = 1 To opakovatCesky Step 1
                    ' This is the reversed order: the zvukces repeats, the pair gap, then the
                    ' zvukang repeats and a final pair gap. The gap rules are the same as in the
                    ' first branch.
                    Concatenate(cesta + ":\smazfdsl\" & cislekce & zvukces & ".wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    'pak na tuto char mezeru vloz mezeru mezi anglictinou a cestinou
                    If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    Else
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    End If
                Next k
                ' This pair gap separates the zvukces block from the zvukang block within the same
                ' word.
                If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                Else
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                End If
                'vpsani anglickych slov
                For j = 1 To opakovatAnglicky Step 1

                    ' The zvukang repeats come last here, each followed by a mezeraMeziSlovicky
                    ' gap.
                    Concatenate(cesta + ":\smazfdsl\" & cislekce & zvukang & ".wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    'pak na tuto char mezeru vloz mezeru mezi anglictinou a cestinou
                    If mezeraMeziSlovicky >= 0 And mezeraMeziSlovicky <= 0.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 1.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 2.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 3.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 4.5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    ElseIf mezeraMeziSlovicky = 5 Then
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    Else
                        Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                    End If
                Next j
                ' Closing gap of the word, so the next word or konec.wav starts after it.
                If mezeraDvojiciSlovicek >= 0 And mezeraDvojiciSlovicek <= 0.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza05.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza1.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 1.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza15.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 2.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza25.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza3.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 3.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza35.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza4.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 4.5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza45.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                ElseIf mezeraDvojiciSlovicek = 5 Then
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza5.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                Else
                    Concatenate(ZkouseniPomalu.appPath & "\mez\pauza2.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")
                End If

            End If

            'posle do okna cislo prohledaneho slov cisloLekce
            okkon.LabelSlovicka.Text = i + 1 & "/" & pocetcyklu
            ' Both labels get the count of finished words, 1-based, out of pocetcyklu.
            okzob.LabelStav.Text = i + 1 & "/" & pocetcyklu


        Next i

        ' The ending goes into the last part filled. With no rows, cisNovZac stays 0, so this
        ' writes 0.wav, which the joining loop starting at 1 never reads.
        Concatenate(ZkouseniPomalu.appPath & "\lekce\000\konec.wav", cesta + ":\smazfdsl\" + CStr(cisNovZac) + ".wav")


        'vytvor jmeno souboru

        Dim namedDV As DataView
        ' The lesson title is looked up by matching the lesson number against the lesson table.
        namedDV = DSLekce.Tables("lekce").DefaultView
        ' The filter value is quoted, so the comparison is on text. The filter stays set on
        ' the shared DefaultView after this function returns.
        namedDV.RowFilter = "cislekce = '" & DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "'"
        Dim nazevSouboru As String
        Try
            ' The first filtered row supplies the title. If no row matches or the read fails, the
            ' error is swallowed and nazevSouboru stays Nothing, so the track name becomes
            ' "<lesson>_.wav".
            nazevSouboru = (namedDV(0).Item("nazevlekce"))

            'z nazve oddladr kudy je cesta a cislo lekce
            For poradekKontoly = nazevSouboru.Length - 1 To 0 Step -1
                ' Only /, \ and ? are stripped, so the lesson title can be part of a file name.
                ' Other characters Windows rejects in names are kept. The loop runs from the end,
                ' so a removal shifts no character that is still to be checked.
                If nazevSouboru(poradekKontoly) = "/" Or nazevSouboru(poradekKontoly) = "\" Or nazevSouboru(poradekKontoly) = "?" Then
                    ' For example, a title of "Zoo/Park?" becomes "ZooPark".
                    nazevSouboru = nazevSouboru.Remove(poradekKontoly, 1)
                End If
            Next
        Catch ex As Exception
        End Try

nahrejZac2:
        ' Parts are joined in number order, 1 up to cisNovZac, so the order they were filled in is
        ' the order heard. An old track of the same name goes first, as Concatenate appends.
        Dim stopa As String = adrKdeChceUloz & DSSlovicka.Tables("slovicka").Rows(0).Item("cislekce") & "_" & nazevSouboru & ".wav"
        ' File.Delete raises no error when the file does not exist, so a first run needs no check
        ' here.
        File.Delete(stopa)
        For poradekKontoly = 1 To cisNovZac Step 1

            ' With cisNovZac = 4, parts 1.wav to 4.wav are passed in that order, each added to the
            ' track file.
            Concatenate(cesta + ":\smazfdsl\" + CStr(poradekKontoly) & ".wav", stopa)
        Next poradekKontoly
        Try
            ' Removes the parts and the converted clips together. A failure here is swallowed, and
            ' the next run clears the folder at its start.
            If Directory.Exists(cesta & ":\smazfdsl\") Then
                Directory.Delete(cesta & ":\smazfdsl\", True)
            End If
        Catch ex As Exception
        End Try

    End Function

#End Region

End Class
