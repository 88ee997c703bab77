Imports System.Reflection
Imports rennelor

''' <summary>
''' The own-pace drill (FormZkouseniPomalu) and learning (FormZkouseniUceni), opened with the globals that
''' FormNastavZkouseniStres sets. Lessons 001 (dog, cat, sun: not recorded) and 002 (house); 003 (tree) is not chosen.
''' </summary>
Public Class FormZkouseniTests
    ''' <summary>
    ''' Set by Nastav and read by Radky and by the SQL inside the tests.
    ''' </summary>
    Private appPath As String

    Private Function Radky(ByVal dotaz As String) As List(Of String)
        ' The queries here join their columns with || into one field, so each string returned is
        ' the text of one row.
        Return Prostredi.Radky(appPath & "/slovnik.mdb", dotaz)
    End Function

    ''' <summary>
    ''' Seeds dog, cat and sun as flagged wrong with counts 3, 1 and 2; with neznal False all flags
    ''' and counts are set back to 0. Only dog's two sound files are created, each 1600 zero bytes.
    ''' </summary>
    Private Sub Nastav(ByVal neznal As Boolean, ParamArray lekce As String())
        appPath = Prostredi.Priprav()
        Prostredi.SQL(appPath & "/slovnik.mdb", "INSERT INTO lekce (cislekce, nazevlekce) VALUES ('001', 'Zvirata'), ('002', 'Dum'), ('003', 'Les');" &
            "INSERT INTO slovicka (ang, angkomentar, ces, cislekce, nahranoang, zvukang, zvukces, spatne, kolikratspatne) VALUES " &
            "('dog', 'noun', 'pes', '001', 'Nahráno', '0011', '0011c', 1, 3), ('cat', NULL, 'kočka', '001', 'Nahráno', '0012', '0012c', 1, 1)," &
            "('sun', NULL, 'slunce', '001', 'Nenahráno', '0013', '0013c', 1, 2), ('house', NULL, 'dům', '002', 'Nahráno', '0021', '0021c', 0, 0)," &
            "('tree', NULL, 'strom', '003', 'Nahráno', '0031', '0031c', 0, 0)")
        If Not neznal Then Prostredi.SQL(appPath & "/slovnik.mdb", "UPDATE slovicka SET spatne = 0, kolikratspatne = 0")
        Directory.CreateDirectory(appPath & "/lekce/001")
        File.WriteAllBytes(appPath & "/lekce/001/0011.mp3", New Byte(1599) {})
        File.WriteAllBytes(appPath & "/lekce/001/0011c.mp3", New Byte(1599) {})
        ' What the menu and FormNastavZkouseniStres set before a drill opens.
        ZkouseniPomalu.appPath = appPath
        ZkouseniPomalu.conStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & appPath & "\slovnik.mdb"
        ' The drive letter of appPath plus a colon, for example C: for a temp folder on C; Nahraj
        ' then expects the recording at C:/sound.wav.
        ZkouseniPomalu.diskName = appPath.Substring(0, 1) & ":"
        ZkouseniPomalu.Me_Width = 915
        ZkouseniPomalu.Me_Height = 670
        ' The lesson list is shared between forms and tests, so it is cleared before the new
        ' lessons are added.
        ZkouseniPomalu.vybralLekce.Clear()
        For Each cislo In lekce
            ZkouseniPomalu.vybralLekce.Add(cislo)
        Next
        ZkouseniPomalu.zkousetNeznal = neznal
        ZkouseniPomalu.zkousetPostupne = True
        ZkouseniPomalu.zkousetOzvucene = True
        ZkouseniPomalu.zkousetVPoradiJazyku = 1
        ZkouseniPomalu.nacistPosledniPozici = False
        ZkouseniPomalu.zobrazitKomAng = True
        ZkouseniPomalu.zkousetDokola = False
        ZkouseniPomalu.meziSlovicky = 1
        ZkouseniPomalu.meziDvojici = 1.5
        ZkouseniPomalu.zobrazovatNapovedu = False
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej()
    End Sub

    Private Function Otevri(Of T As {Form, New})() As T
        Dim okno As New T
        okno.Show()
        ' DoEvents lets pending window messages run before the test reads the form.
        Application.DoEvents()
        Return okno
    End Function

    ''' <summary>A tick of the form's timer, as its interval running out raises it.</summary>
    Private Sub Tik(ByVal casovac As Timer)
        ' The protected OnTick is called by reflection, which raises Tick at once whatever the
        ' Interval; DoEvents then runs what the handler queued.
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(casovac, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Sub Nahraj(ByVal okno As Form, ByVal nahrat As String, ByVal prehrat As String, ByVal nahrano As Timer)
        Dim zvuk = ZkouseniPomalu.diskName & "/sound.wav"
        ' Deleted first, so that File.Exists proves this recording made the file.
        File.Delete(zvuk)
        ' Clicked twice, as if to start and then stop the recording.
        Prostredi.Klik(okno, nahrat)
        Prostredi.Klik(okno, nahrat)
        Assert.True(File.Exists(zvuk))
        Prostredi.Klik(okno, prehrat)
        Assert.True(nahrano.Enabled)
    End Sub

    <Fact>
    Public Sub Pomalu_odpovedi_zvuk_ulozeni_a_pokracovani()
        ' Both lessons, not the missed-only mode: dog, cat and house are asked, and sun, which is
        ' not recorded, is left out, giving 1 / 3.
        Nastav(False, "001", "002")
        Dim okno = Otevri(Of FormZkouseniPomalu)()
        ' zobrazovatNapovedu is False, so the tooltips are off.
        Assert.False(okno.ToolTipPo.Active)
        Tik(okno.Timer)
        Assert.Equal({"dog", "1 / 3"}, {okno.LabelText.Text, okno.LabelPocet.Text})
        Prostredi.Klik(okno, "ButtonPlay")
        Prostredi.Klik(okno, "ButtonVim")
        Assert.Equal("pes", okno.LabelCes.Text)
        Tik(okno.Timer)
        ' While the drill is on cat, ButtonPredchoziNeznal flags dog and ButtonNevim flags cat;
        ' sun is never asked and stays at 0 0.
        Prostredi.Klik(okno, "ButtonPredchoziNeznal")
        Prostredi.Klik(okno, "ButtonNevim")
        Assert.Equal({"dog 1 2", "cat 1 2", "sun 0 0"}, Radky("SELECT ang || ' ' || spatne || ' ' || kolikratspatne FROM slovicka WHERE cislekce = '001'"))
        Nahraj(okno, "ButtonRecord", "ButtonPlayUzivatel", okno.TimerNahrano)
        ' Leaving by the menu saves the rest from the current word, clears the shared lesson list
        ' and returns to the drill settings.
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.False(okno.Visible)
        Assert.Contains(Application.OpenForms.OfType(Of FormNastavZkouseniStres)(), Function(f) f.Visible)
        Assert.Equal(0, ZkouseniPomalu.vybralLekce.Count)
        Dim ulozeno = Radky("SELECT slovicka.ang FROM save JOIN slovicka ON slovicka.id = save.id")
        Assert.Equal({"cat", "house"}, ulozeno)
        ZkouseniPomalu.nacistPosledniPozici = True
        Dim dale = Otevri(Of FormZkouseniPomalu)()
        Tik(dale.Timer)
        ' With nacistPosledniPozici the drill resumes from the save, with cat first out of 2.
        Assert.Equal({ulozeno(0), "1 / " & ulozeno.Count}, {dale.LabelText.Text, dale.LabelPocet.Text})
        dale.Dispose()
    End Sub

    <Fact>
    Public Sub Pomalu_neznal_splaci_po_jedne_a_na_konci_ohlasi_konec()
        ' Missed-only mode over 001 asks dog, cat and sun, with counts 3, 1 and 2, so all three
        ' appear here (1 / 3).
        Nastav(True, "001")
        Dim okno = Otevri(Of FormZkouseniPomalu)()
        Tik(okno.Timer)
        Assert.Equal({"dog", "1 / 3"}, {okno.LabelText.Text, okno.LabelPocet.Text})
        Prostredi.Klik(okno, "ButtonVim")
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonVim")
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonNevim")
        ' Each known answer pays off one miss: dog goes from 3 to 2 and keeps its flag, cat goes
        ' from 1 to 0 and loses it, and sun's miss raises its count from 2 to 3.
        Assert.Equal({"dog 1 2", "cat 0 0", "sun 1 3"}, Radky("SELECT ang || ' ' || spatne || ' ' || kolikratspatne FROM slovicka WHERE cislekce = '001'"))
        Assert.True(okno.TimerDialog.Enabled)
        ' At the end a timer raises the closing message; its OK answer is queued before the tick,
        ' and then the settings form shows.
        Dialogy.Odpovidej("OK")
        Tik(okno.TimerDialog)
        Assert.Contains(Dialogy.Zpravy, Function(z) z.StartsWith("Zkoušení vybraných slovíček je u konce"))
        Assert.Contains(Application.OpenForms.OfType(Of FormNastavZkouseniStres)(), Function(f) f.Visible)
    End Sub

    <Fact>
    Public Sub Pomalu_dokola_zaradi_znovu_predchozi_neznale_i_posledni_slovicko_a_ulozi_je_jednou()
        Nastav(False, "001")
        ZkouseniPomalu.zkousetDokola = True
        Dim okno = Otevri(Of FormZkouseniPomalu)()
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonVim")
        Tik(okno.Timer)
        ' Known-words mode over 001 gives dog and cat; marking dog missed while on cat, the last
        ' word, still queues dog again, so the count grows to 3 and the timer keeps running.
        Prostredi.Klik(okno, "ButtonPredchoziNeznal")
        Prostredi.Klik(okno, "ButtonVim")
        Assert.True(okno.Timer.Enabled)
        Tik(okno.Timer)
        Assert.Equal({"dog", "3 / 3"}, {okno.LabelText.Text, okno.LabelPocet.Text})
        okno.Dispose()
        ' Only dog (missed 3 times) to drill: missed once more, then known on the last place, it comes again.
        Nastav(True, "001")
        Prostredi.SQL(appPath & "/slovnik.mdb", "UPDATE slovicka SET spatne = 0 WHERE ang <> 'dog'")
        ZkouseniPomalu.zkousetDokola = True
        okno = Otevri(Of FormZkouseniPomalu)()
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonNevim")
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonVim")
        Assert.True(okno.Timer.Enabled)
        Tik(okno.Timer)
        Assert.Equal({"dog", "3 / 3"}, {okno.LabelText.Text, okno.LabelPocet.Text})
        ' After one miss and one known answer, dog ends with its flag at 1 and its count back at
        ' 3.
        Assert.Equal({"1 3"}, Radky("SELECT spatne || ' ' || kolikratspatne FROM slovicka WHERE ang = 'dog'"))
        ' Queued twice when left, then left again: each save keeps the place.
        Prostredi.Klik(okno, "ButtonNevim")
        Prostredi.Klik(okno, "ButtonMenu")
        ZkouseniPomalu.nacistPosledniPozici = True
        okno = Otevri(Of FormZkouseniPomalu)()
        Tik(okno.Timer)
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.Empty(Dialogy.Zpravy)
        ' saveneznal holds dog once, even though dog was queued more than once.
        Assert.Equal({"dog"}, Radky("SELECT slovicka.ang FROM saveneznal JOIN slovicka ON slovicka.id = saveneznal.id"))
    End Sub

    <Fact>
    Public Sub Pomalu_bez_slovicek_ohlasi_to_a_vrati_na_vyber_lekci()
        ' Lesson 009 was never seeded, so the drill opens empty: the message shows and the timer
        ' and play button are off, yet the menu button still leads back.
        Nastav(False, "009")
        Dialogy.Odpovidej("OK")
        Dim okno = Otevri(Of FormZkouseniPomalu)()
        Assert.Equal({"Nevybrali jste žádné slovíčka. Vyberte je znovu."}, Dialogy.Zpravy)
        Assert.False(okno.Timer.Enabled)
        Assert.False(okno.ButtonPlay.Enabled)
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.Contains(Application.OpenForms.OfType(Of FormNastavZkouseniStres)(), Function(f) f.Visible)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Uceni_listovani_prehravani_nahravani_ulozeni_a_pokracovani()
        Nastav(False, "001", "002")
        Dim okno = Otevri(Of FormZkouseniUceni)()
        ' The first pair shows at once with its English comment, because zobrazitKomAng is True;
        ' sun, not recorded, is left out, which makes 3 in all.
        Assert.Equal({"dog", "pes", "noun", "1/3"}, {okno.LabelOtazka.Text, okno.LabelOdpoved.Text, okno.LabelKomen.Text, okno.LabelPocet.Text})
        Assert.False(okno.ToolTipUc.Active)
        Prostredi.Klik(okno, "ButtonVpred")
        Assert.Equal({"cat", "2/3"}, {okno.LabelOtazka.Text, okno.LabelPocet.Text})
        Prostredi.Klik(okno, "ButtonPosledni")
        Assert.Equal({"house", "3/3"}, {okno.LabelOtazka.Text, okno.LabelPocet.Text})
        ' LabelKonec shows only on the last pair, and going back hides it.
        Assert.True(okno.LabelKonec.Visible)
        Prostredi.Klik(okno, "ButtonZpet")
        Assert.False(okno.LabelKonec.Visible)
        Prostredi.Klik(okno, "ButtonPrvni")
        Assert.Equal("dog", okno.LabelOtazka.Text)
        ' The question twice: after its first play the question repeats (no pause to the answer yet).
        Prostredi.Klik(okno, "ComboBoxOtazka")
        Prostredi.Klik(okno, "ButtonPrehrat")
        Assert.True(okno.TimerPrehrat.Enabled)
        Tik(okno.TimerPrehrat)
        Assert.Equal(100 + 1000, okno.TimerPrehrat.Interval)
        ' Play all: the question twice, the answer, then the next pair.
        Prostredi.Klik(okno, "ButtonPrvni")
        Prostredi.Klik(okno, "ButtonSpustit")
        For i = 1 To 4
            Tik(okno.TimerPorad)
        Next
        Assert.Equal({"cat", "2/3"}, {okno.LabelOtazka.Text, okno.LabelPocet.Text})
        Prostredi.Klik(okno, "ButtonSpustit")
        ' A second click on ButtonSpustit stops the play-all timer.
        Assert.False(okno.TimerPorad.Enabled)
        Prostredi.Klik(okno, "CheckBoxOdpovedZvuk")
        Assert.False(okno.ComboBoxOdpoved.Enabled)
        Prostredi.Klik(okno, "CheckBoxOtazkaText")
        Assert.False(okno.LabelOtazka.Visible)
        okno.TrackBarMeziSlovicky.Value = 4
        ' Setting Value from code raises ValueChanged but not Scroll, so Scroll is raised here as
        ' a drag would raise it.
        Prostredi.Udalost(okno, "TrackBarMeziSlovicky", "Scroll")
        Assert.Equal("2 s", okno.LabelMeziSlovicky.Text)
        Nahraj(okno, "ButtonRec", "ButtonRecPlay", okno.TimerNahrano)
        ' Leaving saves from the current pair, cat, to the end; resuming starts again from cat,
        ' out of 2.
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.Empty(Dialogy.Zpravy)
        Assert.Contains(Application.OpenForms.OfType(Of FormNastavZkouseniStres)(), Function(f) f.Visible)
        Dim ulozeno = Radky("SELECT slovicka.ang FROM saveuceni JOIN slovicka ON slovicka.id = saveuceni.id")
        Assert.Equal({"cat", "house"}, ulozeno)
        ZkouseniPomalu.nacistPosledniPozici = True
        Dim dale = Otevri(Of FormZkouseniUceni)()
        Assert.Equal({"cat", "1/" & ulozeno.Count}, {dale.LabelOtazka.Text, dale.LabelPocet.Text})
        dale.Dispose()
    End Sub

    <Fact>
    Public Sub Uceni_neznal_jen_nahrana_slovicka()
        ' Missed-only learning keeps only recorded words, so it shows dog and cat, drops sun and
        ' raises no message, unlike the drill, which also asks sun.
        Nastav(True, "001")
        Dim okno = Otevri(Of FormZkouseniUceni)()
        Assert.Empty(Dialogy.Zpravy)
        Assert.Equal({"dog", "1/2"}, {okno.LabelOtazka.Text, okno.LabelPocet.Text})
        Prostredi.Klik(okno, "ButtonPosledni")
        Assert.Equal("cat", okno.LabelOtazka.Text)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Napoveda_menu_konec_a_obrazky_tlacitek()
        Nastav(False, "001")
        Dim zaznam = Path.Combine(appPath, "winhlp32.log")
        Environment.SetEnvironmentVariable("WINHLP32_LOG", zaznam)
        Dim pomalu = Otevri(Of FormZkouseniPomalu)()
        Dim uceni = Otevri(Of FormZkouseniUceni)()
        For Each okno As Form In {pomalu, uceni}
            ' Designer controls declared WithEvents are properties in VB, so the non-public
            ' PictureBox properties that hold a value are the image buttons; each must still have
            ' an image after enter, down and leave.
            For Each tlacitko In okno.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(p) p.PropertyType Is GetType(PictureBox) AndAlso p.GetValue(okno) IsNot Nothing)
                For Each druh In {"MouseEnter", "MouseDown", "MouseLeave"}
                    Prostredi.Udalost(okno, tlacitko.Name, druh)
                Next
                Assert.NotNull(CType(tlacitko.GetValue(okno), PictureBox).Image)
            Next
            Prostredi.Klik(okno, "ButtonHelp")
        Next
        ' The two help clicks log one line each, and topics 80 and 70 must both appear.
        Threading.Thread.Sleep(500)
        Assert.Contains(File.ReadAllLines(zaznam), Function(r) r = "winhlp32: topic 80, file " & appPath & "\euroword.hlp")
        Assert.Contains(File.ReadAllLines(zaznam), Function(r) r = "winhlp32: topic 70, file " & appPath & "\euroword.hlp")
        ' ButtonHlavniMenu goes to the main menu and clears the shared lesson list.
        Prostredi.Klik(pomalu, "ButtonHlavniMenu")
        Assert.False(pomalu.Visible)
        Assert.Contains(Application.OpenForms.OfType(Of FormMenu)(), Function(menu) menu.Visible)
        Assert.Equal(0, ZkouseniPomalu.vybralLekce.Count)
        ' ButtonKonec on the learning form saves its place and closes every form; the form never
        ' moved, so the save has two rows, dog and cat.
        Prostredi.Klik(uceni, "ButtonKonec")
        Assert.Equal({"2"}, Radky("SELECT count(*) FROM saveuceni"))
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
