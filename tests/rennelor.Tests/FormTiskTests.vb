Imports System.Text.RegularExpressions
Imports rennelor

''' <summary>
''' Printing (FormTisk), opened as the program opens it. Lessons: 001 Zvířata (dog/pes unknown, cat, bird;
''' fish not to be tested), 002 Věty (two sentences), 003 with no word to test (not listed).
''' A print writes HTML into the chosen .rtf and copies it to .html; the tests read the words of the pages.
''' </summary>
Public Class FormTiskTests
    Implements IDisposable
    ''' <summary>
    ''' Set by Tisk, or directly, before any print; Tiskni, Radku and the file checks resolve names
    ''' against it.
    ''' </summary>
    Private appPath As String

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied with ToArray because disposing a form removes it from
        ' Application.OpenForms during the loop; closing every form leaves none for the next test.
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
    End Sub

    Private Function Tisk() As FormTisk
        appPath = Prostredi.Priprav()
        ' The zkouset and spatne columns decide what each print offers: zkouset 0 keeps fish and
        ' all of 003 out, and spatne 1 marks dog alone as missed.
        Prostredi.SQL(appPath & "/slovnik.mdb", "INSERT INTO lekce (cislekce, nazevlekce, smazat) VALUES ('001', 'Zvířata', '0'), ('002', 'Věty', '0'), ('003', 'Prázdná', '0');" &
            "INSERT INTO slovicka (ang, angkomentar, ces, ceskomentar, cislekce, smazat, zkouset, spatne) VALUES " &
            "('dog', 'n.', 'pes', 'm.', '001', '0', 1, 1), ('cat', '', 'kočka', '', '001', '0', 1, 0), ('bird', '', 'pták', '', '001', '0', 1, 0)," &
            "('fish', '', 'ryba', '', '001', '0', 0, 0), ('I have a dog', '', 'Mám psa', '', '002', '0', 1, 0)," &
            "('The cat is black', '', 'Kočka je černá', '', '002', '0', 1, 0), ('sun', '', 'slunce', '', '003', '0', 0, 0)")
        Return Otevri()
    End Function

    Private Function Otevri() As FormTisk
        Prostredi.Klik(Prostredi.SpustMenu(), "ButtonTisk")
        ' The last FormTisk is the one just opened from the menu; the audio CD test calls this
        ' without Tisk so it can lay out files first.
        Return Application.OpenForms.OfType(Of FormTisk).Last()
    End Function

    ''' <summary>Prints with the answers given (shuffle Yes/No, file name) and returns the page's words.</summary>
    Private Function Tiskni(ByVal okno As FormTisk, ByVal michat As String, ByVal jmeno As String) As String()
        Dim soubor = Path.Combine(appPath, jmeno & ".rtf")
        ' Answers are given in the order the print asks for them: the shuffle question first, then
        ' the save path.
        Dialogy.Odpovidej(michat, soubor)
        Prostredi.Klik(okno, "ButtonTisk")
        Assert.Equal(Slova(soubor), Slova(Path.Combine(appPath, jmeno & ".html")))
        Return Slova(soubor)
    End Function

    ''' <summary>The texts of the page, without the dotted lines left to write on.</summary>
    Private Function Slova(ByVal soubor As String) As String()
        ' Takes the text between each '>' and the next '<', trimmed; empty runs, the exact text
        ' &nbsp and runs of dots only are dropped, so <td> dog </td> gives dog and <td>.....</td>
        ' gives nothing.
        Return Regex.Matches(File.ReadAllText(soubor), ">([^<>]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value.Trim()).
            Where(Function(t) t <> "" AndAlso t <> "&nbsp" AndAlso t.Trim("."c) <> "").ToArray()
    End Function

    Private Function Radku(ByVal soubor As String) As Integer
        Return Regex.Matches(File.ReadAllText(Path.Combine(appPath, soubor)), "<tr>").Count
    End Function

    <Fact>
    Public Sub Otevreni_ukaze_lekce_se_slovicky_k_zkouseni()
        Dim okno = Tisk()
        ' Fields are joined as number, name, words to test, words flagged wrong and the pick
        ' column; 001 gives 3|1 from dog, cat and bird with only dog wrong.
        Dim radky = CType(okno.DataGrid.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) String.Join("|", r.Row.ItemArray))
        Assert.Equal({"001|Zvířata|3|1|False", "002|Věty|2|0|False"}, radky)
        Assert.True(okno.RadioTiskA.Checked)
        Assert.False(okno.GBTest.Enabled)
        Assert.False(okno.GroupBoxAudioCD.Visible)
    End Sub

    <Fact>
    Public Sub Seznam_jeden_a_dva_sloupce_komentare_neznama_michani()
        Dim okno = Tisk()
        ' True in the fifth cell of row 0 picks lesson 001.
        okno.DataGrid(0, 4) = True
        ' The empty comments of cat and bird are filtered out by Slova.
        Assert.Equal({"Zvířata", "dog", "n.", "pes", "m.", "cat", "kočka", "bird", "pták"}, Tiskni(okno, "No", "seznam"))
        Assert.Equal(3, Radku("seznam.rtf"))
        ' After this click the same three words take 2 rows instead of 3, which fits two to a row
        ' with 3/2 rounded up; RadioNe then drops the comments.
        Prostredi.Klik(okno, "ComboBoxPocet")
        okno.RadioNe.Checked = True
        Assert.Equal({"Zvířata", "dog", "pes", "cat", "kočka", "bird", "pták"}, Tiskni(okno, "No", "seznam"))
        Assert.Equal(2, Radku("seznam.rtf"))
        okno.RadioNeznal.Checked = True
        Assert.Equal({"Zvířata", "dog", "pes"}, Tiskni(okno, "No", "seznam"))
        okno.RadioVse.Checked = True
        ' The shuffled order is compared sorted; ordinal sorting puts Zvířata first because an
        ' upper-case Z comes before lower-case letters.
        Dim michane = Tiskni(okno, "Yes", "michane")
        Assert.Equal({"Zvířata", "bird", "cat", "dog", "kočka", "pes", "pták"}, michane.OrderBy(Function(s) s, StringComparer.Ordinal))
        ' Answering No again restores the seeded order.
        Assert.Equal({"Zvířata", "dog", "pes", "cat", "kočka", "bird", "pták"}, Tiskni(okno, "No", "seznam"))
    End Sub

    <Fact>
    Public Sub Karticky_slovicko_a_preklad_na_radku()
        Dim okno = Tisk()
        okno.DataGrid(0, 4) = True
        okno.RadioTiskK.Checked = True
        Assert.Equal({"Zvířata", "dog", "n.", "pes", "m.", "cat", "kočka", "bird", "pták"}, Tiskni(okno, "No", "karticky"))
        ' Three words give three rows, each word sharing a row with its translation.
        Assert.Equal(3, Radku("karticky.rtf"))
    End Sub

    <Fact>
    Public Sub Test_pocet_smer_rozlozeni_a_reseni()
        Dim okno = Tisk()
        okno.DataGrid(0, 4) = True
        okno.DataGrid(1, 4) = True
        okno.RadioButtonTest.Checked = True
        Assert.True(okno.GBTest.Enabled And okno.GroupBox2.Enabled And Not okno.GroupBoxKomen.Enabled)
        okno.TBPocet.Text = "3"
        ' Asking for three from lessons 001 and 002 takes dog, cat and bird in seeded order; the
        ' sheet shows one side only and the Reseni file shows both.
        Assert.Equal({"Test", "dog", "cat", "bird"}, Tiskni(okno, "No", "test"))
        Assert.Equal({"Test", "dog", "pes", "cat", "kočka", "bird", "pták"}, Slova(Path.Combine(appPath, "testReseni.html")))
        Prostredi.Klik(okno, "CBZkPoc")
        okno.RadioButtonCA.Checked = True
        okno.TBPocet.Text = "9"
        ' 9 is more than the 5 testable items (3 words and 2 sentences), so all 5 print and the
        ' box is reset to 5.
        Assert.Equal({"Test", "pes", "kočka", "pták", "Mám psa", "Kočka je černá"}, Tiskni(okno, "No", "test2"))
        Assert.Equal("5", okno.TBPocet.Text)
        Assert.Equal(3, Radku("test2.rtf"))
        Assert.Equal({"Test", "pes", "dog", "kočka", "cat", "pták", "bird", "Mám psa", "I have a dog", "Kočka je černá", "The cat is black"}, Slova(Path.Combine(appPath, "test2Reseni.html")))
    End Sub

    <Fact>
    Public Sub Test_a_vety_znovu_do_stejneho_souboru_nahradi_i_reseni()
        Dim okno = Tisk()
        okno.DataGrid(1, 4) = True
        okno.RadioButtonTest.Checked = True
        ' The print goes twice into one name, and the second must replace the first.
        Tiskni(okno, "No", "znovu")
        Assert.Equal({"Test", "I have a dog", "The cat is black"}, Tiskni(okno, "No", "znovu"))
        okno.RBRozhodit.Checked = True
        Tiskni(okno, "No", "znovu")
        ' The solution now starts with Věty, not Test, so the scrambled print wrote it again.
        Assert.Equal({"Věty", "Mám psa", "I have a dog", "Kočka je černá", "The cat is black"}, Slova(Path.Combine(appPath, "znovuReseni.html")))
    End Sub

    <Fact>
    Public Sub Rozhazene_vety_a_reseni()
        Dim okno = Tisk()
        okno.DataGrid(1, 4) = True
        okno.RBRozhodit.Checked = True
        Dim vety = Tiskni(okno, "No", "vety")
        Assert.Equal({"Věty", "Mám psa", "Kočka je černá"}, {vety(0), vety(1), vety(3)})
        Assert.Equal({"I", "a", "dog", "have"}, vety(2).Split({" / "}, StringSplitOptions.None).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.Equal({"The", "black", "cat", "is"}, vety(4).Split({" / "}, StringSplitOptions.None).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.Equal({"Věty", "Mám psa", "I have a dog", "Kočka je černá", "The cat is black"}, Slova(Path.Combine(appPath, "vetyReseni.html")))
    End Sub

    <Fact>
    Public Sub Zadna_lekce_nebo_pocet_neni_cislo_nebo_zruseno()
        Dim okno = Tisk()
        Dialogy.Zpravy.Clear()
        Dialogy.Odpovidej("OK", "OK", "OK")
        Prostredi.Klik(okno, "ButtonTisk")
        okno.DataGrid(1, 4) = True
        ' 002 has no word flagged wrong, so asking for missed words gives the same no-lesson
        ' message.
        okno.RadioNeznal.Checked = True
        Prostredi.Klik(okno, "ButtonTisk")
        okno.RadioVse.Checked = True
        ' Text in the count box is refused with the type message and turns the box red.
        okno.TBPocet.Text = "deset"
        Prostredi.Klik(okno, "ButtonTisk")
        Assert.Equal({"Nevybral jste žádnou lekci.", "Nevybral jste žádnou lekci.", "Nesouhlasí datový typ, vkládejte jen číslo"}, Dialogy.Zpravy)
        Assert.Equal(Drawing.Color.Red, okno.TBPocet.BackColor)
        okno.TBPocet.Text = "5"
        ' No to shuffling and Nothing from the save dialog: no page is written, apart from the
        ' Tutorial.htm that Priprav copies in.
        Dialogy.Odpovidej("No", Nothing)
        Prostredi.Klik(okno, "ButtonTisk")
        Assert.Empty(Directory.GetFiles(appPath, "*.htm*").Where(Function(f) Not f.EndsWith("Tutorial.htm")))
    End Sub

    <Fact>
    Public Sub Listy_k_audio_CD_z_cd_tisk()
        appPath = Prostredi.Priprav()
        ' No lessons are seeded, and the single sheet 5.rtf in cd_tisk makes only RTF5 show.
        Directory.CreateDirectory(Path.Combine(appPath, "cd_tisk"))
        File.WriteAllText(Path.Combine(appPath, "cd_tisk", "5.rtf"), "{\rtf1 lekce 5}")
        Dim okno = Otevri()
        Assert.True(okno.GroupBoxAudioCD.Visible And okno.RTF5.Visible And Not okno.RTF1.Visible)
        Assert.Equal(68, okno.GroupBoxAudioCD.Height)
        Dialogy.Odpovidej(Path.Combine(appPath, "cd5.rtf"))
        ' Checking RTF5 copies the sheet, unchanged, to the answered path.
        okno.RTF5.Checked = True
        Application.DoEvents()
        Assert.Equal("{\rtf1 lekce 5}", File.ReadAllText(Path.Combine(appPath, "cd5.rtf")))
    End Sub

    <Fact>
    Public Sub Napoveda_menu_konec_a_obrazky_tlacitek()
        Dim okno = Tisk()
        For Each tlacitko In {"ButtonTisk", "ButtonHelp", "ButtonMenu", "ButtonKonec", "ComboBoxPocet", "CBZkPoc"}
            For Each druh In {"MouseEnter", "MouseDown", "MouseLeave"}
                Prostredi.Udalost(okno, tlacitko, druh)
            Next
        Next
        Dim zaznam = Path.Combine(appPath, "winhlp32.log")
        ' The help call is logged in the file named by WINHLP32_LOG; the pause gives the log time
        ' to be written.
        Environment.SetEnvironmentVariable("WINHLP32_LOG", zaznam)
        Prostredi.Klik(okno, "ButtonHelp")
        Threading.Thread.Sleep(500)
        Assert.Equal("winhlp32: topic 50, file " & appPath & "\euroword.hlp", File.ReadAllText(zaznam).Trim())
        ' ButtonMenu hides this form and shows the menu; ButtonKonec then leaves no form open.
        Prostredi.Klik(okno, "ButtonMenu")
        Assert.False(okno.Visible)
        Assert.Contains(Application.OpenForms.OfType(Of FormMenu)(), Function(menu) menu.Visible)
        Prostredi.Klik(okno, "ButtonKonec")
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
