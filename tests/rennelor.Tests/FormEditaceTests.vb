Imports rennelor

''' <summary>
''' The lesson editor (FormEditace with FormHledej and FormVytvoreniLekce), opened as the program opens it.
''' Lessons: 001 (RENNELOR's, recorded), 500 (the user's: "chat" not recorded, "ami" recorded).
''' </summary>
Public Class FormEditaceTests
    ''' <summary>
    ''' Set by Editor, or by a test that prepares its own folder, before Radky reads the database.
    ''' </summary>
    Private appPath As String

    Private Function Radky(ByVal dotaz As String) As List(Of String)
        ' Runs dotaz on this test's slovnik.mdb and gives one string per result row.
        Return Prostredi.Radky(appPath & "/slovnik.mdb", dotaz)
    End Function

    Private Function Editor(Optional ByVal lekce As Integer = 0, Optional ByVal dalsi As String = "") As FormEditace
        appPath = Prostredi.Priprav()
        ' dalsi is appended after the last semicolon as one more statement, for tests that need an
        ' extra lesson or word.
        Prostredi.SQL(appPath & "/slovnik.mdb", "INSERT INTO lekce (cislekce, nazevlekce, smazat, datum) VALUES ('001', 'Pozdravy', '0', '2007-01-15'), ('500', 'Moje', '0', '2008-03-01');" &
            "INSERT INTO slovicka (ang, angkomentar, ces, ceskomentar, cislekce, nahranoang, nahranoces, poradi, smazat, zkouset, zvukang, zvukces) VALUES " &
            "('bonjour', '', 'dobrý den', '', '001', 'Nahráno', 'Nahráno', '0011', '0', 1, '0011', '0011c')," &
            "('chat', '', 'kočka', '', '500', 'Nenahráno', 'Nenahráno', '5001', '0', 0, '5001', '5001c')," &
            "('ami', '', 'přítel', '', '500', 'Nahráno', 'Nahráno', '5002', '0', 0, '5002', '5002c');" & dalsi)
        Dim menu = Prostredi.SpustMenu()
        ' Cleared after the menu starts and before the editor opens, so only the editor's messages
        ' are counted.
        Dialogy.Zpravy.Clear()
        Prostredi.Klik(menu, "ButtonEditace")
        Dim okno = Application.OpenForms.OfType(Of FormEditace).Last()
        ' Index 0 is "Zobraz všechno" (every word), 1 is lesson 001 and 2 is lesson 500. Setting
        ' it reloads the grid, as the word count changing from 3 to 2 at index 2 shows.
        okno.ComboBoxLekce.SelectedIndex = lekce
        Return okno
    End Function

    <Fact>
    Public Sub Otevreni_ukaze_lekce_slovicka_a_razeni()
        Dim okno = Editor()
        Assert.Empty(Dialogy.Zpravy)
        Assert.Equal({"Zobraz všechno", "001 - Pozdravy", "500 - Moje"}, okno.ComboBoxLekce.Items.Cast(Of String)())
        Assert.Equal("3", okno.LabelPocet.Text)
        Assert.False(okno.TextAng.Visible)
        okno.ComboBoxLekce.SelectedIndex = 2
        Assert.Equal("2", okno.LabelPocet.Text)
        Assert.NotEqual("", okno.LabelDatum.Text)
        Assert.True(okno.TextAng.Visible)
        ' Sorted by the foreign word, ami comes before chat. Sorted by Czech, kočka comes before
        ' přítel, so chat comes first.
        Assert.Equal("ami", okno.DataGrid.Item(0, 0))
        okno.RadioRadCes.Checked = True
        Assert.Equal("chat", okno.DataGrid.Item(0, 0))
        Prostredi.Klik(okno, "CheckBoxVypnoutKomen")
        Assert.False(okno.TextAngKom.Visible)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Nova_lekce_dostane_cislo_nad_500_a_je_vybrana_neulozena_ohlasi_chybu()
        Dim okno = Editor()
        ' The answer is typed into the InputBox that asks for the lesson name.
        Dialogy.Odpovidej("Slovesa")
        Prostredi.Klik(okno, "ButtonNovaLekce")
        ' The user's lessons start at 500, so the next free number is 501.
        Assert.Equal({"Slovesa"}, Radky("SELECT nazevlekce FROM lekce WHERE cislekce = '501' AND smazat = '0'"))
        Assert.Equal("501 - Slovesa", okno.ComboBoxLekce.SelectedItem)
        Assert.Empty(Dialogy.Zpravy)
        ' The database file goes away while the editor is open: reading still works, writing fails.
        File.Delete(appPath & "/slovnik.mdb")
        Dialogy.Odpovidej("Slovesa")
        Prostredi.Klik(okno, "ButtonNovaLekce")
        ' Writing fails with one message, and the lesson list is left as it was.
        Assert.Equal(1, Dialogy.Zpravy.Count)
        Assert.Equal({"Zobraz všechno", "001 - Pozdravy", "500 - Moje", "501 - Slovesa"}, okno.ComboBoxLekce.Items.Cast(Of String)())
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Pridej_zapise_slovicko_prazdne_a_dvojite_odmitne()
        Dim okno = Editor(2)
        okno.TextAng.Text = "chien"
        okno.TextCes.Text = "pes"
        Prostredi.Klik(okno, "ButtonPridej")
        ' 5003c follows the lesson's highest sound number, 5002. A new word is not recorded and is
        ' marked to be tested (zkouset 1).
        Assert.Equal({"5003c|Nenahráno|1"}, Radky("SELECT zvukces || '|' || nahranoang || '|' || zkouset FROM slovicka WHERE ang = 'chien' AND cislekce = '500'"))
        Assert.Equal("3", okno.LabelPocet.Text)
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK", "OK")
        ' The first try reports a missing Czech word, so adding chien emptied TextCes. The second
        ' try repeats chat and is refused as a duplicate.
        okno.TextAng.Text = "chat"
        Prostredi.Klik(okno, "ButtonPridej")
        okno.TextAng.Text = "chat"
        okno.TextCes.Text = "kočka"
        Prostredi.Klik(okno, "ButtonPridej")
        Assert.Equal({"Musíte zadat slovíčko v cizím jazyce i jeho český překlad", "Slovíčko už v této lekci existuje nebo existovalo. Zadejte ho do jiné lekce nebo jinak např. s mezerou na konci."}, Dialogy.Zpravy)
        ' Neither refused word reached the table.
        Assert.Equal({"3"}, Radky("SELECT COUNT(*) FROM slovicka WHERE cislekce = '500'"))
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Uprava_v_tabulce_a_oznaceni_vsech_se_ulozi()
        Dim okno = Editor(2)
        ' Sorted by foreign word, row 1 is chat; column 1 holds its Czech word.
        okno.DataGrid.CurrentCell = New DataGridCell(1, 1)
        okno.DataGrid.Item(1, 1) = "kocour"
        ' Moving the current cell away commits the edit to the data before ButtonVse saves.
        okno.DataGrid.CurrentCell = New DataGridCell(0, 1)
        Prostredi.Klik(okno, "ButtonVse")
        Assert.Equal({"kocour"}, Radky("SELECT ces FROM slovicka WHERE ang = 'chat'"))
        ' ButtonVse marks every word of the lesson to be tested, so none is left at 0.
        Assert.Equal({"0"}, Radky("SELECT COUNT(*) FROM slovicka WHERE cislekce = '500' AND zkouset = 0"))
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Otevreni_bez_databaze_ohlasi_chybu()
        appPath = Prostredi.Priprav()
        Dim menu = Prostredi.SpustMenu()
        ' The database goes missing after the menu has checked it.
        File.Delete(appPath & "/slovnik.mdb")
        Dialogy.Zpravy.Clear()
        Prostredi.Klik(menu, "ButtonEditace")
        ' The editor still opens, shows one error message and lists no lesson.
        Dim okno = Application.OpenForms.OfType(Of FormEditace).Last()
        Assert.True(okno.Visible)
        Assert.Equal(1, Dialogy.Zpravy.Count)
        Assert.Empty(okno.ComboBoxLekce.Items)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Prejmenovani_a_smazani_lekce()
        Dim okno = Editor(2)
        Dialogy.Odpovidej("Zvířata")
        Prostredi.Klik(okno, "ButtonPrejmenuj")
        Assert.Equal({"Zvířata"}, Radky("SELECT nazevlekce FROM lekce WHERE cislekce = '500'"))
        Assert.Equal("500 - Zvířata", okno.ComboBoxLekce.SelectedItem)
        Assert.Empty(Dialogy.Zpravy)
        Dialogy.Odpovidej("Yes")
        ' Deleting asks first. The Yes answer marks the lesson and all its words deleted and drops
        ' the lesson from the list, leaving the all-words entry and 001.
        Prostredi.Klik(okno, "ButtonSmazLekci")
        Assert.Equal({"1"}, Radky("SELECT smazat FROM lekce WHERE cislekce = '500'"))
        Assert.Equal({"0"}, Radky("SELECT COUNT(*) FROM slovicka WHERE cislekce = '500' AND smazat = '0'"))
        Assert.Equal(2, okno.ComboBoxLekce.Items.Count)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Po_nove_lekci_se_prejmenuje_vybrana_lekce()
        ' Lesson 002 came later (an import), so the table holds it after 500.
        Dim okno = Editor(0, "INSERT INTO lekce (cislekce, nazevlekce, smazat, datum) VALUES ('002', 'Čísla', '0', '2009-01-10')")
        Dialogy.Odpovidej("Slovesa")
        Prostredi.Klik(okno, "ButtonNovaLekce")
        ' The list is ordered by number (all words, 001, 002, 500, 501) while the table holds 002
        ' after 500. Renaming must therefore follow the picked lesson's number, not its position.
        okno.ComboBoxLekce.SelectedIndex = 3
        Assert.Equal("500 - Moje", okno.ComboBoxLekce.SelectedItem)
        Dialogy.Odpovidej("Zvířata")
        Prostredi.Klik(okno, "ButtonPrejmenuj")
        Assert.Equal({"Zvířata"}, Radky("SELECT nazevlekce FROM lekce WHERE cislekce = '500'"))
        Assert.Equal({"Čísla"}, Radky("SELECT nazevlekce FROM lekce WHERE cislekce = '002'"))
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Lekce_RENNELOR_nejde_prejmenovat_ani_smazat()
        Dim okno = Editor(1)
        Dialogy.Zpravy.Clear()
        ' Lesson 001 belongs to RENNELOR: both buttons only show a message, and the lesson's name
        ' and smazat stay as they were.
        Dialogy.Odpovidej("OK", "OK")
        Prostredi.Klik(okno, "ButtonPrejmenuj")
        Prostredi.Klik(okno, "ButtonSmazLekci")
        Assert.Equal({"Lekce od RENNELOR nejdou přejmenovat", "Lekce od RENNELOR nemůžete smazat"}, Dialogy.Zpravy)
        Assert.Equal({"Pozdravy|0"}, Radky("SELECT nazevlekce || '|' || smazat FROM lekce WHERE cislekce = '001'"))
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Smazani_slovicka_ozvucene_odmitne()
        Dim okno = Editor(2)
        ' Row 0 is ami, which is recorded, so the delete is refused. Row 1 is chat, which is not
        ' recorded, and its row is removed from the table.
        okno.DataGrid.CurrentRowIndex = 0
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK")
        Prostredi.Klik(okno, "ButtonSmazat")
        Assert.Equal({"Nelze smazat, slovíčko je ozvučeno."}, Dialogy.Zpravy)
        okno.DataGrid.CurrentRowIndex = 1
        Prostredi.Klik(okno, "ButtonSmazat")
        Assert.Equal({"ami"}, Radky("SELECT group_concat(ang) FROM slovicka WHERE cislekce = '500'"))
        Assert.Equal("1", okno.LabelPocet.Text)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Smazani_slovicka_s_komentarem_nezapsanym_v_databazi_a_ve_vsech_slovickach()
        ' A comment never written is NULL in the database; the other comment is there.
        Dim okno = Editor(2, "INSERT INTO slovicka (ang, angkomentar, ces, ceskomentar, cislekce, nahranoang, nahranoces, poradi, smazat, zkouset, zvukang, zvukces) VALUES " &
            "('chien', NULL, 'pes', 'zvíře', '500', 'Nenahráno', 'Nenahráno', '5003', '0', 0, '5003', '5003c')")
        ' Sorted by foreign word the lesson holds ami, chat, chien, so row 2 is chien, whose
        ' foreign comment is NULL.
        okno.DataGrid.CurrentRowIndex = 2
        Assert.Equal("chien", okno.DataGrid.Item(2, 0))
        Prostredi.Klik(okno, "ButtonSmazat")
        Assert.Equal({"0"}, Radky("SELECT COUNT(*) FROM slovicka WHERE ang = 'chien'"))
        Assert.Equal("2", okno.LabelPocet.Text)
        ' After the reload the grid still follows a picked row: the second delete takes "chat".
        okno.DataGrid.CurrentRowIndex = 1
        Prostredi.Klik(okno, "ButtonSmazat")
        Assert.Equal({"ami"}, Radky("SELECT group_concat(ang) FROM slovicka WHERE cislekce = '500'"))
        okno.Dispose()
        ' In the all-words view the lesson is the word's own.
        okno = Editor()
        ' All words sorted by foreign word are ami, bonjour, chat, so row 2 is chat from lesson
        ' 500.
        okno.DataGrid.CurrentRowIndex = 2
        Assert.Equal("chat", okno.DataGrid.Item(2, 0))
        Prostredi.Klik(okno, "ButtonSmazat")
        Assert.Equal({"0"}, Radky("SELECT COUNT(*) FROM slovicka WHERE ang = 'chat'"))
        Assert.Equal("2", okno.LabelPocet.Text)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Hledani_a_jdi_na_oznaci_slovicko()
        Dim okno = Editor(2)
        Dialogy.Odpovidej("a")
        ' Only chat/kočka and ami contain an "a"; bonjour and dobrý den do not, so two rows are
        ' found.
        Prostredi.Klik(okno, "ButtonHledej")
        Dim hledej = Application.OpenForms.OfType(Of FormHledej)().Single()
        Assert.Equal(2, CType(hledej.Data.DataSource, DataView).Count)
        hledej.Data.CurrentRowIndex = 1
        Prostredi.Klik(hledej, "ButtonJdiNa")
        ' The editor is activated again (a window manager does it; bare Xvfb has none).
        Prostredi.Udalost(okno, Nothing, "Activated")
        Assert.Equal(1, okno.DataGrid.CurrentRowIndex)
        Assert.True(okno.ButtonHledej.Enabled)
        okno.Dispose()
    End Sub

    Private Sub VOrganizaci(ByVal nazev As String, ByVal ang As String, ByVal ces As String)
        ' Started before the click that opens the dialog, this timer ticks on the test's thread
        ' while the dialog is shown. It stops on the first tick that finds the dialog visible, so
        ' it fills the dialog only once. When nazev is Nothing, the name already in the dialog is
        ' kept.
        Dim casovac As New Timer With {.Interval = 100}
        AddHandler casovac.Tick, Sub()
                                     Dim dialog = Application.OpenForms.OfType(Of FormVytvoreniLekce)().FirstOrDefault()
                                     If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                     casovac.Stop()
                                     If nazev IsNot Nothing Then dialog.TextNazev.Text = nazev
                                     dialog.TextAng.Text = ang
                                     dialog.TextCes.Text = ces
                                     dialog.ButtonPridej.PerformClick()
                                     dialog.ButtonZavrit.PerformClick()
                                 End Sub
        casovac.Start()
    End Sub

    <Fact>
    Public Sub Organizace_slovicek_do_nove_i_posledni_lekce()
        Dim okno = Editor()
        ' Yes puts the words into a new lesson, named Čísla by VOrganizaci. The No answered below
        ' puts deux into the last lesson, 501.
        Dialogy.Odpovidej("Yes")
        VOrganizaci("Čísla", "un", "jeden")
        Prostredi.Klik(okno, "ButtonNovLek")
        Assert.Equal({"Čísla"}, Radky("SELECT nazevlekce FROM lekce WHERE cislekce = '501'"))
        Assert.Equal("501 - Čísla", okno.ComboBoxLekce.Items(3))
        Dialogy.Odpovidej("No")
        VOrganizaci(Nothing, "deux", "dva")
        Prostredi.Klik(okno, "ButtonNovLek")
        ' Both words are in lesson 501, with the order numbers 5011 and 5012.
        Assert.Equal({"5011|5012"}, Radky("SELECT group_concat(poradi, '|') FROM slovicka WHERE cislekce = '501'"))
        ' The all-words view counts the first three words plus the two new ones.
        Assert.Equal("5", okno.LabelPocet.Text)
        okno.Dispose()
    End Sub

    <Fact>
    Public Sub Napoveda_menu_konec_a_obrazky_tlacitek()
        Dim okno = Editor(2)
        ' The mouse events on every button must run without error.
        For Each tlacitko In {"ButtonSmazat", "ButtonHledej", "ButtonNovaLekce", "ButtonPrejmenuj", "ButtonSmazLekci", "ButtonNovLek", "ButtonVse", "ButtonHelp", "ButtonMenu", "ButtonKonec", "ButtonPridej"}
            For Each druh In {"MouseEnter", "MouseDown", "MouseLeave"}
                Prostredi.Udalost(okno, tlacitko, druh)
            Next
        Next
        Dim zaznam = Path.Combine(appPath, "winhlp32.log")
        Environment.SetEnvironmentVariable("WINHLP32_LOG", zaznam)
        Prostredi.Klik(okno, "ButtonHelp")
        ' A fixed wait for the help call to write its log line. Help here uses topic 40, while the
        ' CD form's help uses 60.
        Threading.Thread.Sleep(500)
        Assert.Equal("winhlp32: topic 40, file " & appPath & "\euroword.hlp", File.ReadAllText(zaznam).Trim())
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.False(okno.Visible)
        Assert.Contains(Application.OpenForms.OfType(Of FormMenu)(), Function(menu) menu.Visible)
        Prostredi.Klik(okno, "ButtonKonec")
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
