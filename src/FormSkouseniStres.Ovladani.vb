' Runs the timed drill screen. Two timers pace each pair: Timer shows the next pair and sets both
' intervals, and TimerMeziSlovicky closes the answer window and counts an unanswered pair as
' missed. Misses raise kolikratspatne in the slovicka table of SetZkouseni and are written back
' through AdapterZkouseni at once. Entries of nahodnaRadaZaznamu are 1-based row numbers, so every
' row lookup subtracts 1. Leaving for either menu saves the unplayed positions into savestres or
' savestresneznal, empties ZkouseniPomalu.vybralLekce, stops playback and disposes the form; the
' remaining handlers set fonts, label visibility and button images.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class FormSkouseniStres
    Inherits System.Windows.Forms.Form

#Region " Code na vyhodnoceni odpovedi "


    ''' <summary>
    ''' Records a miss for the pair before the one now on screen. indexKolekce has already moved
    ''' past the current pair, so TimerMeziSlovicky_Tick reaches the current one at indexKolekce - 1
    ''' and the previous one sits at indexKolekce - 2.
    ''' </summary>
    Private Sub ButtonPredchoziNeznal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.Click

        Try
            ' The missed pair (the previous one, indexKolekce - 2) goes back on the end of the
            ' queue, and pocetZaznamu grows so the drill still reaches it.
            If ZkouseniPomalu.zkousetDokola = True Then
                'opet pridame do radky
                Me.nahodnaRadaZaznamu.Add(Me.nahodnaRadaZaznamu.Item(indexKolekce - 2))
                pocetZaznamu = pocetZaznamu + 1
            End If

            ' A word's first miss adds 2 and sets spatne, and each later miss adds 1. A word at
            ' kolikratspatne 0 and spatne 0 goes to 2, then 3, then 4. TimerMeziSlovicky_Tick uses
            ' the same rule.
            If Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 2) - 1).Item("spatne") = 1 Then
                Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 2) - 1).Item("kolikratspatne") += 1
            Else
                Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 2) - 1).Item("kolikratspatne") += 2
                Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 2) - 1).Item("spatne") = 1
            End If

            ' Counts are written to the database at once, so a miss is kept even if the drill is
            ' left before the end. A failed write is shown, as in ButtonNevim_Click.
            Try
                ' Update(SetZkouseni) sends every pending change in the mapped table, not only
                ' this row.
                Me.AdapterZkouseni.Update(Me.SetZkouseni)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try

        Catch ex As Exception
            ' On the first pair there is no previous one (indexKolekce - 2 is 0): the lookup throws
            ' before anything is changed.
        End Try
    End Sub


#End Region

#Region " Procedura pro prehravani zvukovych souboru formatu MP3 - PlaySlovicko(idZvuku as string, idCes as string) "


    ''' <summary>
    ''' Plays only the question sound, and only while CBZvuk is unchecked. Both the question file
    ''' and the answer file must exist under appPath\lekce\adresar. Their sizes become the play-time
    ''' estimates that Timer_Tick adds to its waits.
    ''' </summary>
    Private Sub PlaySlovicko(ByVal idZvuku As String, ByVal idCes As String, ByVal adresar As String)

        Dim kalkulaceSlu As String

        kalkulaceSlu = idZvuku.Substring(idZvuku.Length - 1, 1)

        If CBZvuk.Checked = False Then

            If File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") = True And File.Exists(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idCes & ".mp3") = True Then
                ' File length divided by 16 is read by Timer_Tick as milliseconds, so a
                ' 32,000-byte file adds 2,000 ms. The answer file is only measured here, and its
                ' size lengthens Timer's interval.
                Me.velikostSouboruOtazka = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") / 16
                Me.velikostSouboruOdpoved = FileLen(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idCes & ".mp3") / 16
                Play(ZkouseniPomalu.appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3")

            Else
                ' A zero question size makes Timer_Tick time the pair from the answer's text
                ' length instead of file sizes.
                Me.velikostSouboruOtazka = 0

            End If
        End If
    End Sub

#End Region

#Region " Timer - Format procedury Timer - Timer.Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick "

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick


        ' The answer buttons are open only during the question window; TimerMeziSlovicky_Tick
        ' disables them again.
        Me.ButtonVim.Enabled = True
        Me.ButtonNevim.Enabled = True

        ' The label reads aktualniZaznam + 1 out of pocetZaznamu, so aktualniZaznam 4 with 10
        ' pairs shows "5 / 10".
        Me.LabelPocet.Text = Me.aktualniZaznam + 1 & " / " & Me.pocetZaznamu

        ' TimerMeziSlovicky_Tick counts the pair as missed only while this stays False.
        stisklOdpoved = False

        ' The intervals below use velikostSouboruOtazka, velikostSouboruOdpoved and odpoved as
        ' they stand after zkousi returns.
        zkousi(Me.SetZkouseni, ZkouseniPomalu.zkousetVPoradiJazyku, ZkouseniPomalu.zkousetPostupne)

        If Me.velikostSouboruOtazka <> 0 Then
            ' With sound, meziSlovicky 1.5 and a 16,000-byte question give a 2,500 ms window. With
            ' meziDvojici 2 and a 24,000-byte answer, Timer waits 1500 + 1000 + 2000 + 1500 =
            ' 6,000 ms. Setting Interval restarts the running Timer from now.
            Me.TimerMeziSlovicky.Interval = CInt(ZkouseniPomalu.meziSlovicky * 1000 + Me.velikostSouboruOtazka)
            Me.Timer.Interval = CInt(ZkouseniPomalu.meziSlovicky * 1000 + Me.velikostSouboruOtazka + ZkouseniPomalu.meziDvojici * 1000 + Me.velikostSouboruOdpoved)
        Else
            ' Without sound, each character of odpoved counts 0.082 s. For 10 characters,
            ' meziSlovicky 1 and meziDvojici 2, the window is 1,820 ms and Timer waits 3,820 ms.
            Me.TimerMeziSlovicky.Interval = CInt((ZkouseniPomalu.meziSlovicky + (Me.odpoved.Length * 0.082)) * 1000)
            Me.Timer.Interval = CInt(1000 * (ZkouseniPomalu.meziSlovicky + (Me.odpoved.Length * 0.082) + ZkouseniPomalu.meziDvojici))
        End If

        ' Timer's wait is longer by meziDvojici plus the answer's time, so this timer fires once
        ' inside each pair, before the next pair comes. Its handler stops it, and the next
        ' Timer_Tick starts it again.
        Me.TimerMeziSlovicky.Start()

    End Sub

#End Region

#Region " Zastaveni prehravani - procedura StopMP "

    ''' <summary>
    ''' Ends the answer window. If no answer was given, it scores the current pair as missed, saves,
    ''' may queue the pair again and checks whether the drill is over.
    ''' </summary>
    Private Sub TimerMeziSlovicky_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMeziSlovicky.Tick

        Me.ButtonVim.Enabled = False
        Me.ButtonNevim.Enabled = False

        ' When stisklOdpoved is True an answer was given, so nothing is counted or checked here.
        If Me.stisklOdpoved = False Then
            ' Any error in the lookups or the queueing below is swallowed by the outer Catch. That
            ' also skips the re-queue and the end check for this pair.
            Try
                ' With one pair in total, the lookup at indexKolekce - 1 is tried first. If it
                ' throws, the pair at indexKolekce is marked instead, with the flag set and a
                ' single +1.
                If pocetZaznamu <> 1 Then

                    If Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("spatne") = 1 Then
                        Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("kolikratspatne") += 1
                    Else
                        Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("kolikratspatne") += 2
                        Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("spatne") = 1
                    End If
                Else
                    Try

                        If Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("spatne") = 1 Then
                            Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("kolikratspatne") += 1
                        Else
                            Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("kolikratspatne") += 2
                            Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce - 1) - 1).Item("spatne") = 1
                        End If

                    Catch ex As Exception
                        Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce) - 1).Item("spatne") = 1
                        Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(indexKolekce) - 1).Item("kolikratspatne") += 1
                    End Try

                End If

                ' A failed write is shown, and the pair is still queued again and the end checked.
                Try
                    ' A failed write is shown, but the steps below still run, as the comment above
                    ' says.
                    Me.AdapterZkouseni.Update(Me.SetZkouseni)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                End Try

                Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", Me.adresar, "nic", "nic")

                ' Queues the current pair again. pocetZaznamu grows by one, which pushes the end
                ' check below back by one.
                If ZkouseniPomalu.zkousetDokola = True Then
                    'opet pridame do radky
                    Me.nahodnaRadaZaznamu.Add(Me.nahodnaRadaZaznamu.Item(Me.indexKolekce - 1))
                    Me.pocetZaznamu = Me.pocetZaznamu + 1
                End If
                ' With 10 pairs and the tenth missed in repeat mode, pocetZaznamu becomes 11, so
                ' the drill does not end yet.
                If Me.pocetZaznamu = Me.aktualniZaznam Then

                    ' Everything is stopped before the message box because WinForms timers keep
                    ' ticking while a modal box is open.
                    Me.TimerMeziDvojici.Enabled = False
                    Me.TimerMeziDvojici.Stop()

                    Me.Timer.Stop()
                    Me.TimerMeziSlovicky.Enabled = False
                    Me.TimerMeziSlovicky.Stop()

                    Me.Timer.Enabled = False

                    Me.ButtonVim.Enabled = False
                    Me.ButtonNevim.Enabled = False

                    ' With only the Information style the box has just an OK button, so closing it
                    ' leads on to ukonceni.
                    If MsgBox("Zkoušení vybraných slovíček je u konce. Kliknutím na OK se vrátite na výběr lekcí zkoušení", MsgBoxStyle.Information, "www.vocabulary-trainer.example") = MsgBoxResult.Ok Then

                        Call ukonceni()

                    End If

                Else

                End If
            Catch ex As Exception
            End Try
        End If
        ' This Stop sits outside the If, so the timer stops whether or not an answer was given.
        Me.TimerMeziSlovicky.Stop()

    End Sub

