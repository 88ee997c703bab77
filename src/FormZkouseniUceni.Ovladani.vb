' Runs a slow-paced vocabulary drill on this form and lets the user record and replay their own
' voice. A timer steps through the rows of the "slovicka" table in the order held in
' nahodnaRadaZaznamu. Each row goes through a question phase and an answer phase, and each phase
' repeats its sound a set number of times. When a row's answer phase ends, the timer loads the
' next row's sound ids and lesson folder and sets its own next interval from the estimated sound
' lengths. Fields shared across ticks carry this state, so they must already hold the first row
' before the timer starts. Other handlers save and close the MCI recording alias, change the
' pauses, mute the question or answer sound, return to the menu, and swap button images taken from
' image lists.
Imports System.IO

Partial Public Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick does one step of the cycle, and the phase is chosen by otazkaPorad. In the
    ''' question phase it plays the question sound once. In the answer phase it plays the answer
    ''' sound once and, after the last repeat, loads the next row. Every step rewrites
    ''' TimerPorad.Interval, so the gap before the next tick always comes from the step just done.
    ''' </summary>
    Private Sub TimerPorad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPorad.Tick
        ' With the mode at 1, the zvukang sound is the question and zvukces the answer. Any other
        ' value swaps them. The two branches are otherwise the same, so a change to one must be
        ' copied to the other.
        If ZkouseniPomalu.zkousetVPoradiJazyku = 1 Then ' nejprve Anglictina pak etina 
            If otazkaPorad = True Then
                pretypovaniDBNull()
                ' aktualniZaznam is a 1-based position in the shuffled order, and
                ' nahodnaRadaZaznamu gives a 1-based row number, hence the -1 for the 0-based
                ' DataTable Rows. Both texts and the order mode go to ukazPomalu together with the
                ' komDBNull values, after pretypovaniDBNull has run.
                ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes) ' 1 ... kdyz na prvnim miste je anglictina a jako prvni se prehrava angl., takze neprohazuju jazyky
                reklOtazku = reklOtazku + 1
                If vypnoutOtazku = False Then
                    ' The sound path is appPath\lekce\<adresar>\<idZvuku>.mp3, where adresar is
                    ' the row's cislekce value loaded with the sound ids.
                    Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3")
                End If

                ' The wait is the estimated play time plus a one-second margin. For example, a
                ' 48000-byte file gives 48000 / 16 = 3000 ms, so the interval is 4000 ms.
                TimerPorad.Interval = velikostSouboruOtazka + 1000
                ' The counter is incremented before the check, so the question always plays at
                ' least once even when kolikOtazku is 0 or 1.
                If reklOtazku >= kolikOtazku Then
                    reklOtazku = 0
                    otazkaPorad = False
                    ' The pause between the question and its answer is added only after the last
                    ' repeat. With meziSlovicky at 1.5 this adds 1500 ms.
                    TimerPorad.Interval = TimerPorad.Interval + ZkouseniPomalu.meziSlovicky * 1000
                End If
            Else
                ' The answer count works like the question count, and the answer phase ends once
                ' kolikOdpoved is reached.
                reklOdpoved = reklOdpoved + 1
                If vypnoutOdpoved = False Then
                    Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3")
                End If

                ' Same timing rule as the question, using the answer's estimate.
                TimerPorad.Interval = velikostSouboruOdpoved + 1000

                If reklOdpoved >= kolikOdpoved Then
                    reklOdpoved = 0
                    ' Once the last position has been answered, the drill stops and the end label
                    ' is shown. Otherwise the next row is loaded for the next question tick.
                    If aktualniZaznam >= pocetZaznamu Then
                        TimerPorad.Stop()
                        LabelKonec.Visible = True
                    Else
                        aktualniZaznam = aktualniZaznam + 1
                        ' The next row's sound ids and folder are read here, one tick ahead of
                        ' their first use in the question phase.
                        idZvuku = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang")
                        idZvukuCes = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukces")
                        adresar = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("cislekce")
                        ' Timing comes from file sizes only when both mp3 files exist and sound
                        ' mode is on. Otherwise it comes from text length. And does not
                        ' short-circuit, so both File.Exists calls always run.
                        If File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") = True And File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3") = True And ZkouseniPomalu.zkousetOzvucene = True Then
                            ' The byte count divided by 16 is treated as milliseconds. A
                            ' 32000-byte file gives 2000 ms.
                            velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") / 16    ' 16 .. protoze je 8 a vzorkovaci frekvence 22050 => to staci na dva zaznamy za vterinu, tj. 1/8 vteriny bude trvat jeden zaznam, rozdelim to na sekundy 
                            velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3") / 16
                        Else 'pokud jsou vypnuty zvuky a je zaskrtla volba Cteni textu, zjisfuje si to timery z delky promteho, pokud jsou zapnuty zvuky a neco nesedi, take se touto cestou jede, 0,082 je empiricke zjisleni, ze pri ctecce textu je pribit. prumerna deka filu 4mp3 1000 je pro prevod z ms na s
                            ' The text-based estimate is 82 ms per character (0.082 × 1000). A
                            ' five-letter word gives 410 ms.
                            velikostSouboruOtazka = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang").Length * 0.082 * 1000
                            velikostSouboruOdpoved = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces").Length * 0.082 * 1000
                        End If
                        ' The pause between pairs is added on top of the answer interval set
                        ' above. With a 2000 ms answer estimate and meziDvojici 2, the interval
                        ' becomes 2000 + 1000 + 2000 = 5000 ms.
                        TimerPorad.Interval = TimerPorad.Interval + ZkouseniPomalu.meziDvojici * 1000
                        ' The phase goes back to question, and the repeat counters are already 0.
                        otazkaPorad = True
                    End If
                End If
            End If
        Else ' nejprve cestina pak angl.
            'samnou vymyslene reseni pro prohazovani jazyka
            If otazkaPorad = True Then
                pretypovaniDBNull()
                ' The texts are passed in the same ang, ces order as in the other branch. Only the
                ' mode argument differs.
                ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
                reklOtazku = reklOtazku + 1

                If vypnoutOtazku = False Then
                    ' In this order the Czech sound is the question.
                    Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3")
                End If

                TimerPorad.Interval = velikostSouboruOtazka + 1000
                If reklOtazku >= kolikOtazku Then
                    reklOtazku = 0
                    otazkaPorad = False
                    TimerPorad.Interval = TimerPorad.Interval + ZkouseniPomalu.meziSlovicky * 1000
                End If
            Else
                reklOdpoved = reklOdpoved + 1

                If vypnoutOdpoved = False Then
                    ' The English sound is the answer here.
                    Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3")
                End If

                TimerPorad.Interval = velikostSouboruOdpoved + 1000

                If reklOdpoved >= kolikOdpoved Then
                    reklOdpoved = 0
                    If aktualniZaznam >= pocetZaznamu Then
                        TimerPorad.Stop()
                        LabelKonec.Visible = True
                    Else
                        aktualniZaznam = aktualniZaznam + 1
                        idZvuku = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang")
                        idZvukuCes = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukces")
                        adresar = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("cislekce")
                        If File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") = True And File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3") = True And ZkouseniPomalu.zkousetOzvucene = True Then
                            ' The estimates are swapped to match the play order: the question
                            ' length comes from the Czech file and the answer length from the
                            ' English one.
                            velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvukuCes & ".mp3") / 16    ' 16 .. protoze je 8 a vzorkovaci frekvence 22050 => to staci na dva zaznamy za vterinu, tj. 1/8 vteriny bude trvat jeden zaznam, rozdelim to na sekundy 
                            velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") / 16
                        Else 'pokud jsou vypnuty zvuky a je zaskrtla volba Cteni textu, zjisfuje si to timery z delky promteho, pokud jsou zapnuty zvuky a neco nesedi, take se touto cestou jede, 0,082 je empiricke zjisleni, ze pri ctecce textu je pribit. prumerna deka filu 4mp3 1000 je pro prevod z ms na s
                            ' The text lengths are swapped in the same way, so the question wait
                            ' follows the ces column.
                            velikostSouboruOtazka = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces").Length * 0.082 * 1000
                            velikostSouboruOdpoved = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang").Length * 0.082 * 1000
                        End If
                        TimerPorad.Interval = TimerPorad.Interval + ZkouseniPomalu.meziDvojici * 1000
                        otazkaPorad = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends a recording started by ButtonRec_Click and plays it back. The alias mysound is saved to
    ''' diskName\sound.wav and then closed. Playback starts, and TimerNahrano is set to the
    ''' estimated length. Any exception, such as FileLen on a missing file, is swallowed, and the
    ''' steps after it are skipped.
    ''' </summary>
    Private Sub ButtonRecPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecPlay.Click
        Dim Akce, ZdrojovyAdresar, cesta As String
        Dim DelkaNahravky As Double
        Try
            cesta = ZkouseniPomalu.diskName & "\" & "sound.wav"
            ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRec.Image = Me.ImageListRec.Images(0)

            ' The save has to come before the close. Closing the MCI alias first would release the
            ' device without writing the recording.
            Akce = "save mysound " & cesta
            ZdrojovyAdresar = CStr(0)
            mciSendString(Akce, ZdrojovyAdresar, Nothing, Nothing) ' Zastav nahravani
            Akce = "close mysound"
            ZdrojovyAdresar = CStr(0)
            mciSendString(Akce, ZdrojovyAdresar, Nothing, Nothing) ' Zastav nahravani

            ' The automatic stop timer is cancelled, and the recording flag is cleared so the Rec
            ' button hover handlers show the idle images again.
            TimerUkoncit.Stop()
            nahravaZvukUzivatel = False

            ' ButtonRec_Click sets 8-bit samples at 11025 per second, which is about 11 bytes per
            ' millisecond. Bytes / 11 therefore approximates the length in ms, plus a one-second
            ' margin. A 110000-byte file gives 10000 + 1000 = 11000 ms.
            DelkaNahravky = (FileLen(ZkouseniPomalu.diskName & "\" & "sound.wav") / 11) + 1000 ' kazda sekunda zabere 11 kb a krat tisic, abh to bylo v milisekundach,
            ZdrojovyAdresar = ZkouseniPomalu.diskName & "\" & "sound.wav"
            PlayWav(ZdrojovyAdresar, 0, 0) ' prehraj nahravku
            TimerNahrano.Interval = DelkaNahravky
            TimerNahrano.Start()
        Catch
        End Try
    End Sub


    Private Sub TrackBarMeziSlovicky_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziSlovicky.Scroll
        ' Each trackbar step is half a second, so a value of 3 gives 1.5 s. The tick multiplies it
        ' by 1000 when it next ends a question phase.
        ZkouseniPomalu.meziSlovicky = TrackBarMeziSlovicky.Value * 0.5
        LabelMeziSlovicky.Text = ZkouseniPomalu.meziSlovicky & " s"
    End Sub

    ''' <summary>
    ''' Same half-second steps, applied to the pause after each answered row when the next row is
    ''' loaded.
    ''' </summary>
    Private Sub TrackBarMeziDvojici_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziDvojici.Scroll
        ZkouseniPomalu.meziDvojici = TrackBarMeziDvojici.Value * 0.5
        LabelMeziDvojici.Text = ZkouseniPomalu.meziDvojici & " s"
    End Sub

    ''' <summary>
    ''' Toggles the question sound. zobrazZvukOtazky holds the on state, and vypnoutOtazku is kept
    ''' as its inverse because the tick reads it. Image 0 shows the speaker on and image 2 shows it
    ''' off.
    ''' </summary>
    Private Sub CheckBoxOtazkaZvuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOtazkaZvuk.Click
        If zobrazZvukOtazky = False Then
            ComboBoxOtazka.Enabled = True
            vypnoutOtazku = False
            zobrazZvukOtazky = True
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = Me.ImageListTlampac.Images(0)
        Else
            ComboBoxOtazka.Enabled = False
            vypnoutOtazku = True
            zobrazZvukOtazky = False
            CheckBoxOtazkaZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaZvuk.Image = Me.ImageListTlampac.Images(2)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the answer sound, driving vypnoutOdpoved, which the tick reads in the answer
    ''' phase.
    ''' </summary>
    Private Sub CheckBoxOdpovedZvuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOdpovedZvuk.Click
        If zobrazZvukOdpoved = False Then
            ComboBoxOdpoved.Enabled = True
            vypnoutOdpoved = False
            zobrazZvukOdpoved = True
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = Me.ImageListTlampac.Images(0)
        Else
            ComboBoxOdpoved.Enabled = False
            vypnoutOdpoved = True
            zobrazZvukOdpoved = False
            CheckBoxOdpovedZvuk.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedZvuk.Image = Me.ImageListTlampac.Images(2)
        End If
    End Sub

    ''' <summary>
    ''' Saves progress under "saveuceni", then shuts down this form's resources before showing the
    ''' main menu.
    ''' </summary>
    Private Sub ButtonHlavniMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.Click
        If ZkouseniPomalu.zkousetNeznal = True Then
            ulozeniSave("saveuceni")
        Else
            ulozeniSave("saveuceni")
        End If

        ' The menu is created with the window size stored in ZkouseniPomalu, so it opens at the
        ' current size.
        Dim formMenu As New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        Connection.Close()
        TimerNahrano.Stop()
        Dim i As Integer
        ' The upper bound is evaluated once, and each Remove(1) drops the first item of the
        ' 1-based collection. Running Count times therefore empties the lesson selection.
        For i = 1 To ZkouseniPomalu.vybralLekce.Count
            ZkouseniPomalu.vybralLekce.Remove(1)
        Next
        ' Playback and the drill timers are stopped before the form is hidden and disposed, so no
        ' further tick runs against the disposed form.
        StopMP()
        TimerPorad.Stop()
        TimerPrehrat.Stop()

        formMenu.Show()
        Me.Hide()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' The image lists for these buttons use index 0 for normal, 1 for hover and 2 for pressed.
    ''' </summary>
    Private Sub ButtonHlavniMenu_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseEnter
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHlavniMenu.Image = Me.ImageListMenu.Images(1)
    End Sub

    Private Sub ButtonHlavniMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHlavniMenu.MouseDown
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHlavniMenu.Image = Me.ImageListMenu.Images(2)
    End Sub

    Private Sub ButtonHlavniMenu_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseLeave
        If ImageListMenu.Images.Count <> 0 Then 'podminka je tu proto, ze se pri zmene velikosti ocitne, ze funkci forma_resize() je prohledavan nulovy sznam objektu, protoze ruzne mohu zmenit velikost dibu, na  kterym prave nic neni  pri otevreni prvniho okna
            ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonHlavniMenu.Image = Me.ImageListMenu.Images(0)
        End If
    End Sub

    ''' <summary>
    ''' Same three-image pattern for the exit button. The leave handler checks the list is not
    ''' empty, as the menu button's handler does.
    ''' </summary>
    Private Sub ButtonKonec_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = Me.ImageListKonec.Images(1)
    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = Me.ImageListKonec.Images(2)
    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave
        If ImageListKonec.Images.Count <> 0 Then
            ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonKonec.Image = Me.ImageListKonec.Images(0)
        End If
    End Sub

    ''' <summary>
    ''' The help button uses the same normal, hover and pressed images, without the empty-list
    ''' check.
    ''' </summary>
    Private Sub ButtonHelp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseEnter
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = Me.ImageListHelp.Images(1)
    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHelp.MouseDown
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = Me.ImageListHelp.Images(2)
    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseLeave
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = Me.ImageListHelp.Images(0)
    End Sub

    Private Sub ButtonMenu_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(1)
    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(2)
    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave
        If ImageListPredchoziMenu.Images.Count <> 0 Then 'podminka je tu proto, ze se pri zmene velikosti ocitne, ze funkci forma_resize() je prohledavan nulovy sznam objektu, protoze ruzne mohu zmenit velikost dibu, na  kterym prave nic neni  pri otevreni prvniho okna
            ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(0)
        End If
    End Sub

    ''' <summary>
    ''' The first, back, forward and last navigation buttons below follow the same three-image
    ''' pattern, each with its own image list.
    ''' </summary>
    Private Sub ButtonPrvni_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrvni.MouseEnter
        ButtonPrvni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrvni.Image = Me.ImageListPrvni.Images(1)
    End Sub

    Private Sub ButtonPrvni_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPrvni.MouseDown
        ButtonPrvni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrvni.Image = Me.ImageListPrvni.Images(2)
    End Sub

    Private Sub ButtonPrvni_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrvni.MouseLeave
        ButtonPrvni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrvni.Image = Me.ImageListPrvni.Images(0)
    End Sub

    Private Sub ButtonZpet_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonZpet.MouseDown
        ButtonZpet.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZpet.Image = Me.ImageListZpet.Images(2)
    End Sub
    Private Sub ButtonZpet_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZpet.MouseLeave
        ButtonZpet.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZpet.Image = Me.ImageListZpet.Images(0)
    End Sub

    Private Sub ButtonZpet_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZpet.MouseEnter
        ButtonZpet.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZpet.Image = Me.ImageListZpet.Images(1)
    End Sub

    Private Sub ButtonVpred_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonVpred.MouseDown
        ButtonVpred.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonVpred.Image = Me.ImageListVpred.Images(2)
    End Sub
    Private Sub ButtonVpred_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVpred.MouseEnter
        ButtonVpred.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonVpred.Image = Me.ImageListVpred.Images(1)
    End Sub
    Private Sub ButtonVpred_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVpred.MouseLeave
        ButtonVpred.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonVpred.Image = Me.ImageListVpred.Images(0)
    End Sub

    Private Sub ButtonPosledni_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPosledni.MouseDown
        ButtonPosledni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPosledni.Image = Me.ImageListPosledni.Images(2)
    End Sub

    Private Sub ButtonPosledni_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPosledni.MouseEnter
        ButtonPosledni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPosledni.Image = Me.ImageListPosledni.Images(1)
    End Sub

    Private Sub ButtonPosledni_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPosledni.MouseLeave
        ButtonPosledni.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPosledni.Image = Me.ImageListPosledni.Images(0)
    End Sub

    ''' <summary>
    ''' The first click starts recording, and the second click saves to sound.wav and closes without
    ''' playing back. A new waveaudio device is opened as mysound and set to millisecond time format
    ''' with 8-bit, 11025 samples per second. Recording runs to the 150000 ms position. TimerUkoncit
    ''' is started with a 20000 ms interval alongside it.
    ''' </summary>
    Private Sub ButtonRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRec.Click
        Dim Akce, ZdrojovyAdresar, Vysledek, cesta As String
        Dim Navrat As Long

        If nahravaZvukUzivatel = False Then
            nahravaZvukUzivatel = True
            ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRec.Image = Me.ImageListRec.Images(2)

            Akce = "open new type waveaudio alias mysound" 'zacneme nahravat
            Navrat = mciSendString(Akce, Vysledek, 1024, Nothing)
            Akce = "set mysound time format ms bitspersample 8 samplespersec 11025"
            ZdrojovyAdresar = CStr(0)
            Navrat = mciSendString(Akce, ZdrojovyAdresar, Nothing, Nothing)
            ' Because the time format was set to ms, "to 150000" puts the recording's end position
            ' at 150 seconds.
            Akce = "record mysound to 150000"
            Navrat = mciSendString(Akce, Vysledek, 1024, Nothing) ' Vrati chybu, kdyz nenahrava (v dimenzi 2. je vystupni adresar kam se ulozi wav soubor)

            TimerUkoncit.Interval = 20000
            TimerUkoncit.Start()
        Else
            ' Stopping repeats the save-then-close order used by ButtonRecPlay_Click, but plays
            ' nothing and starts no playback timer.
            nahravaZvukUzivatel = False
            cesta = ZkouseniPomalu.diskName & "\" & "sound.wav"
            ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRec.Image = Me.ImageListRec.Images(0)

            Akce = "save mysound " & cesta
            ZdrojovyAdresar = CStr(0)
            mciSendString(Akce, ZdrojovyAdresar, Nothing, Nothing) ' Zastav nahravani

            Akce = "close mysound"
            ZdrojovyAdresar = CStr(0)
            mciSendString(Akce, ZdrojovyAdresar, Nothing, Nothing) ' Zastav nahravani

            TimerUkoncit.Stop()
        End If
    End Sub

    ''' <summary>
    ''' While recording, the button keeps the recording image (2) on hover and leave, so the user
    ''' can see that recording is still running.
    ''' </summary>
    Private Sub ButtonRec_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRec.MouseEnter
        ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
        If nahravaZvukUzivatel = True Then
            ButtonRec.Image = Me.ImageListRec.Images(2)
        Else
            ButtonRec.Image = Me.ImageListRec.Images(1)
        End If
    End Sub

    Private Sub ButtonRec_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRec.MouseLeave
        ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
        If nahravaZvukUzivatel = True Then
            ButtonRec.Image = Me.ImageListRec.Images(2)
        Else
            ButtonRec.Image = Me.ImageListRec.Images(0)
        End If
    End Sub

    Private Sub ButtonRec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonRec.MouseDown
        ButtonRec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRec.Image = Me.ImageListRec.Images(2)
    End Sub

    ''' <summary>
    ''' The record-playback button uses the plain normal, hover and pressed images.
    ''' </summary>
    Private Sub ButtonRecPlay_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecPlay.MouseEnter
        ButtonRecPlay.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRecPlay.Image = Me.ImageListRecPlay.Images(1)
    End Sub

    Private Sub ButtonRecPlay_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecPlay.MouseLeave
        ButtonRecPlay.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRecPlay.Image = Me.ImageListRecPlay.Images(0)
    End Sub

    Private Sub ButtonRecPlay_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonRecPlay.MouseDown
        ButtonRecPlay.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRecPlay.Image = Me.ImageListRecPlay.Images(2)
    End Sub

    ''' <summary>
    ''' Same three-image pattern for the play button.
    ''' </summary>
    Private Sub ButtonPrehrat_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrehrat.MouseEnter
        ButtonPrehrat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrehrat.Image = Me.ImageListPlay.Images(1)
    End Sub

    Private Sub ButtonPrehrat_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrehrat.MouseLeave
        ButtonPrehrat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrehrat.Image = Me.ImageListPlay.Images(0)
    End Sub

    Private Sub ButtonPrehrat_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPrehrat.MouseDown
        ButtonPrehrat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonPrehrat.Image = Me.ImageListPlay.Images(2)
    End Sub

    ''' <summary>
    ''' The start button uses four images chosen by bezi. On hover it shows 2 while running and 1
    ''' while stopped.
    ''' </summary>
    Private Sub ButtonSpustit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpustit.MouseEnter
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        If bezi = True Then
            ButtonSpustit.Image = Me.ImageListSpust.Images(2)
        Else
            ButtonSpustit.Image = Me.ImageListSpust.Images(1)
        End If
    End Sub

    ''' <summary>
    ''' On press the images are swapped relative to hover: 2 while stopped and 1 while running.
    ''' </summary>
    Private Sub ButtonSpustit_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSpustit.MouseDown
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        If bezi = False Then
            ButtonSpustit.Image = Me.ImageListSpust.Images(2)
        Else
            ButtonSpustit.Image = Me.ImageListSpust.Images(1)
        End If
    End Sub

    ''' <summary>
    ''' On leave it shows 3 while running and 0 while stopped, so the resting image shows the drill
    ''' state.
    ''' </summary>
    Private Sub ButtonSpustit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpustit.MouseLeave
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        If bezi = True Then
            ButtonSpustit.Image = Me.ImageListSpust.Images(3)
        Else
            ButtonSpustit.Image = Me.ImageListSpust.Images(0)
        End If
    End Sub

End Class
