' Drives the audio side of a vocabulary drill form: it plays the current word pair's recordings,
' steps between records, and starts or stops an automatic run. Each handler reads the current row
' of the "slovicka" table through nahodnaRadaZaznamu(aktualniZaznam) - 1, so aktualniZaznam is a
' 1-based position in a shuffled order, and the array holds 1-based row numbers. The click
' handlers fill the fields idZvuku, idZvukuCes, adresar, velikostSouboruOtazka and
' velikostSouboruOdpoved before starting a timer, and that timer's Tick handler reads them. Every
' navigation handler first stops all three timers and playback, resets the repeat counters and
' restores the buttons, and only then changes aktualniZaznam and redisplays the pair through
' ukazPomalu.
Imports System.Runtime.InteropServices

Partial Public Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plays the current pair once through TimerPrehrat. It caches the sound ids and lesson folder
    ''' in fields that TimerPrehrat_Tick reads, turns both file sizes into millisecond waits, and
    ''' arms the timer with a short 200 ms first tick so the question starts almost at once. When
    ''' zkousetVPoradiJazyku is 1, the zvukang file is the question and zvukces the answer;
    ''' otherwise the roles swap.
    ''' </summary>
    Private Sub ButtonPrehrat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrehrat.Click
        TimerNahrano.Stop()
        idZvuku = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang")
        idZvukuCes = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukces")
        adresar = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("cislekce")
        If ZkouseniPomalu.zkousetVPoradiJazyku = 1 Then
            Try
                ' Real sizes are used only when both recordings exist and sound is enabled;
                ' otherwise a flat 1000 ms is assumed for each side.
                If System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") And _
                   System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") And _
                   ZkouseniPomalu.zkousetOzvucene = True Then
                    ' File length divided by 16 is taken as the playing time in milliseconds. A
                    ' 32,000-byte mp3 gives 2000, and the tick handler then waits 2000 + 1000 =
                    ' 3000 ms before the next step.
                    velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") / 16
                    velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") / 16
                Else
                    velikostSouboruOtazka = 1000
                    velikostSouboruOdpoved = 1000
                End If
            Catch ex As Exception
                ' Only the question wait is set here, so velikostSouboruOdpoved keeps whatever
                ' value it held before.
                velikostSouboruOtazka = 1000
            End Try
            TimerPrehrat.Interval = 200
            TimerPrehrat.Start()
            ' otazka = True makes the first tick play the question side.
            otazka = True
        Else
            Try
                If System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") And _
                   System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") And _
                   ZkouseniPomalu.zkousetOzvucene = True Then
                    ' In the reverse direction the question wait comes from the zvukces file and
                    ' the answer wait from zvukang, matching the order in which the tick handler
                    ' plays them.
                    velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") / 16
                    velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") / 16
                Else
                    velikostSouboruOtazka = 1000
                    velikostSouboruOdpoved = 1000
                End If
            Catch ex As Exception
                velikostSouboruOtazka = 1000
            End Try
            TimerPrehrat.Interval = 200
            TimerPrehrat.Start()
            otazka = True
        End If
    End Sub

    ''' <summary>
    ''' Runs a two-phase sequence. While otazka is True, each tick plays the question and counts it
    ''' in reklOtazku; after kolikOtazku plays it switches to the answer phase, and after
    ''' kolikOdpoved answer plays it stops the timer. Each tick sets the next interval to the
    ''' just-played side's wait plus one second. With kolikOtazku 2 and kolikOdpoved 1 the ticks go:
    ''' question, question, pause, answer, stop.
    ''' </summary>
    Private Sub TimerPrehrat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPrehrat.Tick
        Dim sUbor As String

        If ZkouseniPomalu.zkousetVPoradiJazyku = 1 Then
            If otazka = True Then
                'otázka
                reklOtazku = reklOtazku + 1
                ' vypnoutOtazku silences the question, but the tick is still counted and waited
                ' for, so the answer timing stays the same.
                If vypnoutOtazku = False Then
                    sUbor = ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3"
                    Play(sUbor)
                End If
                TimerPrehrat.Interval = velikostSouboruOtazka + 1000

                ' On the last question repeat the wait grows by meziSlovicky seconds. For example,
                ' a 2000 ms question with meziSlovicky 3 gives 2000 + 1000 + 3000 = 6000 ms before
                ' the first answer.
                If reklOtazku >= kolikOtazku Then
                    reklOtazku = 0
                    otazka = False
                    TimerPrehrat.Interval = TimerPrehrat.Interval + ZkouseniPomalu.meziSlovicky * 1000
                End If
            Else
                'odpoves
                reklOdpoved = reklOdpoved + 1
                If vypnoutOdpoved = False Then
                    sUbor = ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3"
                    Play(sUbor)
                End If
                TimerPrehrat.Interval = velikostSouboruOdpoved + 1000

                ' Each counter is reset when its phase finishes, so the next run starts from zero.
                ' otazka stays False here and is set again by ButtonPrehrat_Click.
                If reklOdpoved >= kolikOdpoved Then
                    reklOdpoved = 0
                    TimerPrehrat.Stop()
                End If
            End If
        Else
            ' Same sequence with the languages swapped: the question plays the zvukces file and
            ' the answer plays the zvukang file.
            If otazka = True Then
                'otázka
                reklOtazku = reklOtazku + 1
                If vypnoutOtazku = False Then
                    sUbor = ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3"
                    Play(sUbor)
                End If
                TimerPrehrat.Interval = velikostSouboruOtazka + 1000

                If reklOtazku >= kolikOtazku Then
                    reklOtazku = 0
                    otazka = False
                    TimerPrehrat.Interval = TimerPrehrat.Interval + ZkouseniPomalu.meziSlovicky * 1000
                End If
            Else
                'odpoves
                reklOdpoved = reklOdpoved + 1
                If vypnoutOdpoved = False Then
                    sUbor = ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3"
                    Play(sUbor)
                End If
                TimerPrehrat.Interval = velikostSouboruOdpoved + 1000

                If reklOdpoved >= kolikOdpoved Then
                    reklOdpoved = 0
                    TimerPrehrat.Stop()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cycles the question repeat count 1 → 2 → 3 → 1, showing images 0, 2 and 4 of
    ''' ImageListOpakovat for counts 1, 2 and 3. Any other value, such as 0, falls back to 1.
    ''' </summary>
    Private Sub ComboBoxOtazka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOtazka.Click
        Select Case kolikOtazku
            Case 1
                kolikOtazku = kolikOtazku + 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images.Item(2)
            Case 2
                kolikOtazku = kolikOtazku + 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images.Item(4)
            Case 3
                kolikOtazku = 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images.Item(0)
            Case Else
                kolikOtazku = 1
                ComboBoxOtazka.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOtazka.Image = ImageListOpakovat.Images.Item(0)
        End Select
    End Sub

    ''' <summary>
    ''' Same cycle for kolikOdpoved, which TimerPrehrat_Tick compares against reklOdpoved to decide
    ''' when to stop.
    ''' </summary>
    Private Sub ComboBoxOdpoved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOdpoved.Click
        Select Case kolikOdpoved
            Case 1
                kolikOdpoved = kolikOdpoved + 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images.Item(2)
            Case 2
                kolikOdpoved = kolikOdpoved + 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images.Item(4)
            Case 3
                kolikOdpoved = 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images.Item(0)
            Case Else
                kolikOdpoved = 1
                ComboBoxOdpoved.SizeMode = PictureBoxSizeMode.StretchImage
                ComboBoxOdpoved.Image = ImageListOpakovat.Images.Item(0)
        End Select
    End Sub

    ''' <summary>
    ''' Moves to the next record. It first stops TimerNahrano, TimerPrehrat and TimerPorad, calls
    ''' StopMP, clears bezi and both repeat counters, and re-enables the buttons, so no tick reads
    ''' fields cached for the old record.
    ''' </summary>
    Private Sub ButtonVpred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVpred.Click
        TimerNahrano.Stop()
        ButtonRec.Enabled = True
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSpustit.Image = ImageListSpust.Images.Item(0)
        ButtonRecPlay.Enabled = True
        ButtonPrehrat.Enabled = True
        bezi = False
        StopMP()
        TimerPrehrat.Stop()
        reklOtazku = 0
        reklOdpoved = 0
        TimerPorad.Stop()

        ' aktualniZaznam is 1-based and capped at pocetZaznamu. Going past the end keeps the last
        ' record and shows LabelKonec; with 20 records, pressing forward on record 20 stays on 20.
        aktualniZaznam = aktualniZaznam + 1
        If Not aktualniZaznam < pocetZaznamu Then
            aktualniZaznam = pocetZaznamu
            LabelKonec.Visible = True
        End If

        ' pretypovaniDBNull is called before ukazPomalu, which receives komDBNullAng and
        ' komDBNullCes along with both texts and the direction.
        pretypovaniDBNull()
        ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
    End Sub

    ''' <summary>
    ''' Mirror of ButtonVpred_Click that steps back one record. LabelKonec is hidden afterwards
    ''' because the position is no longer at the end.
    ''' </summary>
    Private Sub ButtonZpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZpet.Click
        TimerNahrano.Stop()
        ButtonRec.Enabled = True
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSpustit.Image = ImageListSpust.Images.Item(0)
        ButtonRecPlay.Enabled = True
        ButtonPrehrat.Enabled = True
        bezi = False
        StopMP()
        TimerPrehrat.Stop()
        reklOtazku = 0
        reklOdpoved = 0
        TimerPorad.Stop()

        aktualniZaznam = aktualniZaznam - 1
        ' Each press subtracts exactly one, so catching only 0 is enough to keep the lower bound
        ' at 1; without it, nahodnaRadaZaznamu(0) would be read.
        If aktualniZaznam = 0 Then
            aktualniZaznam = 1
        End If

        pretypovaniDBNull()
        ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
        LabelKonec.Visible = False
    End Sub

    ''' <summary>
    ''' Jumps to the first position of the shuffled order after the same reset as the other
    ''' navigation buttons.
    ''' </summary>
    Private Sub ButtonPrvni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrvni.Click
        TimerNahrano.Stop()
        ButtonRec.Enabled = True
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSpustit.Image = ImageListSpust.Images.Item(0)
        ButtonRecPlay.Enabled = True
        ButtonPrehrat.Enabled = True
        bezi = False
        StopMP()
        TimerPrehrat.Stop()
        reklOtazku = 0
        reklOdpoved = 0
        TimerPorad.Stop()

        aktualniZaznam = 1

        pretypovaniDBNull()
        ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
        LabelKonec.Visible = False
    End Sub

    ''' <summary>
    ''' Jumps to position pocetZaznamu and shows LabelKonec, as ButtonVpred_Click does when it
    ''' reaches the end.
    ''' </summary>
    Private Sub ButtonPosledni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPosledni.Click
        TimerNahrano.Stop()
        ButtonRec.Enabled = True
        ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSpustit.Image = ImageListSpust.Images.Item(0)
        ButtonRecPlay.Enabled = True
        ButtonPrehrat.Enabled = True
        bezi = False
        StopMP()
        TimerPrehrat.Stop()
        reklOtazku = 0
        reklOdpoved = 0
        TimerPorad.Stop()

        aktualniZaznam = pocetZaznamu

        pretypovaniDBNull()
        ukazPomalu(SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
        LabelKonec.Visible = True
    End Sub

    ''' <summary>
    ''' Toggles the automatic run driven by TimerPorad, with bezi recording whether it is running.
    ''' Starting disables ButtonRec, ButtonRecPlay and ButtonPrehrat, computes the two waits, and
    ''' arms TimerPorad with a 200 ms first tick and otazkaPorad True. Stopping stops TimerPorad and
    ''' playback and re-enables those buttons.
    ''' </summary>
    Private Sub ButtonSpustit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpustit.Click
        Dim ang As String
        Dim ces As String

        TimerNahrano.Stop()
        If bezi = False Then
            bezi = True
            ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonSpustit.Image = ImageListSpust.Images.Item(3)
            ButtonRec.Enabled = False
            ButtonRecPlay.Enabled = False
            ButtonPrehrat.Enabled = False
            idZvuku = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukang")
            idZvukuCes = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("zvukces")
            adresar = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("cislekce")
            If ZkouseniPomalu.zkousetVPoradiJazyku = 1 Then
                Try
                    ang = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang")
                    ces = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces")

                    ' Only the question file's existence is checked here. FileLen on the answer
                    ' file throws if that file is absent, and the Catch below then sets both waits
                    ' to 1000 ms.
                    If System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") And _
                       ZkouseniPomalu.zkousetOzvucene = True Then
                        velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") / 16
                        velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") / 16
                    Else
                        ' Without audio, the wait is estimated from text length at 82 ms per
                        ' character; a 7-character word gives 7 × 0.082 × 1000 = 574 ms.
                        velikostSouboruOtazka = ang.Length * 0.082 * 1000
                        velikostSouboruOdpoved = ces.Length * 0.082 * 1000
                    End If
                Catch ex As Exception
                    velikostSouboruOtazka = 1000
                    velikostSouboruOdpoved = 1000
                End Try
                TimerPorad.Interval = 200
                TimerPorad.Start()
                otazkaPorad = True
            Else
                ButtonSpustit.SizeMode = PictureBoxSizeMode.StretchImage
                ButtonSpustit.Image = ImageListSpust.Images.Item(3)

                Try
                    ces = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ces")
                    ang = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(aktualniZaznam) - 1).Item("ang")

                    ' Here the existence check is on the zvukang file, while the question wait
                    ' comes from zvukces and the answer wait from zvukang.
                    If System.IO.File.Exists(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") And _
                       ZkouseniPomalu.zkousetOzvucene = True Then
                        velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvukuCes + ".mp3") / 16
                        velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath + "\lekce\" + adresar + "\" + idZvuku + ".mp3") / 16
                    Else
                        ' Same 82 ms-per-character estimate, with the Czech text as the question
                        ' and the English text as the answer.
                        velikostSouboruOtazka = ces.Length * 0.082 * 1000
                        velikostSouboruOdpoved = ang.Length * 0.082 * 1000
                    End If
                Catch ex As Exception
                    velikostSouboruOtazka = 1000
                    velikostSouboruOdpoved = 1000
                End Try
                TimerPorad.Interval = 200
                TimerPorad.Start()
                otazkaPorad = True
            End If
        Else
            ' Stopping resets both repeat counters and TimerPorad, sets the button's back colour
            ' to black, and re-enables the three buttons disabled at start.
            StopMP()
            bezi = False
            reklOtazku = 0
            reklOdpoved = 0
            TimerPorad.Stop()

            ButtonSpustit.BackColor = Color.Black
            ButtonRec.Enabled = True
            ButtonRecPlay.Enabled = True
            ButtonPrehrat.Enabled = True
        End If
    End Sub

End Class