#End Region

#Region "Lista, slidery - az trackbary a jejich eventy"

    Private Sub TrackBarMeziSlovicky_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziSlovicky.Scroll

        ' Each trackbar step is half a second: value 3 gives 1.5. The next Timer_Tick reads the
        ' new value.
        ZkouseniPomalu.meziSlovicky = Me.TrackBarMeziSlovicky.Value * 0.5
        Me.LabelMeziSlovicky.Text = ZkouseniPomalu.meziSlovicky & " s"

    End Sub

    Private Sub TrackBarMeziDvojici_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziDvojici.Scroll

        ' Same half-second step as meziSlovicky. This value is the extra wait added to Timer after
        ' the question window.
        ZkouseniPomalu.meziDvojici = Me.TrackBarMeziDvojici.Value * 0.5
        Me.LabelMeziDvojici.Text = ZkouseniPomalu.meziDvojici & " s"

    End Sub

#End Region

#Region "Pauza prehravani mp3 a event pro tlacitko koncepauzy a puveodni prehravani mp3 - procedury Pauza_Play"

    ''' <summary>
    ''' Pausing stops only Timer, the timer that brings the next pair.
    ''' </summary>
    Private Sub ButtonPauze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPauze.Click

        If Me.Timer.Enabled = True Then
            Me.Timer.Stop()

            Me.ButtonPauze.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonPauze.Image = Me.ImageListStop.Images(3)

        Else
            ' Resuming at 250 ms brings the next pair almost at once, and Timer_Tick then sets the
            ' real interval.
            Me.Timer.Interval = 250
            Me.Timer.Start()

            Me.ButtonPauze.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonPauze.Image = Me.ImageListStop.Images(0)
        End If
    End Sub

#End Region

#Region "Navrat do menu zkouseni a ukonceni timeru, prelozeni na komponent menu - ButtonMenu_Click"

    ''' <summary>
    ''' Saves the unplayed positions, then returns to the drill setup screen.
    ''' </summary>
    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click

        ' zkousetNeznal chooses the save table, the same way as in ButtonHlavniMenu_Click and
        ' ButtonKonec_Click.
        If ZkouseniPomalu.zkousetNeznal = True Then
            Call ulozeniSave("savestresneznal")
        Else
            Call ulozeniSave("savestres")

        End If

        Dim FormNastavZkouseniStres As New FormNastavZkouseniStres
        ' The save runs first because ulozeniSave uses Connection, opens it if it is closed and
        ' leaves it open; this Close ends it.
        Me.Connection.Close()

        Me.Timer.Stop()
        Me.TimerMeziSlovicky.Stop()

        Try
            ' Removing item 1 Count times empties the 1-based collection. Count is read once when
            ' the loop starts, and each removal shifts the remaining items down.
            For i As Integer = 1 To ZkouseniPomalu.vybralLekce.Count
                ZkouseniPomalu.vybralLekce.Remove(1)
            Next
        Catch ex As Exception
        End Try

        Call StopMP()

        ' The new form is shown before this one is hidden and disposed.
        FormNastavZkouseniStres.Show()
        Me.Hide()

        Me.Dispose()

    End Sub

