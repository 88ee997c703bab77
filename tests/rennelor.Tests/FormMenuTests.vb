Imports Microsoft.Win32
Imports ChilkatZip2Lib

''' <summary>
''' The main menu: start and licence, registration, backup, restore, import, help, settings, the other forms.
''' Each test starts from a fresh program folder as a first start of the program.
''' </summary>
Public Class FormMenuTests
    Implements IDisposable

    ''' <summary>
    ''' Root of the freshly prepared program folder. Every path check in Je and every backup,
    ''' restore or import archive in these tests is built under it.
    ''' </summary>
    Private ReadOnly appPath As String
    ''' <summary>
    ''' Dictionary database of the prepared folder. Obnov copies it as the base of a restore
    ''' archive, and the import tests query it after the program has written to it.
    ''' </summary>
    Private ReadOnly db As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own prepared folder and an
    ''' empty message log.
    ''' </summary>
    Public Sub New()
        appPath = Prostredi.Priprav()
        db = Path.Combine(appPath, "slovnik.mdb")
        ' Drops messages recorded by earlier tests, so assertions on Dialogy.Zpravy and its Last()
        ' see only the dialogs of this test.
        Dialogy.Zpravy.Clear()
    End Sub

    ''' <summary>The program's start count so far (the trial is never reset: it counts across the whole run).</summary>
    Private Function Spusteni() As Integer
        ' CreateSubKey opens the key and creates it if absent, so a first run reads the default
        ' "0" instead of failing. The value is stored as text and converted with CInt.
        Return CInt(Registry.LocalMachine.CreateSubKey("SOFTWARE\Bramezo").GetValue("PCFWE", "0"))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a snapshot first, because disposing a form removes it from
        ' Application.OpenForms while that collection is being walked.
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToArray()
            okno.Dispose()
        Next
    End Sub

    ''' <summary>A zip of the folder's contents (entries relative to it), as the program's zip component writes.</summary>
    Private Function Zip(ByVal slozka As String) As String
        ' The archive goes beside the folder, not inside it, so it never becomes one of its own
        ' entries; for example, folder balik gives balik.zip.
        Dim cesta = slozka & ".zip"
        Dim z As New ChilkatZip2Class
        z.UnlockComponent("")
        z.NewZip(cesta)
        ' The folder is the base for the entries, so a file at balik\001\001a.mp3 is stored as
        ' 001\001a.mp3, the layout the program expects inside a package.
        z.AppendFromDir = slozka
        z.AppendFiles("*", 1)
        z.WriteZipAndClose()
        Return cesta
    End Function

    ''' <summary>A lesson package: its database (lekce, slovicka) and a folder of MP3s per lesson.</summary>
    Private Function Balik(ParamArray lekce As String()) As String
        Dim slozka = Directory.CreateDirectory(Path.Combine(appPath, "balik")).FullName
        ' Creates import.mdb with the two tables the import reads, with the columns the rows below
        ' fill.
        Prostredi.SQL(Path.Combine(slozka, "import.mdb"), "CREATE TABLE lekce (id INTEGER, cislekce TEXT, nazevlekce TEXT);" &
            "CREATE TABLE slovicka (id INTEGER, cislekce TEXT, ang TEXT, ces TEXT, poradi TEXT, zvukang TEXT, zvukces TEXT)")
        For Each cislo In lekce
            ' Each lesson number gets one lekce row named "Lekce " plus the number, so "001" gives
            ' "Lekce 001"; every row uses id 1.
            Prostredi.SQL(Path.Combine(slozka, "import.mdb"), "INSERT INTO lekce VALUES (1, ?, ?)", cislo, "Lekce " & cislo)
            ' One word per lesson, with sound names taken from the number: "001" gives 001a.mp3
            ' and 001c.mp3. Only the "a" file is written below.
            Prostredi.SQL(Path.Combine(slozka, "import.mdb"), "INSERT INTO slovicka VALUES (1, ?, 'bonjour', 'dobrý den', '1', ?, ?)", cislo, cislo & "a.mp3", cislo & "c.mp3")
            Directory.CreateDirectory(Path.Combine(slozka, cislo))
            ' The content only makes the file exist; the import test then checks that it was
            ' copied to lekce\001.
            File.WriteAllText(Path.Combine(slozka, cislo, cislo & "a.mp3"), "ID3")
        Next
        Return Zip(slozka)
    End Function

    ''' <summary>
    ''' Prepends the program folder to the given parts, so Je("lekce", "001", "001a.mp3") checks
    ''' appPath\lekce\001\001a.mp3.
    ''' </summary>
    Private Function Je(ParamArray cesta As String()) As Boolean
        Return File.Exists(Path.Combine({appPath}.Concat(cesta).ToArray()))
    End Function

    ''' <summary>Restores from a backup zip with lesson 007 and, if asked, a slovnik.mdb that has it.</summary>
    Private Function Obnov(ByVal seSlovnikem As Boolean) As FormMenu
        ' Creating zaloha\007 also creates zaloha, and Parent returns that folder. It becomes the
        ' archive root, so the lesson sits at 007\x.mp3 inside the zip.
        Dim zdroj = Directory.CreateDirectory(Path.Combine(appPath, "zaloha", "007")).Parent.FullName
        File.WriteAllText(Path.Combine(zdroj, "007", "x.mp3"), "ID3")
        If seSlovnikem Then
            ' With the dictionary, the source is a copy of the current database plus a lekce row
            ' for 007. Without it, the zip holds only the lesson folder.
            File.Copy(db, Path.Combine(zdroj, "slovnik.mdb"))
            Prostredi.SQL(Path.Combine(zdroj, "slovnik.mdb"), "INSERT INTO lekce (cislekce, nazevlekce) VALUES ('007', 'Obnovená')")
        End If
        Dim menu = Prostredi.SpustMenu()
        ' Queues the answers for the dialogs the click opens: the file dialog gets the zip path,
        ' the following message box gets "OK".
        Dialogy.Odpovidej(Zip(zdroj), "OK")
        ' In this program ButtonZalohovat runs the restore, as the message "Slovník je úspěšně
        ' obnoven" asserted by the callers shows.
        Prostredi.Klik(menu, "ButtonZalohovat")
        Return menu
    End Function

    ''' <summary>
    ''' Waits at most 40 rounds of 50 ms (about 2 s) for the progress window to close, pumping
    ''' messages so its closing can run. The assertion fails the test if it is still open.
    ''' </summary>
    Private Sub CekejNaKonecOkna()
        For i = 1 To 40
            If Not Application.OpenForms.OfType(Of FormStavZpracovani).Any() Then Exit For
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        Next
        Assert.Empty(Application.OpenForms.OfType(Of FormStavZpracovani))
    End Sub

    <Fact>
    Public Sub StartNajdeProgramPocitaSpusteniAOdemkneFunkce()
        ' The counter is read before the start, so the check below holds whatever earlier tests in
        ' the same run have added.
        Dim predtim = Spusteni()
        spustil = False
        Dim menu = Prostredi.SpustMenu()
        ' Starting the menu must store the prepared folder in the shared ZkouseniPomalu.appPath.
        Assert.Equal(appPath, ZkouseniPomalu.appPath)
        Assert.Equal(predtim + 1, Spusteni())
        ' Below 15 earlier starts, the message reports 14 minus that count; with 3 earlier starts
        ' it says 11 remain, and the locked buttons are enabled. From 15 on, editing is disabled.
        If predtim < 15 Then
            Assert.Contains("Zbývá Vám počet spuštění " & (14 - predtim) & ". Prosím zaregistrujte si produkt", Dialogy.Zpravy)
            Assert.True(menu.ButtonEditace.Enabled AndAlso menu.ButtonObednat.Enabled AndAlso menu.ButtonStresNeznal.Enabled)
        Else
            Assert.False(menu.ButtonEditace.Enabled)
        End If
        Assert.True(menu.Visible)
    End Sub

    <Theory>
    <InlineData("slovnik.mdb", "Program bude ukončen, doporučujeme uzavřít všechny aplikace následně restartovat počítač")>
    <InlineData("licence.dll", "Program je poškozen. Prosím přeinstalujte ho.")>
    <InlineData("TargetDir", "Chyba v registrech!")>
    Public Sub StartBezCastiInstalaceSkonci(ByVal chybi As String, ByVal zprava As String)
        ' For TargetDir the program's registry tree is removed and the cached appPath is cleared,
        ' so no install location is known. The other cases delete one file from the program
        ' folder.
        If chybi = "TargetDir" Then
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\RENNELOR")
            ZkouseniPomalu.appPath = Nothing
        Else
            File.Delete(Path.Combine(appPath, chybi))
        End If
        Dim menu = Prostredi.SpustMenu()
        Assert.Contains(zprava, Dialogy.Zpravy)
        ' Each missing part makes the start show its message and dispose the menu, instead of
        ' showing it.
        Assert.True(menu.IsDisposed)
    End Sub

    <Fact>
    Public Sub PoPatnactiSpustenichZustanouFunkceZamcene()
        ' Math.Max raises the counter to at least 15 without lowering a higher value left by
        ' earlier tests, which forces the locked path.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Bramezo").SetValue("PCFWE", CStr(Math.Max(15, Spusteni())))
        spustil = False
        Dim menu = Prostredi.SpustMenu()
        Assert.Contains("Produkt musí být zaregistrován, pro další jeho užívání.", Dialogy.Zpravy)
        Assert.False(menu.ButtonEditace.Enabled OrElse menu.ButtonZalohovat.Enabled OrElse menu.ButtonTisk.Enabled)
    End Sub

    <Fact>
    Public Sub RegistraceOtevreFormularALicencniServerOdmitne()
        Dim menu = Prostredi.SpustMenu()
        Prostredi.Klik(menu, "Registrace")
        ' Single also asserts that exactly one registration form opened.
        Dim registrace = Application.OpenForms.OfType(Of licence.FormUvodni).Single()
        Dialogy.Odpovidej("OK")
        registrace.Controls.OfType(Of Button).Single(Function(b) b.Text = "Registrovat").PerformClick()
        Assert.Contains(Dialogy.Zpravy, Function(z) z.Contains("odmítnuta"))
    End Sub

    <Fact>
    Public Sub ZalohaZabaliLekceASlovnik()
        Dim menu = Prostredi.SpustMenu()
        ' Here ButtonObnovit makes the backup, as the success message confirms. The file dialog
        ' receives the target zip path.
        Dim zaloha = Path.Combine(appPath, "zaloha.zip")
        Dialogy.Odpovidej(zaloha, "OK")
        Prostredi.Klik(menu, "ButtonObnovit")
        Assert.Equal("Záloha byla úspěšně provedena", Dialogy.Zpravy.Last())
        Dim z As New ChilkatZip2Class
        z.UnlockComponent("")
        z.OpenZip(zaloha)
        ' Unzip returns the number of extracted files. 3 is the whole content of the fresh
        ' folder's backup; two of those files are checked by name below.
        Assert.Equal(3, z.Unzip(Path.Combine(appPath, "rozbaleno")))
        Assert.True(Je("rozbaleno", "slovnik.mdb") AndAlso Je("rozbaleno", "000", "zacatek.wav"))
        ' The backup leaves its progress window to close on its own, so the test waits for it
        ' before ending.
        CekejNaKonecOkna()
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ObnovaNahradiSlovnikALekce(ByVal bezSlozkyLekci As Boolean)
        ' The True case deletes the whole lekce folder first, so the restore must also work when
        ' that folder is missing.
        If bezSlozkyLekci Then Directory.Delete(Path.Combine(appPath, "lekce"), True)
        Obnov(True)
        Assert.Equal("Slovník je úspěšně obnoven", Dialogy.Zpravy.Last())
        ' Only the row added in Obnov remains, so the restored database replaced the current one
        ' rather than being merged into it.
        Assert.Equal({"007" & vbTab & "Obnovená"}, Prostredi.Radky(db, "SELECT cislekce, nazevlekce FROM lekce"))
        Assert.True(Je("lekce", "007", "x.mp3"))
        ' The restore replaces the lesson folders: the shipped 000 folder is gone and 007 from the
        ' zip is present.
        Assert.False(Directory.Exists(Path.Combine(appPath, "lekce", "000")))
        CekejNaKonecOkna()
    End Sub

    <Fact>
    Public Sub ObnovaZeZipuBezSlovnikuHlasiPoskozenySoubor()
        ' Without slovnik.mdb in the zip, the restore is refused and lekce is left as it was: 000
        ' stays and 007 is not extracted.
        Obnov(False)
        Assert.Equal("Soubor je poškozen, nebo není určen pro obnovu", Dialogy.Zpravy.Last())
        Assert.True(Je("lekce", "000", "zacatek.wav"))
        Assert.False(Directory.Exists(Path.Combine(appPath, "lekce", "007")))
    End Sub

    <Fact>
    Public Sub ImportPridaLekciSlovickaAZvuky()
        Dim menu = Prostredi.SpustMenu()
        Dialogy.Odpovidej(Balik("001"), "OK")
        ' ButtonObednat runs the import; the queued answers give the package path to the file
        ' dialog and confirm the final message.
        Prostredi.Klik(menu, "ButtonObednat")
        Assert.Equal("Import dat proběhl v pořádku", Dialogy.Zpravy.Last())
        Assert.Equal({"001" & vbTab & "Lekce 001"}, Prostredi.Radky(db, "SELECT cislekce, nazevlekce FROM lekce"))
        ' nahranoang "Nahráno", zkouset True and smazat 0 are not in the package's slovicka table,
        ' so the import itself sets them.
        Assert.Equal({"001" & vbTab & "bonjour" & vbTab & "001a.mp3" & vbTab & "Nahráno" & vbTab & "True" & vbTab & "0"},
                     Prostredi.Radky(db, "SELECT cislekce, ang, zvukang, nahranoang, zkouset, smazat FROM slovicka"))
        Assert.True(Je("lekce", "001", "001a.mp3"))
        CekejNaKonecOkna()
        Assert.True(menu.Enabled)
    End Sub

    <Fact>
    Public Sub InstalackaPreskociLekciKterouSlovnikUzMa()
        ' A lesson 001 named "Moje" already exists, and it must survive the import unchanged.
        Prostredi.SQL(db, "INSERT INTO lekce (cislekce, nazevlekce) VALUES ('001', 'Moje')")
        Dim menu = Prostredi.SpustMenu()
        Dialogy.Odpovidej("OK")
        ' Calls the import routine directly with the package path, skipping the file dialog, so
        ' only the final message box needs an answer.
        menu.instalackaKopirujeLekce(Balik("001", "002"))
        Assert.Equal("Import dat proběhl v pořádku", Dialogy.Zpravy.Last())
        Assert.Equal({"001" & vbTab & "Moje", "002" & vbTab & "Lekce 002"}, Prostredi.Radky(db, "SELECT cislekce, nazevlekce FROM lekce ORDER BY cislekce"))
        ' Only the word of lesson 002 is added; the skipped lesson brings no words.
        Assert.Equal({"002"}, Prostredi.Radky(db, "SELECT cislekce FROM slovicka"))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub InstalackaKteraNemuzeRozbalitNechaMenuPouzitelne(ByVal poZkusebniDobeZipu As Boolean)
        Dim soubor = Balik("001")
        If poZkusebniDobeZipu Then
            ' A long-past FirstUnlock value under the zip component's key makes the component
            ' report an expired trial, as the expected "has expired" text shows.
            Registry.LocalMachine.CreateSubKey("SOFTWARE\ChilkatZip2").SetValue("FirstUnlock", "2000-01-01")
        Else
            ' An archive bigger than the free space of the drive (sparse: it takes no room).
            Using f As New FileStream(soubor, FileMode.Open)
                ' 1L << 40 is 1,099,511,627,776 bytes (1 TiB), more than the free space of the
                ' drive, so the import refuses it with its free-space message.
                f.SetLength(1L << 40)
            End Using
        End If
        Try
            Dim menu = Prostredi.SpustMenu()
            Dialogy.Odpovidej("OK")
            menu.instalackaKopirujeLekce(soubor)
            ' The expected text depends on the case: the component's expiry message or the
            ' free-space message.
            Assert.Contains(If(poZkusebniDobeZipu, "has expired", "MB volného místa"), Dialogy.Zpravy.Last())
            Assert.Empty(Prostredi.Radky(db, "SELECT * FROM lekce"))
            Assert.True(menu.Enabled)
        Finally
            ' Finally removes the package and the registry value even when an assertion fails,
            ' because the registry is shared by the whole test run.
            File.Delete(soubor)
            If poZkusebniDobeZipu Then Registry.LocalMachine.CreateSubKey("SOFTWARE\ChilkatZip2").DeleteValue("FirstUnlock")
        End Try
    End Sub

    <Fact>
    Public Sub PoskozenyBalikSeNeimportuje()
        Dim slozka = Directory.CreateDirectory(Path.Combine(appPath, "balik", "001")).Parent.FullName
        ' A text file named import.mdb makes the zip look like a package, while the database
        ' itself cannot be opened.
        File.WriteAllText(Path.Combine(slozka, "import.mdb"), "toto není databáze")
        Dim menu = Prostredi.SpustMenu()
        Dialogy.Odpovidej(Zip(slozka), "OK")
        Prostredi.Klik(menu, "ButtonObednat")
        Assert.Equal("Import nelze provést. Importovaný soubor je poškozen, nebo není určen pro import", Dialogy.Zpravy.Last())
        Assert.Empty(Prostredi.Radky(db, "SELECT * FROM lekce"))
        CekejNaKonecOkna()
        Assert.True(menu.Enabled)
    End Sub

    <Fact>
    Public Sub ImportPoZkusebniDobeZipuNicNeudelaAMenuZustanePouzitelne()
        Dim soubor = Balik("001")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ChilkatZip2").SetValue("FirstUnlock", "2000-01-01")
        Try
            Dim menu = Prostredi.SpustMenu()
            Dialogy.Odpovidej(soubor, "OK")
            Prostredi.Klik(menu, "ButtonObednat")
            ' The expired component stops the import at the unzip step, so no lesson row is
            ' written.
            Assert.Contains("has expired", Dialogy.Zpravy.Last())
            Assert.Empty(Prostredi.Radky(db, "SELECT * FROM lekce"))
            CekejNaKonecOkna()
            Assert.True(menu.Enabled)
        Finally
            Registry.LocalMachine.CreateSubKey("SOFTWARE\ChilkatZip2").DeleteValue("FirstUnlock")
        End Try
    End Sub

    <Fact>
    Public Sub NapovedaOtevreTema10KliknutimIF1ATutorialSvujSoubor()
        Dim log = Path.Combine(appPath, "winhlp32.log")
        ' The help viewer used here writes one line per call to the file named in WINHLP32_LOG,
        ' which the assertions below read back.
        Environment.SetEnvironmentVariable("WINHLP32_LOG", log)
        Dim menu = Prostredi.SpustMenu()
        Prostredi.Klik(menu, "PictureBox1")
        Prostredi.Udalost(menu, "PictureBox1", "HelpRequested")
        ' Waits up to 2 s until both calls, the click and the HelpRequested (F1) event, have been
        ' logged.
        For i = 1 To 40
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2 Then Exit For
            Threading.Thread.Sleep(50)
        Next
        ' Unsets the variable, so later tests do not log into this folder.
        Environment.SetEnvironmentVariable("WINHLP32_LOG", Nothing)
        Assert.All(File.ReadAllLines(log), Sub(radek) Assert.Equal("winhlp32: topic 10, file " & appPath & "\euroword.hlp", radek))
        Assert.Equal(2, File.ReadAllLines(log).Length)
        ' Mono opens no document here (PLAN.md): the shipped file is found and refused, a missing one not found.
        Dim chyba = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Prostredi.Klik(menu, "PictureBox2"))
        Assert.Equal("Access denied", chyba.InnerException.Message)
    End Sub

    <Fact>
    Public Sub NapovedaVMenuSeUloziAPriPristimStartuNacte()
        Dim menu = Prostredi.SpustMenu()
        ' Checking the box writes napoveda.txt at once, in UTF-16 (Encoding.Unicode), with "True"
        ' on its first line.
        menu.CheckNapoveda.Checked = True
        Assert.Equal("True", File.ReadAllLines(Path.Combine(appPath, "napoveda.txt"), Text.Encoding.Unicode)(0))
        menu.Dispose()
        ' The shared flag is reset, so the second start can only turn it on by reading the saved
        ' file.
        zobrazovatNapovedu = False
        Dim dalsi = Prostredi.SpustMenu()
        Assert.True(dalsi.CheckNapoveda.Checked)
        Assert.True(zobrazovatNapovedu)
    End Sub

    <Fact>
    Public Sub TipyMenuSledujiNastaveniNapovedyOdStartu()
        ' Writes the setting in the same format the program uses, so the menu starts with tips
        ' off.
        File.WriteAllLines(Path.Combine(appPath, "napoveda.txt"), {"False"}, Text.Encoding.Unicode)
        Dim menu = Prostredi.SpustMenu()
        Assert.False(menu.ToolTip1.Active)
        menu.CheckNapoveda.Checked = True
        Assert.True(menu.ToolTip1.Active)
        Prostredi.Klik(menu, "ButtonEditace")
        ' The editing form opened from the menu takes over the tip state switched on in the menu.
        Assert.True(Application.OpenForms.OfType(Of FormEditace).Last().ToolTiped.Active)
    End Sub

    <Fact>
    Public Sub VelikostOknaSeNactePriStartuASledujeZmeny()
        ' Saved window size, width then height, one value per line, in UTF-16.
        File.WriteAllLines(Path.Combine(appPath, "okno.txt"), {"1000", "700"}, Text.Encoding.Unicode)
        spustil = False
        Dim menu = Prostredi.SpustMenu()
        Assert.Equal(1000, menu.Width)
        ' Me_Height and Me_Width are shared values the menu keeps equal to its size; a change of
        ' width to 1100 updates Me_Width at once.
        Assert.Equal(700, Me_Height)
        menu.Width = 1100
        Assert.Equal(1100, Me_Width)
    End Sub

    <Theory>
    <InlineData("ButtonTisk", GetType(FormTisk), False)>
    <InlineData("ButtonStres", GetType(FormNastavZkouseniStres), False)>
    <InlineData("ButtonStresNeznal", GetType(FormNastavZkouseniStres), True)>
    <InlineData("ButtonEditace", GetType(FormEditace), False)>
    <InlineData("ButtonCD", GetType(FormCD), False)>
    Public Sub TlacitkoOtevreSvujFormularASkryjeMenu(ByVal tlacitko As String, ByVal formular As Type, ByVal neznal As Boolean)
        Dim menu = Prostredi.SpustMenu()
        ' The shared flag is set to the opposite of the expected value, so the final check proves
        ' that the button set it: ButtonStresNeznal to True, ButtonStres to False.
        zkousetNeznal = Not neznal
        Prostredi.Klik(menu, tlacitko)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.GetType() Is formular AndAlso f.Visible)
        ' Without "Zobrazovat nápovědu" (a first start) the form's tips are off.
        Dim okno = Application.OpenForms.Cast(Of Form).Last(Function(f) f.GetType() Is formular)
        ' Finds every non-public instance property of type ToolTip on the opened form through
        ' reflection and checks that each is inactive.
        Assert.All(formular.GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(p) p.PropertyType Is GetType(ToolTip)), Sub(p) Assert.False(CType(p.GetValue(okno), ToolTip).Active))
        Assert.False(menu.Visible)
        If formular Is GetType(FormNastavZkouseniStres) Then Assert.Equal(neznal, zkousetNeznal)
    End Sub

    <Fact>
    Public Sub ObrazkyTlacitekSeStridajiAKonecUkonciProgram()
        Dim menu = Prostredi.SpustMenu()
        ' Sends enter, press and leave to each image button, so every picture-swapping handler
        ' runs at least once without error.
        For Each tlacitko In {"ButtonTisk", "ButtonCD", "ButtonEditace", "ButtonObednat", "ButtonObnovit", "ButtonZalohovat", "ButtonStresNeznal", "ButtonStres", "PictureBox1", "PictureBox2", "ButtonKonec", "Registrace"}
            For Each druh In {"MouseEnter", "MouseDown", "MouseLeave"}
                Prostredi.Udalost(menu, tlacitko, druh)
            Next
        Next
        ' ButtonKonec hides the menu.
        Prostredi.Klik(menu, "ButtonKonec")
        Assert.False(menu.Visible)
    End Sub
End Class
