Partial Public Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

    'dataset pro zkouseni
    'nahodne poradi zaznamu pro zkouseni
    'aktualni zaznam (i tento zaznam neni v klici "Id", ale v poradovem cisle )
    'adresar, kde je slovnik
    'kolikrat bude opakovana otazka
    'nahravam zvuk (jsem ziskal zvuk od uzivatele)
    'promenne s preferovanym sposobem otazek a odpovedi

    ''' <summary>
    ''' Ticks once per start, because it stops itself at the end. nahodnaRadaZaznamu is a 1-based
    ''' Collection of row numbers, and one is subtracted to reach the DataTable row. For example, if
    ''' item 3 holds 7, row index 6 is read. Its "zvukang" value plus ".mp3" is looked for under
    ''' appPath\lekce\adresar. It is played only when zkousetOzvucene is set and that file exists;
    ''' otherwise nothing plays.
    ''' </summary>
    Private Sub TimerNahrano_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNahrano.Tick
        'jednou sekundu po ukonceni nahravani pustit nahravku uzivatele

        If ZkouseniPomalu.zkousetOzvucene Then
            'ozvucene zkouseni
            If IO.File.Exists((ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang") & ".mp3")) Then
                '*** skutecne se pusti anglicky zvuk ***
                Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang") & ".mp3")
            End If
        Else
            '*** evuk je false, nepouzije se, poslouchal by uzivatel sam sebe - daval mozna spatny zvuk, mel by se naucit spatnou vyslovnost ***
        End If

        'zastav timer nahrano
        TimerNahrano.Stop()
    End Sub

    ''' <summary>
    ''' Ends a recording on the first tick. The take held under the MCI alias mysound is saved to
    ''' sound.wav on diskName, then the alias is closed. Save must come before close, because
    ''' closing the device drops audio that was not saved. nahravaZvukUzivatel is cleared last, so
    ''' the rest of the form sees that no recording is running.
    ''' </summary>
    Private Sub TimerUkoncit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUkoncit.Tick
        'timer, ktery zachyti stisknuti tlacitka obema kliky behem jedne vteriny - docasny hotfix

        'soubor, kam ulozim nahravku
        Dim soubor As String = ZkouseniPomalu.diskName & "\sound.wav"

        'pokud mam nastaveno nahravani uzivatele, nahraj, co chce
        ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
        ' Image 0 of ImageListRec is the record button's resting look, shown as soon as recording
        ' stops.
        ButtonRec.Image = ImageListRec.Images(0)

        mciSendString("save mysound " & soubor, 0, 0, 0)
        'ziskej nahravku od uzivatele
        mciSendString("close mysound", 0, 0, 0)
        'ukonci timer
        TimerUkoncit.Stop()

        'udej, ze uz nenahravam, ze cas vyprsel
        nahravaZvukUzivatel = False

    End Sub

    ' PictureBoxOko (1)
    Private Sub CheckBoxOtazkaText_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOtazkaText.MouseEnter
        'zaskrtnout oko otazky - zobrazi se otazka OtazkaL pisemne
        'zaskrtlavy muj vyber zobrazovani a odskrtnute moje zobrazovani je jine
        If zobrazTextOtazky Then
            'oko
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images(3)
        Else
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images(1)
        End If
    End Sub
    ''' <summary>
    ''' Leaving restores the resting image, 2 when on and 0 when off, matching 3 and 1 set on enter.
    ''' Only the image changes; the zobraz flags are read here, never set.
    ''' </summary>
    Private Sub CheckBoxOtazkaText_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOtazkaText.MouseLeave
        'zaskrtnout oko otazky - zobrazi se otazka OtazkaL pisemne
        If zobrazTextOtazky Then
            'oko
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images(2)
        Else
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images(0)
        End If
    End Sub

    ' PictureBoxOko (2)
    Private Sub CheckBoxOdpovedText_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOdpovedText.MouseEnter
        'zaskrtnout oko odpovedi - zobrazi se odpoved OtazkaL pisemne
        If zobrazTextOdpoved Then
            'oko
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images(3)
        Else
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images(1)
        End If
    End Sub
    Private Sub CheckBoxOdpovedText_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOdpovedText.MouseLeave
        'zaskrtnout oko odpovedi - zobrazi se odpoved OtazkaL pisemne
        If zobrazTextOdpoved Then
            'oko
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images(2)
        Else
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images(0)
        End If
    End Sub


    ' PictureBoxTlampac (1)
    Private Sub CheckBoxOtazkaZvuk_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOtazkaZvuk.MouseEnter
        'zaskrtnout tlampac otazky - zobrazi se otazka ve zvuku
        If zobrazZvukOtazky Then
            'tlampac
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = ImageListTlampac.Images(3)
        Else
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = ImageListTlampac.Images(1)
        End If
    End Sub
    Private Sub CheckBoxOtazkaZvuk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOtazkaZvuk.MouseLeave
        'zaskrtnout tlampac otazky - zobrazi se otazka ve zvuku
        If zobrazZvukOtazky Then
            'tlampac
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = ImageListTlampac.Images(2)
        Else
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = ImageListTlampac.Images(0)
        End If
    End Sub

    ' PictureBoxTlampac (2)
    Private Sub CheckBoxOdpovedZvuk_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOdpovedZvuk.MouseEnter
        'zaskrtnout tlampac odpovedi - zobrazi se odpoved ve zvuku
        If zobrazZvukOdpoved Then
            'tlampac
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = ImageListTlampac.Images(3)
        Else
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = ImageListTlampac.Images(1)
        End If
    End Sub
    Private Sub CheckBoxOdpovedZvuk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOdpovedZvuk.MouseLeave
        'zaskrtnout tlampac odpovedi - zobrazi se odpoved ve zvuku
        If zobrazZvukOdpoved Then
            'tlampac
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = ImageListTlampac.Images(2)
        Else
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = ImageListTlampac.Images(0)
        End If
    End Sub

    ' PictureBoxOpakovani(1)
    Private Sub ComboBoxOtazka_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOtazka.MouseEnter
        'zvolit opakovani otazky 1x,2x,3x
        Select Case kolikOtazku - 1
            ' Subtracting one turns the count 1..3 into 0..2. Any other count, including 0 or
            ' anything above 3, shows the image for once.
            Case 0
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(1)
            Case 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(3)
            Case 2
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(5)
            Case Else
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(1)
        End Select

    End Sub
    Private Sub ComboBoxOtazka_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOtazka.MouseLeave
        'zvolit opakovani otazky 1x,2x,3x
        Select Case kolikOtazku - 1
            ' Same mapping at rest: counts 1, 2 and 3 give images 0, 2 and 4, and any other count
            ' gives 0.
            Case 0
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(0)
            Case 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(2)
            Case 2
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(4)
            Case Else
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images(0)
        End Select
    End Sub

    ' PictureBoxOpakovani (2)
    Private Sub ComboBoxOdpoved_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOdpoved.MouseEnter
        'zvolit opakovani odpovedi 1x,2x,3x
        Select Case kolikOdpoved - 1
            ' Same mapping as for the question, driven by kolikOdpoved instead.
            Case 0
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(1)
            Case 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(3)
            Case 2
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(5)
            Case Else
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(1)
        End Select
    End Sub
    Private Sub ComboBoxOdpoved_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOdpoved.MouseLeave
        'zvolit opakovani odpovedi 1x,2x,3x
        Select Case kolikOdpoved - 1
            ' Same resting mapping as for the question, driven by kolikOdpoved.
            Case 0
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(0)
            Case 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(2)
            Case 2
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(4)
            Case Else
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images(0)
        End Select
    End Sub

    ''' <summary>
    ''' Checked hides LabelKomen and unchecked shows it; only that label's visibility changes here.
    ''' </summary>
    Private Sub CheckBoxZkrytKomAng_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytKomAng.CheckedChanged
        'zde nastavit promennou, co se zjevi a co ne, a pouzit ji v nahodnem vyberu dvou ze 4 otazek a odpovedi
        If CheckBoxZkrytKomAng.Checked Then LabelKomen.Visible = False Else LabelKomen.Visible = True
    End Sub
    ''' <summary>
    ''' Checked hides LabelCesKom and unchecked shows it; only that label's visibility changes here.
    ''' </summary>
    Private Sub CheckBoxZkrytKomCes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytKomCes.CheckedChanged
        'zde nastavit promennou, co se zjevi a co ne, a pouzit ji v nahodnem vyberu dvou ze 4 otazek a odpovedi
        If CheckBoxZkrytKomCes.Checked Then LabelCesKom.Visible = False Else LabelCesKom.Visible = True
    End Sub

    ''' <summary>
    ''' Only an open connection is closed, so a form whose connection never opened closes without
    ''' touching it.
    ''' </summary>
    Private Sub FormZkouseniUceni_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'uzavreni spojeni
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens euroword.hlp from appPath in winhlp32. It uses context 110 when zkousetNeznal is set
    ''' and 70 otherwise.
    ''' </summary>
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        If ZkouseniPomalu.zkousetNeznal Then
            'ZkouseniNeznam
            Dim idkontext As Integer = 110
            ' The arguments are the -i switch, the context number and the quoted help path, for example "
            ' -i  110 " followed by appPath and "\euroword.hlp".
            Dim Parameters As String = " -i  " & idkontext & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Process.Start("winhlp32.exe", Parameters)
        Else
            'ZkouseniVybermy
            Dim idkontext As Integer = 70
            Dim Parameters As String = " -i  " & idkontext & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Process.Start("winhlp32.exe", Parameters)
        End If
    End Sub

End Class