#End Region

#Region "Ulozeni ulozeni - procedure ulozeniSave(ByVal tabulka As String)"

    ''' <summary>
    ''' This replaces the whole save table. All stored rows are loaded, deleted and pushed to the
    ''' database, then the ids of positions aktualniZaznam through pocetZaznamu are added. For
    ''' example, 4 and 10 store seven ids.
    ''' </summary>
    Private Sub ulozeniSave(ByVal tabulka As String)
        Dim dsulozeniSelect As New DataSet
        ' tabulka is joined into the SQL text; the callers here pass only the two fixed table
        ' names.
        Dim commandULOZ As New OleDbCommand("SELECT * FROM " & tabulka, Me.Connection)
        Dim novyRadek As DataRow
        Dim deleteITEM As Integer

        dsulozeniSelect.Clear()

        ' The two branches differ only in their adapter: AdapterSaveStres or
        ' AdapterSaveStresNeznal.
        If tabulka = "savestres" Then
            Try
                ' The connection is opened if closed and is not closed again; the callers close it
                ' afterwards.
                If Me.Connection.State = ConnectionState.Closed Then
                    Me.Connection.Open()
                End If

                Me.AdapterSaveStres.SelectCommand = commandULOZ
                ' Every stored row is loaded so that each can be marked Deleted and removed in the
                ' first Update.
                Me.AdapterSaveStres.Fill(dsulozeniSelect, tabulka)

                For deleteITEM = 0 To dsulozeniSelect.Tables(tabulka).Rows.Count - 1
                    dsulozeniSelect.Tables(tabulka).Rows(deleteITEM).Delete()
                Next

                ' This Update sends the deletes. Once it succeeds the deleted rows leave the
                ' table, so the duplicate check below sees only rows added during this call.
                Me.AdapterSaveStres.Update(dsulozeniSelect)

                ' nahodnaRadaZaznamu is 1-based, so position 0 is raised to 1. This changes
                ' aktualniZaznam on the form itself.
                If Me.aktualniZaznam = 0 Then
                    Me.aktualniZaznam = 1
                End If

                ' Each position gives a 1-based row number in slovicka, and that row's id column
                ' is what gets stored, not the position.
                For aktualni = Me.aktualniZaznam To Me.pocetZaznamu
                    ' A word queued again in the repeat mode is stored once: a resumed drill loads
                    ' each word once, and a second row would fail the next save's deletes.
                    If dsulozeniSelect.Tables(tabulka).Select("id = " & Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(aktualni) - 1)("id")).Length > 0 Then Continue For
                    novyRadek = dsulozeniSelect.Tables(tabulka).NewRow()
                    novyRadek("id") = Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(aktualni) - 1)("id")
                    dsulozeniSelect.Tables(tabulka).Rows.Add(novyRadek)
                Next

                ' The second Update inserts the new rows.
                Me.AdapterSaveStres.Update(dsulozeniSelect)
                dsulozeniSelect.Clear()
            Catch ex As Exception
                ' An error is shown, and the save stops at the step that failed.
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        Else
            Try
                If Me.Connection.State = ConnectionState.Closed Then
                    Me.Connection.Open()
                End If

                Me.AdapterSaveStresNeznal.SelectCommand = commandULOZ
                Me.AdapterSaveStresNeznal.Fill(dsulozeniSelect, tabulka)

                For deleteITEM = 0 To dsulozeniSelect.Tables(tabulka).Rows.Count - 1
                    dsulozeniSelect.Tables(tabulka).Rows(deleteITEM).Delete()
                Next

                ' Sends the deletes, as in the savestres branch.
                Me.AdapterSaveStresNeznal.Update(dsulozeniSelect)

                If Me.aktualniZaznam = 0 Then
                    Me.aktualniZaznam = 1
                End If

                For aktualni = Me.aktualniZaznam To Me.pocetZaznamu
                    If dsulozeniSelect.Tables(tabulka).Select("id = " & Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(aktualni) - 1)("id")).Length > 0 Then Continue For
                    novyRadek = dsulozeniSelect.Tables(tabulka).NewRow()
                    novyRadek("id") = Me.SetZkouseni.Tables("slovicka").Rows(Me.nahodnaRadaZaznamu(aktualni) - 1)("id")
                    dsulozeniSelect.Tables(tabulka).Rows.Add(novyRadek)
                Next

                ' Inserts the new rows into savestresneznal.
                Me.AdapterSaveStresNeznal.Update(dsulozeniSelect)
                dsulozeniSelect.Clear()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        End If


    End Sub

#End Region

#Region "Vlastni skryti textu - checkbox click a omezeni na true false pokud je, udajaky schovat textbox v properties napriklad"

    Private Sub CheckBoxZkrytTextAng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytTextAng.Click

        ' A CheckBox's Click fires after Checked has flipped, so a checked box hides its label.
        If Me.CheckBoxZkrytTextAng.Checked = True Then
            Me.LabelText.Visible = False
        Else
            Me.LabelText.Visible = True
        End If

    End Sub

    Private Sub CheckBoxZkrytTextCes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytTextCes.Click

        If Me.CheckBoxZkrytTextCes.Checked = True Then
            Me.LabelCes.Visible = False
        Else
            Me.LabelCes.Visible = True
        End If

    End Sub
    Private Sub CheckBoxZkrytKomAng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytKomAng.Click

        ' LabelKomen, Label3 and Label7 are hidden and shown together.
        If Me.CheckBoxZkrytKomAng.Checked = True Then
            Me.LabelKomen.Visible = False
            Me.Label3.Visible = False
            Me.Label7.Visible = False
        Else
            Me.Label3.Visible = True
            Me.Label7.Visible = True
            Me.LabelKomen.Visible = True
        End If

    End Sub

#End Region

#Region "Opusteni celeho programu! Clicknutim na 'X' v pravem hornim rohu programu"

    ''' <summary>
    ''' The connection is closed and playback stopped before the save; ulozeniSave reopens the
    ''' connection itself. Errors in either Try are swallowed, so Application.Exit is reached.
    ''' </summary>
    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click

        Try
            If Me.Connection.State = ConnectionState.Open Then
                Me.Connection.Close()
            End If

            Call StopMP()
        Catch ex As Exception
        End Try

        Try

            If ZkouseniPomalu.zkousetNeznal = True Then
                Call ulozeniSave("savestresneznal")
            Else
                Call ulozeniSave("savestres")
            End If

        Catch ex As Exception
        End Try
        Application.Exit()

    End Sub

#End Region

#Region "Pri ukonceni vraci zpet na nastaveni zkouseni"

    ''' <summary>
    ''' Called only from TimerMeziSlovicky_Tick when the drill ends. Unlike the menu buttons, it
    ''' saves nothing and empties vybralLekce outside a Try.
    ''' </summary>
    Private Sub ukonceni()

        Dim FormNastavZkouseni As New FormNastavZkouseniStres

        Me.Hide()
        FormNastavZkouseni.Show()

        Me.Connection.Close()

        Me.Timer.Stop()

        Dim item As Integer

        ' As in ButtonMenu_Click, Count is read once and item 1 is removed until the collection is
        ' empty.
        For item = 1 To ZkouseniPomalu.vybralLekce.Count
            ZkouseniPomalu.vybralLekce.Remove(1)
        Next

        Call StopMP()

        Me.Dispose()

    End Sub

#End Region

    ' zmena velikosti textove a komentarove labely pri kliknuti na label
    Private kliknutiLabelText As Integer
    ''' <summary>
    ''' kliknutiLabelText and kliknutiLabelCes count left clicks on LabelText and LabelCes separately. VelOtaz and VelOdp hold
    ''' the italic toggle used by right clicks.
    ''' </summary>
    Private kliknutiLabelCes As Integer
    Private VelOtaz As Boolean
    Private VelOdp As Boolean

#Region "Zmena velikosti textove labely pri kliknuti"

    Private Sub LabelText_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelText.MouseClick

        Dim font As Font

        If e.Button = MouseButtons.Left Then
            ' Left clicks cycle the size by kliknutiLabelText Mod 4. Clicks 1, 2, 3 and 4 give 16,
            ' 20, 26 and 14 pt, then the cycle repeats.
            kliknutiLabelText = 1 + kliknutiLabelText

            Select Case kliknutiLabelText Mod 4

                Case 0
                    font = (New Font("Times New Roman", 14, FontStyle.Italic Or FontStyle.Bold))
                    ' Both labels always get the same font object, whichever label was clicked.
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 1
                    font = (New Font("Times New Roman", 16, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 2
                    font = (New Font("Times New Roman", 20, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 3
                    font = (New Font("Times New Roman", 26, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

            End Select

        End If

        ' A right click keeps the current size and flips italic using VelOtaz. It does not advance
        ' kliknutiLabelText.
        If e.Button = MouseButtons.Right Then
            Select Case kliknutiLabelText Mod 4

                Case 0
                    ' VelOtaz True means the bold-only font is showing. At 16 pt, one right click
                    ' drops italic and the next restores it.
                    If VelOtaz = False Then
                        font = (New Font("Times New Roman", 14, FontStyle.Bold))
                        VelOtaz = True
                    Else
                        font = (New Font("Times New Roman", 14, FontStyle.Italic Or FontStyle.Bold))
                        VelOtaz = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 1
                    If VelOtaz = False Then
                        font = (New Font("Times New Roman", 16, FontStyle.Bold))
                        VelOtaz = True
                    Else
                        font = (New Font("Times New Roman", 16, FontStyle.Italic Or FontStyle.Bold))
                        VelOtaz = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 2
                    If VelOtaz = False Then
                        font = (New Font("Times New Roman", 20, FontStyle.Bold))
                        VelOtaz = True
                    Else
                        font = (New Font("Times New Roman", 20, FontStyle.Italic Or FontStyle.Bold))
                        VelOtaz = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 3
                    If VelOtaz = False Then
                        font = (New Font("Times New Roman", 26, FontStyle.Bold))
                        VelOtaz = True
                    Else
                        font = (New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic))
                        VelOtaz = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Works like LabelText_Click but keeps its own counter and uses VelOdp. After two left clicks
    ''' on LabelText (20 pt), one left click here sets both labels to 16 pt.
    ''' </summary>
    Private Sub LabelCes_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelCes.MouseClick

        Dim font As Font

        If e.Button = MouseButtons.Left Then
            kliknutiLabelCes = 1 + kliknutiLabelCes

            Select Case kliknutiLabelCes Mod 4

                Case 0
                    font = (New Font("Times New Roman", 14, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 1
                    font = (New Font("Times New Roman", 16, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 2
                    font = (New Font("Times New Roman", 20, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

                Case 3
                    font = (New Font("Times New Roman", 26, FontStyle.Italic Or FontStyle.Bold))
                    Me.LabelCes.Font = font
                    Me.LabelText.Font = font

            End Select

        End If

        ' Right clicks pick the size from kliknutiLabelCes and flip italic with VelOdp.
        If e.Button = MouseButtons.Right Then
            Select Case kliknutiLabelCes Mod 4

                Case 0

                    If Me.VelOdp = False Then
                        font = (New Font("Times New Roman", 14, FontStyle.Bold))
                        Me.VelOdp = True
                    Else
                        font = (New Font("Times New Roman", 14, FontStyle.Italic Or FontStyle.Bold))
                        Me.VelOdp = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 1

                    If VelOdp = False Then
                        font = (New Font("Times New Roman", 16, FontStyle.Bold))
                        Me.VelOdp = True
                    Else
                        font = (New Font("Times New Roman", 16, FontStyle.Italic Or FontStyle.Bold))
                        Me.VelOdp = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 2

                    If VelOdp = False Then
                        font = (New Font("Times New Roman", 20, FontStyle.Bold))
                        VelOdp = True
                    Else
                        font = (New Font("Times New Roman", 20, FontStyle.Italic Or FontStyle.Bold))
                        VelOdp = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

                Case 3

                    If VelOdp = False Then
                        font = (New Font("Times New Roman", 26, FontStyle.Bold))
                        VelOdp = True
                    Else
                        font = (New Font("Times New Roman", 26, FontStyle.Italic Or FontStyle.Bold))
                        VelOdp = False
                    End If
                    Me.LabelText.Font = font
                    Me.LabelCes.Font = font

            End Select
        End If

    End Sub

#End Region

#Region "Navrat do hlavniho menu programu - ButtonHlavniMenu_Click"

    ''' <summary>
    ''' Follows the same save-and-leave steps as ButtonMenu_Click, but opens FormMenu with the
    ''' stored width and height.
    ''' </summary>
    Private Sub ButtonHlavniMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.Click

        If ZkouseniPomalu.zkousetNeznal = True Then
            Call ulozeniSave("savestresneznal")
        Else
            Call ulozeniSave("savestres")

        End If

        Dim FormMenu As New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        Me.Connection.Close()

        Me.Timer.Stop()
        Me.TimerMeziSlovicky.Stop()

        Try
            For item = 1 To ZkouseniPomalu.vybralLekce.Count
                ZkouseniPomalu.vybralLekce.Remove(1)
            Next
        Catch ex As Exception
        End Try

        Call StopMP()

        FormMenu.Show()
        Me.Hide()

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' For each picture button below, image 0 is rest, 1 is hover and 2 is pressed.
    ''' </summary>
    Private Sub ButtonHlavniMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseEnter

        Me.ButtonHlavniMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images(1)

    End Sub

    Private Sub ButtonHlavniMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHlavniMenu.MouseDown

        Me.ButtonHlavniMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images(2)

    End Sub

    Private Sub ButtonHlavniMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseLeave

        ' The guard skips the reset when the list has no images, since Images(0) would then throw.
        If Me.ImageListMenu.Images.Count <> 0 Then
            Me.ButtonHlavniMenu.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images(0)
        End If

    End Sub

    Private Sub ButtonKonec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter

        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images(1)

    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown

        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images(2)

    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave

        ' The same empty-list guard as ButtonHlavniMenu_MouseLeave.
        If Me.ImageListKonec.Images.Count <> 0 Then
            Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonKonec.Image = Me.ImageListKonec.Images(0)
        End If

    End Sub

    Private Sub ButtonHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseEnter

        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images(1)

    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHelp.MouseDown

        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images(2)

    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseLeave

        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images(0)

    End Sub

    Private Sub ButtonMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter

        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(1)

    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown

        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(2)

    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave

        ' The same empty-list guard for ImageListPredchoziMenu.
        If Me.ImageListPredchoziMenu.Images.Count <> 0 Then
            Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(0)
        End If

    End Sub

    Private Sub ButtonVim_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVim.MouseEnter

        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images(1)

    End Sub

    Private Sub ButtonVim_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonVim.MouseDown

        ' Playback stops on press, since MouseDown fires before the button's Click.
        StopMP()
        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images(2)

    End Sub

    Private Sub ButtonVim_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVim.MouseLeave

        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images(0)

    End Sub

    Private Sub ButtonNevim_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNevim.MouseEnter

        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images(1)

    End Sub

    Private Sub ButtonNevim_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonNevim.MouseDown

        ' As with ButtonVim, playback stops on press, before the Click.
        StopMP()
        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images(2)

    End Sub

    Private Sub ButtonNevim_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNevim.MouseLeave

        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images(0)

    End Sub

    Private Sub ButtonPredchoziNeznal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.MouseEnter

        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images(1)

    End Sub

    Private Sub ButtonPredchoziNeznal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPredchoziNeznal.MouseDown

        ' No StopMP here, unlike the answer buttons.
        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images(2)

    End Sub

    Private Sub ButtonPredchoziNeznal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.MouseLeave

        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images(0)

    End Sub

    Private Sub ButtonPauze_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPauze.MouseEnter

        ' Running rests on image 0 and paused on 3 (ButtonPauze_Click); hover shows 1 or 2.
        Me.ButtonPauze.SizeMode = PictureBoxSizeMode.StretchImage
        ' Timer.Enabled tells running from paused, the same test ButtonPauze_Click uses.
        If Me.Timer.Enabled = True Then
            Me.ButtonPauze.Image = Me.ImageListStop.Images(1)
        Else
            Me.ButtonPauze.Image = Me.ImageListStop.Images(2)
        End If

    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim idkontext As Integer
        ' The help context id given after -i depends on zkousetNeznal.
        If ZkouseniPomalu.zkousetNeznal Then
            idkontext = 130
        Else
            idkontext = 90
        End If
        ' The file path is quoted so that a path with spaces stays a single argument.
        Dim param As String = " -i  " & idkontext & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
        Process.Start("winhlp32.exe", param)
    End Sub

    Private Sub FormSkouseniStres_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The exit paths above may already have closed the connection, so it is closed only if it
        ' is still open.
        If Connection.State = ConnectionState.Open Then Connection.Close()
    End Sub

#End Region

End Class
