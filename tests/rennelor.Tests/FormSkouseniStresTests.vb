' Drill setup (FormNastavZkouseniStres) and the timed drill (FormSkouseniStres), as the program opens them.
Public Class FormSkouseniStresTests
    Implements IDisposable

    ''' <summary>
    ''' Set by Otevri, so a test must call Otevri before it uses Sql or Slovo.
    ''' </summary>
    Private appPath As String

    Private Function Sql(ByVal dotaz As String) As String
        ' Joins the result rows with commas; ids 1, 2 and 3 give "1,2,3".
        Return String.Join(",", Prostredi.Radky(appPath & "/slovnik.mdb", dotaz))
    End Function

    ' spatne and kolikratspatne of one word
    Private Function Slovo(ByVal id As Integer) As String
        ' Gives both counters separated by a space, for example "1 2" for father as inserted.
        Return Sql("select spatne || ' ' || kolikratspatne from slovicka where id=" & id)
    End Function

    ' Lessons 001 mother, father (1/2), sister (1/1); 002 bread; 003 cat (1/1); 004 deleted.
    Private Function Otevri(ByVal neznal As Boolean) As FormNastavZkouseniStres
        ' Each call prepares a fresh folder, so these rows are the only lessons and words. The
        ' tests address the words by ids 1 to 5 in insert order, mother to cat.
        appPath = Prostredi.Priprav()
        ' Lesson 004 has smazat '1', so the setup list shows only the other three, as the count of
        ' 3 asserted later confirms.
        Prostredi.SQL(appPath & "/slovnik.mdb", "insert into lekce (cislekce, nazevlekce, smazat) values ('001','Rodina','0'), ('002','Jídlo','0'), ('003','Zvířata','0'), ('004','Smazaná','1');" &
            "insert into slovicka (ang, ces, cislekce, zvukang, zvukces, nahranoang, smazat, spatne, kolikratspatne) values " &
            "('mother','matka','001','a1','c1','Nahráno','0',0,0), ('father','otec','001','a2','c2','Nahráno','0',1,2), ('sister','sestra','001','a3','c3','Nahráno','0',1,1)," &
            "('bread','chléb','002','a4','c4','Nahráno','0',0,0), ('cat','kočka','003','a5','c5','Nahráno','0',1,1)")
        ' Starts the menu and clicks the drill button; neznal chooses the variant that tests only
        ' words marked as wrong.
        Prostredi.Klik(Prostredi.SpustMenu(), If(neznal, "ButtonStresNeznal", "ButtonStres"))
        ' Last() takes the newest setup form, because forms from earlier steps may still be open.
        Return Application.OpenForms.OfType(Of FormNastavZkouseniStres).Last()
    End Function

    ' Picks the lessons (list indexes) in order and starts; the drill's timer is held so the test lets it tick.
    Private Function Spust(ByVal nastav As FormNastavZkouseniStres, ByVal ParamArray lekce As Integer()) As FormSkouseniStres
        For Each i In lekce
            nastav.ListLekce.SetItemChecked(i, True)
        Next
        ' Every drill here starts with CheckBoxPostupne on, so the tests can predict each word
        ' that appears.
        nastav.CheckBoxPostupne.Checked = True
        Prostredi.Klik(nastav, "ButtonSpustit")
        Dim stres = Application.OpenForms.OfType(Of FormSkouseniStres).Last()
        ' Stops the main timer, so nothing advances until a test calls Tik.
        stres.Timer.Stop()
        Return stres
    End Function

    ' Lets one of the drill's timers fire once.
    Private Sub Tik(ByVal casovac As Timer, ByVal stres As FormSkouseniStres)
        ' Keeps the counter and the Czech label as they are now; the wait ends once either
        ' changes, which shows the tick ran.
        Dim pred = stres.LabelPocet.Text & stres.LabelCes.Text
        ' With a 1 ms interval, the tick comes at the next message pumping inside Cekej.
        casovac.Interval = 1
        casovac.Start()
        Cekej(Function() stres.LabelPocet.Text & stres.LabelCes.Text <> pred)
        ' Both timers are stopped again, so a handler that restarts them cannot advance the drill
        ' past the step being waited for.
        stres.Timer.Stop()
        stres.TimerMeziSlovicky.Stop()
    End Sub

    Private Sub Cekej(ByVal podminka As Func(Of Boolean))
        ' Polls for up to 10 s, pumping messages every 20 ms so timers and handlers run on this
        ' thread. On timeout it returns quietly and leaves the failure to the next assertion.
        Dim konec = Now.AddSeconds(10)
        Do Until podminka() OrElse Now > konec
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub KonecUloziPoziciAZavre()
        Dim stres = Spust(Otevri(False), 0)
        Tik(stres.Timer, stres)
        Prostredi.Klik(stres, "ButtonKonec")
        ' One tick into lesson 001, the saved position holds ids 1 to 3, the words of that lesson.
        Assert.Equal("1,2,3", Sql("select id from savestres order by id"))
        Assert.False(stres.Visible)
    End Sub

    <Fact>
    Public Sub NastaveniOtevreZkouseniSVybranymiLekcemi()
        Dim nastav = Otevri(False)
        Assert.Equal(3, nastav.ListLekce.Items.Count)
        nastav.RadioCeskyCizi.Checked = True
        ' Value 4 shows as "2 s" below, half a second per step.
        nastav.TrackBarMeziSlovicky.Value = 4
        Dim stres = Spust(nastav, 0, 2)
        Assert.False(nastav.Visible)
        ' List items 0 and 2 are lessons 001 and 003, with three words and one word, so the
        ' counter reads "0 / 4".
        Assert.Equal("0 / 4", stres.LabelPocet.Text)
        Assert.Equal("2 s", stres.LabelMeziSlovicky.Text)
        Assert.False(stres.ToolTipAu.Active)
        Tik(stres.Timer, stres)
        ' In the Czech-to-foreign direction, the first word shows its Czech text, matka.
        Assert.Equal("matka", stres.LabelText.Text)
    End Sub

    <Fact>
    Public Sub NeznalZkousiJenSpatnaSlovicka()
        ' With lessons 001 and 002, only father and sister have spatne 1, hence "0 / 2".
        Assert.Equal("0 / 2", Spust(Otevri(True), 0, 1).LabelPocet.Text)
    End Sub

    ' No word to drill in any of the three drills: the message, then only the way back and the end are live.
    <Theory>
    <InlineData("RadioStres")>
    <InlineData("RadioPomalu")>
    <InlineData("RadioUceni")>
    Public Sub NeznalBezSpatnychSlovVraciNaVyberLekci(ByVal druh As String)
        Dim nastav = Otevri(True)
        CType(nastav.Controls.Find(druh, True)(0), RadioButton).Checked = True
        ' Item 1 is lesson 002, whose only word, bread, has spatne 0, so the neznal drill has
        ' nothing to ask.
        nastav.ListLekce.SetItemChecked(1, True)
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK")
        Prostredi.Klik(nastav, "ButtonSpustit")
        Dim drill = Application.OpenForms.Cast(Of Form).Last()
        Assert.Equal({"Nevybrali jste žádné slovíčka. Vyberte je znovu."}, Dialogy.Zpravy)
        ' The names of the enabled controls, sorted in descending order, must be exactly these
        ' two.
        Assert.Equal({"ButtonMenu", "ButtonKonec"}, drill.Controls.Cast(Of Control).Where(Function(c) c.Enabled).Select(Function(c) c.Name).OrderByDescending(Function(n) n))
        Prostredi.Klik(drill, "ButtonMenu")
        Assert.False(drill.Visible)
        Assert.True(Application.OpenForms.OfType(Of FormNastavZkouseniStres).Last().Visible)
    End Sub

    <Fact>
    Public Sub BezLekceHlasiZpravuAZustane()
        Dim nastav = Otevri(False)
        ' The count before the click shows that no drill form opens when no lesson is checked.
        Dim pred = Application.OpenForms.OfType(Of FormSkouseniStres).Count()
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK")
        Prostredi.Klik(nastav, "ButtonSpustit")
        Assert.Equal({"Nevybrali jste žádné slovíčka. Vyberte je znovu."}, Dialogy.Zpravy)
        Assert.Equal(pred, Application.OpenForms.OfType(Of FormSkouseniStres).Count())
        Assert.True(nastav.Visible)
    End Sub

    <Fact>
    Public Sub ZkouseniNaCasAzKonci()
        ' Items 1 and 2 are lessons 002 and 003, so bread comes first and then cat.
        Dim stres = Spust(Otevri(False), 1, 2)
        Tik(stres.Timer, stres)
        Assert.Equal("bread", stres.LabelText.Text)
        Assert.Equal("1 / 2", stres.LabelPocet.Text)
        Prostredi.Klik(stres, "ButtonVim")
        Assert.Equal("chléb", stres.LabelCes.Text)
        Assert.Equal("0 0", Slovo(4))
        Tik(stres.Timer, stres)
        ' After the next tick, bread is marked as the previous word not known, and its counters go
        ' from 0 0 to 1 2.
        Prostredi.Klik(stres, "ButtonPredchoziNeznal")
        Assert.Equal("1 2", Slovo(4))
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK")
        ' ButtonNevim raises cat from 1 1 to 1 2. As the last word, it ends the drill, and the
        ' setup form is shown again.
        Prostredi.Klik(stres, "ButtonNevim")
        Assert.Equal("1 2", Slovo(5))
        ' The end message comes after the click returns, so the test waits for it.
        Cekej(Function() Dialogy.Zpravy.Count > 0)
        Assert.StartsWith("Zkoušení vybraných slovíček je u konce.", Dialogy.Zpravy.Single())
        Assert.True(Application.OpenForms.OfType(Of FormNastavZkouseniStres).Last().Visible)
    End Sub

    ' Repeat mode: the word marked as previously not known comes round again, not the one on screen, and is saved once.
    <Fact>
    Public Sub DokolaPredchoziNeznalZaradiPredchoziZnovu()
        Dim nastav = Otevri(False)
        nastav.CheckBoxDokola.Checked = True
        Dim stres = Spust(nastav, 1, 2)
        Tik(stres.Timer, stres)
        Prostredi.Klik(stres, "ButtonVim")
        Tik(stres.Timer, stres)
        Assert.Equal("cat", stres.LabelText.Text)
        Prostredi.Klik(stres, "ButtonPredchoziNeznal")
        Assert.Equal("1 2", Slovo(4))
        Prostredi.Klik(stres, "ButtonVim")
        Tik(stres.Timer, stres)
        ' The re-queued bread comes as a third step, so the counter reads "3 / 3".
        Assert.Equal("3 / 3", stres.LabelPocet.Text)
        Assert.Equal("bread", stres.LabelText.Text)
        ' Not known again, then left: the word queued twice is saved once, so the drill resumes and saves again.
        Prostredi.Klik(stres, "ButtonNevim")
        Prostredi.Klik(stres, "ButtonMenu")
        ' Bread was queued twice, yet the saved position holds its id 4 only once.
        Assert.Equal("4", Sql("select id from savestres"))
        nastav = Application.OpenForms.OfType(Of FormNastavZkouseniStres).Last()
        nastav.CheckBoxPosledniPozice.Checked = True
        Dialogy.Zpravy.Clear()
        ' No lessons are checked: CheckBoxPosledniPozice alone supplies the words, and the empty
        ' message log shows no "no words" dialog appeared.
        Dim znovu = Spust(nastav)
        Tik(znovu.Timer, znovu)
        Prostredi.Klik(znovu, "ButtonMenu")
        Assert.Empty(Dialogy.Zpravy)
        Assert.Equal("4", Sql("select id from savestres"))
    End Sub

    <Fact>
    Public Sub PauzaSlideryASkryvaniTextu()
        Dim nastav = Otevri(False)
        nastav.CheckBoxOzvucene.Checked = True
        Dim stres = Spust(nastav, 0)
        Prostredi.Klik(stres, "ButtonPauze")
        ' The first click starts the held timer and the second stops it.
        Assert.True(stres.Timer.Enabled)
        Prostredi.Klik(stres, "ButtonPauze")
        Assert.False(stres.Timer.Enabled)
        stres.TrackBarMeziDvojici.Value = 7
        Prostredi.Udalost(stres, "TrackBarMeziDvojici", "Scroll")
        ' Slider value 7 gives 3.5 s at half a second per step. The label's decimal separator
        ' follows the culture, so a comma is replaced before the comparison.
        Assert.Equal(3.5, ZkouseniPomalu.meziDvojici)
        Assert.Equal("3.5 s", stres.LabelMeziDvojici.Text.Replace(",", "."))
        Prostredi.Klik(stres, "CheckBoxZkrytTextAng")
        Assert.False(stres.LabelText.Visible)
        Prostredi.Klik(stres, "CheckBoxZkrytKomAng")
        Assert.True(stres.LabelKomen.Visible)
    End Sub

    <Fact>
    Public Sub NeznalVimSnizujeAzOdznaci()
        Dim stres = Spust(Otevri(True), 0)
        Tik(stres.Timer, stres)
        Prostredi.Klik(stres, "ButtonVim")
        ' In the neznal drill, ButtonVim on father lowers its counters from 1 2 to 1 1.
        Assert.Equal("1 1", Slovo(2))
        Tik(stres.Timer, stres)
        Prostredi.Klik(stres, "ButtonVim")
        ' ButtonVim on sister lowers 1 1 to 0 0, which removes its wrong mark.
        Assert.Equal("0 0", Slovo(3))
    End Sub

    <Fact>
    Public Sub NeodpovezeneSlovickoJeSpatne()
        Dim stres = Spust(Otevri(False), 0)
        Tik(stres.Timer, stres)
        ' Letting the between-words timer fire without an answer counts mother as wrong: 0 0
        ' becomes 1 2, and the Czech text is shown.
        Tik(stres.TimerMeziSlovicky, stres)
        Assert.Equal("1 2", Slovo(1))
        Assert.Equal("matka", stres.LabelCes.Text)
    End Sub

    <Fact>
    Public Sub ZvukSlovickaSePrehraje()
        Dim stres = Spust(Otevri(False), 0)
        Directory.CreateDirectory(appPath & "/lekce/001")
        ' The sound files hold 1600 and 3200 bytes and are written after the drill starts but
        ' before its first tick.
        File.WriteAllBytes(appPath & "/lekce/001/a1.mp3", New Byte(1599) {})
        File.WriteAllBytes(appPath & "/lekce/001/c1.mp3", New Byte(3199) {})
        Tik(stres.Timer, stres)
        Assert.Equal(1500 + 100, stres.TimerMeziSlovicky.Interval)
    End Sub

    <Fact>
    Public Sub UlozeniPoziceAPokracovani()
        Dim stres = Spust(Otevri(True), 0, 2)
        Tik(stres.Timer, stres)
        Tik(stres.Timer, stres)
        Assert.Equal("sister", stres.LabelText.Text)
        Prostredi.Klik(stres, "ButtonMenu")
        ' Two ticks into father, sister and cat, the neznal save holds the words not yet done,
        ' sister (3) and cat (5), and the ordinary save table stays empty.
        Assert.Equal("3,5", Sql("select id from savestresneznal order by id"))
        Assert.Equal("0", Sql("select count(*) from savestres"))
        Dim nastav = Application.OpenForms.OfType(Of FormNastavZkouseniStres).Last()
        Assert.True(nastav.Visible)
        nastav.CheckBoxPosledniPozice.Checked = True
        Dim znovu = Spust(nastav)
        Tik(znovu.Timer, znovu)
        ' Resuming from the saved position starts at sister and then moves on to cat.
        Assert.Equal("sister", znovu.LabelText.Text)
        Tik(znovu.Timer, znovu)
        Assert.Equal("cat", znovu.LabelText.Text)
    End Sub

    <Fact>
    Public Sub NapovedaMenuAObrazky()
        Dim nastav = Otevri(False)
        Dim stres = Spust(nastav, 0)
        For Each tlacitko In {"ButtonVim", "ButtonNevim", "ButtonPredchoziNeznal", "ButtonMenu", "ButtonHelp", "ButtonKonec", "ButtonHlavniMenu"}
            For Each druh In {"MouseEnter", "MouseDown", "MouseLeave"}
                Prostredi.Udalost(stres, tlacitko, druh)
            Next
            If tlacitko <> "ButtonHlavniMenu" Then Assert.Equal(PictureBoxSizeMode.StretchImage, CType(stres.Controls(tlacitko), PictureBox).SizeMode)
        Next
        Prostredi.Udalost(stres, "ButtonPauze", "MouseEnter")
        Assert.Equal(PictureBoxSizeMode.StretchImage, stres.ButtonPauze.SizeMode)

        Dim zaznam = Path.Combine(appPath, "winhlp32.log")
        Environment.SetEnvironmentVariable("WINHLP32_LOG", zaznam)
        Prostredi.Klik(stres, "ButtonHelp")
        Cekej(Function() File.Exists(zaznam))
        ' The drill's help button opens topic 90 of the same help file the menu uses.
        Assert.Equal("winhlp32: topic 90, file " & appPath & "\euroword.hlp", File.ReadAllText(zaznam).Trim())

        Dim menu = Application.OpenForms.OfType(Of FormMenu).Count()
        Prostredi.Klik(stres, "ButtonHlavniMenu")
        ' ButtonHlavniMenu saves the position before it leaves, so mother's id 1 is in savestres.
        Assert.Equal("1", Sql("select count(*) from savestres where id=1"))
        Assert.False(stres.Visible)
        Prostredi.Klik(nastav, "ButtonMenu")
        ' Two new menus exist: one opened by ButtonHlavniMenu and one by the setup form's
        ' ButtonMenu.
        Assert.Equal(menu + 2, Application.OpenForms.OfType(Of FormMenu).Count())
    End Sub

End Class
