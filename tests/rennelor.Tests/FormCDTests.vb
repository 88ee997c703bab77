''' <summary>
''' Audio tracks of lessons (FormCD, VypalCD). Each word's foreign recording is a tone (data/ton.mp3), its Czech
''' one silence (data/ticho.mp3); a track's length is checked against the decoded words and the pause clips.
''' </summary>
Public Class FormCDTests
    ''' <summary>
    ''' Decodes an MP3 into a WAV file. Zvuk uses it on the test clips so their sound lengths can be
    ''' compared with the program's tracks; its return value is not checked.
    ''' </summary>
    Private Declare Function ConvertMP3ToWAV Lib "mp3player.dll" (ByVal src As String, ByVal dsc As String) As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these initializers run again in declaration
    ''' order before every test (Priprav, then the cil folder). db, cil and Konec all need app to be
    ''' set first.
    ''' </summary>
    Private ReadOnly app As String = Prostredi.Priprav()
    Private ReadOnly db As String = Path.Combine(app, "slovnik.mdb")
    Private ReadOnly cil As String = Directory.CreateDirectory(Path.Combine(app, "cil")).FullName
    Private ReadOnly data As String = Path.Combine(Prostredi.Program, "..", "tests", "rennelor.Tests", "data")

    ''' <summary>A lesson whose words are all recorded; spatne(i) marks word i problematic.</summary>
    Private Sub Lekce(ByVal cislekce As String, ByVal nazev As String, ParamArray spatne As Integer())
        ' Each entry of spatne adds one word, so Lekce("001", "Jídlo", 1, 0, 0) makes three words
        ' with the first one problematic. Word 1 of lesson 001 gets the sound names 001a1 (the
        ' tone, foreign) and 001c1 (silence, Czech), copied as MP3 files into lekce/001.
        SQL(db, "INSERT INTO lekce (cislekce, nazevlekce) VALUES (?, ?)", cislekce, nazev)
        Directory.CreateDirectory(Path.Combine(app, "lekce", cislekce))
        For i = 0 To spatne.Length - 1
            SQL(db, "INSERT INTO slovicka (cislekce, ang, ces, nahranoang, nahranoces, spatne, zvukang, zvukces) VALUES (?, ?, ?, 'Nahráno', 'Nahráno', ?, ?, ?)",
                cislekce, "word" & i, "slovo" & i, spatne(i), cislekce & "a" & i, cislekce & "c" & i)
            File.Copy(Path.Combine(data, "ton.mp3"), Path.Combine(app, "lekce", cislekce, cislekce & "a" & i & ".mp3"))
            File.Copy(Path.Combine(data, "ticho.mp3"), Path.Combine(app, "lekce", cislekce, cislekce & "c" & i & ".mp3"))
        Next
    End Sub

    ''' <summary>Opens the form as the program does: the menu's ButtonCD.</summary>
    Private Function Otevri() As FormCD
        Klik(SpustMenu(), "ButtonCD")
        Return Application.OpenForms.OfType(Of FormCD).Last()
    End Function

    Private Sub Vyber(ByVal formular As FormCD, ByVal ParamArray cisla As String())
        For Each radek As DataRowView In CType(formular.DataGrid.DataSource, DataView)
            ' Only ticks the listed lessons and never clears the others, so a lesson picked
            ' earlier stays picked unless the form itself cleared it.
            If cisla.Contains(CStr(radek("Číslo lekce"))) Then radek("Výbrat") = True
        Next
    End Sub

    Private Sub Vytvor(ByVal formular As FormCD)
        ' Dialogy answers dialogs in the order they open: cil goes to the folder dialog, then OK
        ' goes to the message box that follows.
        Dialogy.Odpovidej(cil, "OK")
        Klik(formular, "ButtonVytvorCD")
    End Sub

    ''' <summary>Bytes of sound in a WAV (the stand-ins write 44-byte headers).</summary>
    Private Function Delka(ByVal wav As String) As Long
        ' Sums of these lengths match a track's length only because every WAV compared, whether
        ' clip or track, carries the same 44-byte header.
        Return New FileInfo(wav).Length - 44
    End Function

    Private Function Pauza(ByVal nazev As String) As Long
        Return Delka(Path.Combine(app, "mez", nazev & ".wav"))
    End Function

    Private Function Zvuk(ByVal mp3 As String) As Long
        Dim wav = Path.Combine(app, mp3 & ".wav")
        ConvertMP3ToWAV(Path.Combine(data, mp3 & ".mp3"), wav)
        Return Delka(wav)
    End Function

    ''' <summary>
    ''' Read at construction from the prepared folder. Each expected track length below is the sum
    ''' over the words plus this closing clip, counted once.
    ''' </summary>
    Private ReadOnly Property Konec As Long = Delka(Path.Combine(app, "lekce", "000", "konec.wav"))

    ''' <summary>Loudest sample among the first bytes of a track's sound.</summary>
    Private Function Hlasitost(ByVal wav As String, ByVal bajtu As Long) As Integer
        Dim b = File.ReadAllBytes(wav)
        ' Reads bajtu \ 2 16-bit samples from byte 44 on; for example, bajtu 100 reads samples at
        ' bytes 44 to 142. Converting with CInt before Math.Abs keeps -32768 from overflowing a
        ' Short.
        Return Enumerable.Range(0, CInt(bajtu \ 2)).Max(Function(i) Math.Abs(CInt(BitConverter.ToInt16(b, 44 + 2 * i))))
    End Function

    <Fact>
    Public Sub OtevreniUkazeLekceSNahranymiSlovickyAJejichPocty()
        Lekce("001", "Jídlo", 1, 0, 0)
        SQL(db, "INSERT INTO slovicka (cislekce, nahranoang, nahranoces) VALUES ('001', 'Nahráno', '')")
        Lekce("002", "Cestování", 0, 0)
        SQL(db, "INSERT INTO lekce (cislekce, nazevlekce) VALUES ('003', 'Nenahraná')")
        SQL(db, "INSERT INTO slovicka (cislekce, nahranoang, nahranoces) VALUES ('003', 'Nahráno', '')")
        Lekce("004", "Smazaná", 0)
        SQL(db, "UPDATE lekce SET smazat = '1' WHERE cislekce = '004'")

        Dim formular = Otevri()

        Dim radky = CType(formular.DataGrid.DataSource, DataView).Cast(Of DataRowView).Select(
            Function(r) String.Join("|", r.Row.ItemArray)).ToArray()
        ' Each row is: lesson, name, recorded words, problematic words, picked. Lesson 001 counts
        ' 3 words, leaving out its half-recorded fourth, and 1 problematic word. Lesson 003 has no
        ' fully recorded word and 004 is deleted, so neither is listed.
        Assert.Equal({"001|Jídlo|3|1|False", "002|Cestování|2|0|False"}, radky)
    End Sub

    <Fact>
    Public Sub CiziCeskyPostupneDaKazdeVybraneLekciJedenSoubor()
        ' The / and ? in the name are dropped from the file name, giving 001_JídloPití.wav. Lesson
        ' 003 is never picked and gets no file.
        Lekce("001", "Jídlo/Pití?", 0, 0)
        Lekce("002", "Cestování", 0, 0, 0)
        Lekce("003", "Nevybraná", 0)
        Dim formular = Otevri()
        Vyber(formular, "001", "002")

        Vytvor(formular)

        ' One word in foreign–Czech order with the default pauses is: tone, pauza1, pauza2,
        ' silence, pauza1, pauza2. Lesson 001's two words therefore give 2 * slovo + Konec.
        Dim slovo = Zvuk("ton") + Pauza("pauza1") + Pauza("pauza2") + Zvuk("ticho") + Pauza("pauza1") + Pauza("pauza2")
        Assert.Equal({"001_JídloPití.wav", "002_Cestování.wav"}, Directory.GetFiles(cil).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s).ToArray())
        Assert.Equal(2 * slovo + Konec, Delka(Path.Combine(cil, "001_JídloPití.wav")))
        Assert.Equal(3 * slovo + Konec, Delka(Path.Combine(cil, "002_Cestování.wav")))
        ' The track must open with the tone, so the first bytes, as many as the tone takes, must
        ' hold loud samples.
        Assert.True(Hlasitost(Path.Combine(cil, "001_JídloPití.wav"), Zvuk("ton")) > 1000)
        ' The last message box names the target folder.
        Assert.Contains(cil, Dialogy.Zpravy.Last())
    End Sub

    <Fact>
    Public Sub CeskyCiziSOpakovanimAPauzamiZeSouvku()
        Lekce("001", "Jídlo", 0, 0)
        Dim formular = Otevri()
        Vyber(formular, "001")
        formular.RadioCA.Checked = True
        ' Two clicks raise the foreign repeats to three and one click raises the Czech repeats to
        ' two, as slovo counts them below.
        Klik(formular, "ComboAnglicky")
        Klik(formular, "ComboAnglicky")
        Klik(formular, "ComboCesky")
        formular.TrackBarMeziSLovicky.Value = 3
        ' Setting Value does not raise Scroll, which a TrackBar raises only for user moves, so the
        ' event is raised by hand.
        Udalost(formular, "TrackBarMeziSLovicky", "Scroll")
        formular.TrackBarMeziDvojici.Value = 1
        Udalost(formular, "TrackBarMeziDvojici", "Scroll")

        Vytvor(formular)

        ' Track bar positions 3 and 1 pick the clips pauza15 and pauza05.
        Dim mezi = Pauza("pauza15"), dvojice = Pauza("pauza05")
        ' Czech–foreign order: silence twice and tone three times, each followed by the
        ' between-word pause, with the pair pause after each group.
        Dim slovo = 2 * (Zvuk("ticho") + mezi) + dvojice + 3 * (Zvuk("ton") + mezi) + dvojice
        Dim stopa = Path.Combine(cil, "001_Jídlo.wav")
        Assert.Equal(2 * slovo + Konec, Delka(stopa))
        ' Czech comes first, so the opening of the track holds only silence.
        Assert.True(Hlasitost(stopa, Zvuk("ticho")) < 100)
    End Sub

    <Fact>
    Public Sub CiziCeskyCiziNahodneJenProblemovaSlovicka()
        ' Words 0 and 2 are problematic, so only two words go into the track. Random order changes
        ' their order but not the track's length.
        Lekce("001", "Jídlo", 1, 0, 1)
        Dim formular = Otevri()
        Vyber(formular, "001")
        formular.Radio121.Checked = True
        formular.RadioNahodne.Checked = True
        formular.RadioVybrane.Checked = True

        Vytvor(formular)

        Dim mezi = Pauza("pauza1"), dvojice = Pauza("pauza2")
        ' Foreign–Czech–foreign order: tone twice and silence once, each followed by mezi, plus
        ' three pair pauses per word.
        Dim slovo = 2 * (Zvuk("ton") + mezi) + Zvuk("ticho") + mezi + 3 * dvojice
        Assert.Equal(2 * slovo + Konec, Delka(Path.Combine(cil, "001_Jídlo.wav")))
    End Sub

    <Fact>
    Public Sub DruhyBehDoStejneSlozkyDaStejnouStopu()
        Lekce("001", "Jídlo", 0)
        Dim formular = Otevri()
        Dim stopa = Path.Combine(cil, "001_Jídlo.wav")
        ' In both modes, a second run into the same folder must replace the track rather than
        ' lengthen it.
        For Each mod121 In {False, True}
            formular.Radio121.Checked = mod121
            Vyber(formular, "001")
            Vytvor(formular)
            Dim prvni = Delka(stopa)
            Vyber(formular, "001")
            Vytvor(formular)
            Assert.Equal(prvni, Delka(stopa))
        Next
    End Sub

    <Fact>
    Public Sub BezVybraneLekceJenZprava()
        ' Cleared first because the check at the end counts messages.
        Dialogy.Zpravy.Clear()
        Dim prazdny = Otevri()
        Dialogy.Odpovidej("OK")
        ' There are three refusals: no lessons at all, a lesson that is not picked, and a picked
        ' lesson with no problematic word while only problematic words are asked for. Each gives
        ' one message and no file.
        Klik(prazdny, "ButtonVytvorCD")

        Lekce("001", "Jídlo", 0, 0)
        Dim formular = Otevri()
        Dialogy.Odpovidej("OK")
        Klik(formular, "ButtonVytvorCD")
        ' Jen problémová slovíčka: vybraná lekce bez problémových se nepočítá
        Vyber(formular, "001")
        formular.RadioVybrane.Checked = True
        Dialogy.Odpovidej("OK")
        Klik(formular, "ButtonVytvorCD")

        Assert.Equal(3, Dialogy.Zpravy.Where(Function(z) z.StartsWith("Není vybrána žádná lekce")).Count())
        Assert.Empty(Directory.GetFiles(cil))
    End Sub

    <Fact>
    Public Sub NapovedaMenuAObrazkyTlacitek()
        Dim log = Path.Combine(app, "winhlp32.log")
        Environment.SetEnvironmentVariable("WINHLP32_LOG", log)
        Dim formular = Otevri()

        Klik(formular, "ButtonHelp")
        ' Udalost with Nothing raises the form's own HelpRequested, the F1 path, so two help calls
        ' are expected.
        Udalost(formular, Nothing, "HelpRequested")
        Dim cekat = Stopwatch.StartNew()
        ' Waits up to five seconds for both lines to reach the log named by WINHLP32_LOG.
        Do Until File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2 OrElse cekat.ElapsedMilliseconds > 5000
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal(2, File.ReadAllLines(log).Count(Function(r) r = "winhlp32: topic 60, file " & app & "\euroword.hlp"))

        Klik(formular, "ComboAnglicky")
        Klik(formular, "ComboAnglicky")
        ' The mouse events on each button must run without error.
        For Each tlacitko In {"ButtonVytvorCD", "ButtonHelp", "ButtonMenu", "ButtonKonec", "ComboAnglicky", "ComboCesky"}
            For Each udalostMysi In {"MouseEnter", "MouseDown", "MouseLeave"}
                Udalost(formular, tlacitko, udalostMysi)
            Next
        Next

        ' ButtonMenu hides this form and shows the menu; ButtonKonec then leaves no form open.
        Klik(formular, "ButtonMenu")
        Assert.False(formular.Visible)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is FormMenu AndAlso f.Visible)

        Klik(formular, "ButtonKonec")
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub VypalCDVytvorSouborSlozStopuLekce()
        Lekce("001", "Jídlo", 0, 0)
        ' VypalCD is used here without the form, so appPath is set to this test's folder first.
        appPath = app
        ' The table's name becomes the track's file name, 001_Jídlo.wav. Its rows give each word's
        ' foreign and Czech sound names.
        Dim tabulka As New DataTable("001_Jídlo")
        tabulka.Columns.Add("zvukang")
        tabulka.Columns.Add("zvukces")
        tabulka.Rows.Add("001a0", "001c0")
        tabulka.Rows.Add("001a1", "001c1")
        Dim vypal As New VypalCD(False, 1, 1, 1, 2)
        vypal.setCilovySoubor(cil)

        vypal.VytvorSoubor(tabulka, "001", 1, 1, TypWav.AnglickoCesko)

        ' Each word here is tone, pauza1, silence, pauza2, so the two rows give 2 * slovo + Konec.
        Dim slovo = Zvuk("ton") + Pauza("pauza1") + Zvuk("ticho") + Pauza("pauza2")
        Assert.Equal(2 * slovo + Konec, Delka(Path.Combine(cil, "001_Jídlo.wav")))
    End Sub
End Class
