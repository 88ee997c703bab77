Partial Public Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the pause before the next pair from the pause setting and the audio length. Ticking
    ''' CBZvuk mutes the audio. With sound on, the wait is meziDvojici seconds plus the file size
    ''' divided by 16, read as milliseconds. For example, a 1.5 s pause and a 32000-byte file give
    ''' 1500 + 2000 = 3500 ms.
    ''' </summary>
    Private Sub PlaySlovicko(ByVal idZvuku As String, ByVal adresar As String)
        Dim adresarZvuku As String
        If CBZvuk.Checked <> True Then 'jestli chce uzivatel prehravat zvuk
            ' This is stored before the file check, so ButtonPlay replays this id even when no
            ' file exists. While sound is muted the value is not updated, and ButtonPlay keeps the
            ' last id heard with sound on.
            Me.opakovanePrehrani = idZvuku
            If System.IO.File.Exists(appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") Then 'jestli existuje zvuk
                adresarZvuku = appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3"
                Play(adresarZvuku)
                Me.intervalCasu = (ZkouseniPomalu.meziDvojici * 1000) + (FileLen(appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") / 16) 'prepocet velikosti souboru na velikost intervalu pro timer
            End If
        Else
            Me.intervalCasu = (ZkouseniPomalu.meziDvojici * 1000) + 1000 'jestli nechce prehravat zvuk, tak nastav interval podle zvoleneho timeru
        End If
        ' A missing file always falls back to pause + 1000 ms, whatever the checkbox says. This
        ' overrides any value set above.
        If System.IO.File.Exists(appPath & "\lekce\" & adresar & "\" & idZvuku & ".mp3") = False Then
            Me.intervalCasu = (ZkouseniPomalu.meziDvojici * 1000) + 1000
        End If
    End Sub

    Private Sub CheckBoxZkrytTextAng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytTextAng.Click 'pokud je zakliknuto policko, pak je italsky text skryt
        If Me.CheckBoxZkrytTextAng.Checked = True Then
            Me.LabelText.Visible = False
        Else
            Me.LabelText.Visible = True
        End If
    End Sub

    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        TimerNahrano.Stop()
        If ZkouseniPomalu.zkousetNeznal = True Then
            'musíme uložit neznalé
            ulozeniSave("saveneznal")
        Else
            'ukládáme odpovídané slovíčka
            ulozeniSave("save")
        End If


        zavreni() 'zavřeme aktueální formulář
    End Sub

    ''' <summary>
    ''' Rewrites the table tabulka so it holds only the words from the current position to the end
    ''' of the random order. Only "save" and "saveneznal" are passed in, and the two branches differ
    ''' only in the adapter they use. Errors are shown in a message box and not rethrown, so callers
    ''' go on closing the form.
    ''' </summary>
    Private Sub ulozeniSave(ByVal tabulka As String)
        Dim MojeSimpleGrid As DataSet
        Dim Rs As DataRow
        Dim commandSave As System.Data.OleDb.OleDbCommand
        ' The table name is joined into the SQL text, so it must be one of the fixed names above.
        commandSave = New System.Data.OleDb.OleDbCommand("SELECT * FROM " + tabulka, Connection)
        MojeSimpleGrid = New DataSet
        MojeSimpleGrid.Clear() 'Datovou gridu vyčistíme
        If tabulka = "save" Then
            Try
                ' The connection may already have been closed by the caller. The save reopens it
                ' itself.
                If Connection.State = ConnectionState.Closed Then
                    Connection.Open() 'Otevřeme Connection
                End If

                AdapterSave.SelectCommand = commandSave 'Přiřadíme připravený objekt commandSave do objektu SelectCommand

                AdapterSave.Fill(MojeSimpleGrid, tabulka) 'a naplníme datovou gridu daty z tabulky
                'nejdříve ji celou vymažeme, abychom se vyhnuly zdvojování slovíček
                Dim i As Integer

                ' Delete only marks a filled row as Deleted and leaves it in Rows, so the index i
                ' stays valid for the whole loop.
                For i = 0 To MojeSimpleGrid.Tables(tabulka).Rows.Count - 1
                    MojeSimpleGrid.Tables(tabulka).Rows(i).Delete() 'odmažeme aktuální řádek
                Next i
                ' This first Update sends the deletes. The new rows are added afterwards, so old
                ' and new ids never sit in the table together.
                AdapterSave.Update(MojeSimpleGrid) 'a akce se aktualizuje do databáze

                'a nyní je naplníme znovu vybranými slovíčky.
                If aktualniZaznam = 0 Then
                    ' A position of 0 is raised to 1 and kept in the field, so index 0 of
                    ' nahodnaRadaZaznamu is never saved.
                    aktualniZaznam = 1
                End If
                Dim k As Integer
                ' For example, with pocetZaznamu = 10 and aktualniZaznam = 4, k runs from 4 to 10
                ' and seven ids are stored. If the position is past the end, nothing is added
                ' and the table stays empty.
                For k = aktualniZaznam To pocetZaznamu
                    ' A word queued again in the repeat mode is stored once: a resumed test loads
                    ' each word once, and a second row would fail the next save's deletes.
                    If MojeSimpleGrid.Tables(tabulka).Select("id = " & SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(k) - 1).Item("id")).Length > 0 Then Continue For
                    Rs = MojeSimpleGrid.Tables(tabulka).NewRow() 'Nový datový řádek bude mít strukturu našich dat
                    ' nahodnaRadaZaznamu holds 1-based row numbers into the slovicka table, hence
                    ' the -1.
                    Rs.Item("id") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(k) - 1).Item("id")
                    MojeSimpleGrid.Tables(tabulka).Rows.Add(Rs) 'A přidáme ho do datové gridu
                Next k

                AdapterSave.Update(MojeSimpleGrid) 'a akce se aktualizuje do databáze
                MojeSimpleGrid.Clear() 'Datovou gridu vyčistíme
            Catch excepce As Exception
                MsgBox(excepce.Message, MsgBoxStyle.Information)
            End Try 'aktualizujeme databázi
        Else
            Try
                If Connection.State = ConnectionState.Closed Then
                    Connection.Open() 'Otevřeme Connection
                End If

                AdapterSaveNeznal.SelectCommand = commandSave 'Přiřadíme připravený objekt commandSave do objektu SelectCommand

                AdapterSaveNeznal.Fill(MojeSimpleGrid, tabulka) 'a naplníme datovou gridu daty z tabulky
                'nejdříve ji celou vymažeme, abychom se vyhnuly zdvojování slovíček
                Dim i As Integer
                For i = 0 To MojeSimpleGrid.Tables(tabulka).Rows.Count - 1
                    MojeSimpleGrid.Tables(tabulka).Rows(i).Delete() 'odmažeme aktuální řádek
                Next i
                AdapterSaveNeznal.Update(MojeSimpleGrid) 'a akce se aktualizuje do databáze

                'a nyní je naplníme znovu vybranými slovíčky.
                If aktualniZaznam = 0 Then
                    aktualniZaznam = 1
                End If
                Dim k As Integer
                For k = aktualniZaznam To pocetZaznamu
                    If MojeSimpleGrid.Tables(tabulka).Select("id = " & SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(k) - 1).Item("id")).Length > 0 Then Continue For
                    Rs = MojeSimpleGrid.Tables(tabulka).NewRow() 'Nový datový řádek bude mít strukturu našich dat
                    Rs.Item("id") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(k) - 1).Item("id")
                    MojeSimpleGrid.Tables(tabulka).Rows.Add(Rs) 'A přidáme ho do datové gridu
                Next k
                AdapterSaveNeznal.Update(MojeSimpleGrid) 'a akce se aktualizuje do databáze
                MojeSimpleGrid.Clear() 'Datovou gridu vyčistíme
            Catch excepce As Exception
                MsgBox(excepce.Message, MsgBoxStyle.Information)
            End Try 'aktualizujeme databázi
        End If
    End Sub
    ''' <summary>
    ''' Leaves the drill for the settings form. It closes the connection and stops the timer,
    ''' empties vybralLekce, stops playback, then shows FormNastavZkouseniStres, hides this form and
    ''' releases it (Dispose raises no FormClosed, so the application goes on).
    ''' </summary>
    Private Sub zavreni()
        Dim FormMenuNastavit As New FormNastavZkouseniStres

        If Connection.State = ConnectionState.Open Then Connection.Close()
        Timer.Stop()

        Try
            'ukládání seznamu vybraných lekcí
            For i = 1 To ZkouseniPomalu.vybralLekce.Count
                ZkouseniPomalu.vybralLekce.Remove(1)
            Next
        Catch ex As Exception
            'nedelat nic, je to na odstranění chyby, nastala v situaci že uživatel prochází menu lekcí od začátku vybírá, pak necháĺ vybrat více lekcí a rozmyslí se a nakonec vybere ZPET, pak se naplní vybraneLekce a to není nijak uloženo, naopak proměnná je vymazána...
        End Try

        StopMP()
        FormMenuNastavit.Show() 'zobrazíme formulář menu nastavit
        Me.Hide() 'schováme zvláštní formulář menu
        Me.Dispose()
    End Sub

    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click 'prehraje se zvuk znovu
        PlaySlovicko(Me.opakovanePrehrani, Me.adresar)
    End Sub

    Private Sub TrackBarMeziDvojici_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziDvojici.Scroll 'meni se nastaveni mezi dvojicemi
        ' Each track bar step is half a second. For example, a value of 3 gives 1.5 s.
        ZkouseniPomalu.meziDvojici = TrackBarMeziDvojici.Value * 0.5 'po 0,5s
        LabelMeziDvojici.Text = ZkouseniPomalu.meziDvojici & " s"
    End Sub

    Private Sub CheckBoxZkrytTextCes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytTextCes.Click
        If Me.CheckBoxZkrytTextCes.Checked = True Then
            Me.LabelCes.Visible = False
        Else
            Me.LabelCes.Visible = True
        End If
    End Sub

    Private Sub CheckBoxZkrytKomAng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxZkrytKomAng.Click
        If Me.CheckBoxZkrytKomAng.Checked = True Then
            Me.LabelKomen.Visible = False
            Me.LabelCesKom.Visible = False
            Me.Label4.Visible = False
            Me.Label7.Visible = False
        Else
            Me.Label4.Visible = True
            Me.Label7.Visible = True
            Me.LabelCesKom.Visible = True
            Me.LabelKomen.Visible = True
        End If
    End Sub

    Private Sub TimerMeziDvojici_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMeziDvojici.Tick
        Me.Timer.Stop() 'Toto se vykonava podle toho, jaka je doba, v milisekundach. Tohle je timer, kdyz skonci, tak ukonci, a tohle zaruci, aby se tato azkce neprovadela opakovane
    End Sub

    ''' <summary>
    ''' Saves and quits the whole application. The connection is closed first, but ulozeniSave
    ''' reopens a closed connection on its own. Every error is swallowed, so Application.Exit is
    ''' always reached.
    ''' </summary>
    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        Try
            If Me.Connection.State = ConnectionState.Open Then Me.Connection.Close()
            StopMP()
            Me.TimerNahrano.Stop()
        Catch ex As Exception

        End Try
        

        Try
            If ZkouseniPomalu.zkousetNeznal = True Then
                'musíme uložit neznalé
                ulozeniSave("saveneznal")
            Else
                'ukládáme odpovídané slovíčka
                ulozeniSave("save")
            End If
        Catch ex As Exception

        End Try
        
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Same teardown as zavreni, but the form is hidden and the menu shown before the connection is
    ''' closed. Here Close is called without checking the state.
    ''' </summary>
    Private Sub ukonceni()
        Dim FormMenuNastavit As New FormNastavZkouseniStres
        Me.Hide() 'gui.hide obrazovky menu
        FormMenuNastavit.Show() 'zobrazeni formulare menu

        Me.Connection.Close() 'uzavření spojení s databází
        Me.Timer.Stop()

        'ukládání seznamu vybraných lekcí
        For i = 1 To ZkouseniPomalu.vybralLekce.Count
            ZkouseniPomalu.vybralLekce.Remove(1)
        Next

        StopMP()
    End Sub

    'kolikate kliknuti na LabelText (kliknutiLabelText) a LabelCes (kliknutiLabelCes) a kurziva po kliknuti pravym tlacitkem
    Private kliknutiLabelText, kliknutiLabelCes As Integer
    Private kurzivaLabelText, kurzivaLabelCes As Boolean

#Region "Zmena velikosti textove labely pri kliknuti"
    ''' <summary>
    ''' A left click moves kliknutiLabelText on by one, and kliknutiLabelText Mod 4 picks the size: 14, 16, 20 or 26 pt, bold
    ''' italic. For example, kliknutiLabelText = 5 gives 5 Mod 4 = 1, which is 16 pt. Both labels always get the
    ''' same font. LabelCes counts with its own kliknutiLabelCes, so clicking the other label can jump to a
    ''' different size.
    ''' </summary>
    Private Sub LabelText_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelText.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.kliknutiLabelText = 1 + Me.kliknutiLabelText
            Select Case Me.kliknutiLabelText Mod 4
                Case 0
                    Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik 'na kazdou kombinaci se nastavi dany font
                Case 1
                    Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
                Case 2
                    Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
                Case 3
                    Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
            End Select
        End If
        ' A right click keeps the size chosen by kliknutiLabelText and switches between two styles, flipping
        ' kurzivaLabelText. A left click does not reset this flag.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case Me.kliknutiLabelText Mod 4
                Case 0
                    If Me.kurzivaLabelText = False Then
                        Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Italic) 'na kazdou kombinaci se nastavi dany font
                        Me.kurzivaLabelText = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold)
                        Me.kurzivaLabelText = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 1
                    If Me.kurzivaLabelText = False Then
                        Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelText = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold)
                        Me.kurzivaLabelText = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 2
                    If Me.kurzivaLabelText = False Then
                        Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold)
                        Me.kurzivaLabelText = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelText = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 3
                    If Me.kurzivaLabelText = False Then
                        Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold)
                        Me.kurzivaLabelText = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelText = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirror of LabelText_Click, but it uses kliknutiLabelCes and kurzivaLabelCes. The font still goes to both
    ''' labels.
    ''' </summary>
    Private Sub LabelCes_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelCes.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.kliknutiLabelCes = 1 + Me.kliknutiLabelCes
            Select Case Me.kliknutiLabelCes Mod 4
                Case 0
                    Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik 'na kazdou kombinaci se nastavi dany font
                Case 1
                    Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
                Case 2
                    Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
                Case 3
                    Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic)
                    Me.LabelCes.Font = Marsik
                    Me.LabelText.Font = Marsik
            End Select
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case Me.kliknutiLabelCes Mod 4
                Case 0
                    If Me.kurzivaLabelCes = False Then
                        Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold Or FontStyle.Italic) 'na kazdou kombinaci se nastavi dany font
                        Me.kurzivaLabelCes = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 14, FontStyle.Bold)
                        Me.kurzivaLabelCes = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 1
                    If Me.kurzivaLabelCes = False Then
                        Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelCes = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 16, FontStyle.Bold)
                        Me.kurzivaLabelCes = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 2
                    If Me.kurzivaLabelCes = False Then
                        Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelCes = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 20, FontStyle.Bold)
                        Me.kurzivaLabelCes = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
                Case 3
                    If Me.kurzivaLabelCes = False Then
                        Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold Or FontStyle.Italic)
                        Me.kurzivaLabelCes = True
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    Else
                        Dim Marsik As New Font("Times New Roman", 26, FontStyle.Bold)
                        Me.kurzivaLabelCes = False
                        Me.LabelText.Font = Marsik
                        Me.LabelCes.Font = Marsik
                    End If
            End Select
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Returns to the main menu. The save runs while the connection may still be open, and only
    ''' then is the connection closed. FormMenu is sized from the stored ZkouseniPomalu width and
    ''' height.
    ''' </summary>
    Private Sub ButtonHlavniMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.Click
        If ZkouseniPomalu.zkousetNeznal = True Then
            'musíme uložit neznalé
            ulozeniSave("saveneznal")
        Else
            'ukládáme odpovídané slovíčka
            ulozeniSave("save")
        End If

        Dim FormMenuNastavit As New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        Me.Connection.Close()
        Me.Timer.Stop()
        ' Stopped so the lesson question queued after a recording does not play once this form is
        ' gone.
        Me.TimerNahrano.Stop()

        Try
            'ukládání seznamu vybraných lekcí
            For i = 1 To ZkouseniPomalu.vybralLekce.Count
                ZkouseniPomalu.vybralLekce.Remove(1)
            Next
        Catch ex As Exception
            'nedelat nic, je to na odstranění chyby, nastala v situaci že uživatel prochází menu lekcí od začátku vybírá, pak necháĺ vybrat více lekcí a rozmyslí se a nakonec vybere ZPET, pak se naplní vybraneLekce a to není nijak uloženo, naopak proměnná je vymazána...
        End Try

        StopMP()
        FormMenuNastavit.Show() 'zobrazíme formulář menu nastavit
        Me.Hide() 'schováme zvláštní formulář menu
        Me.Dispose()
    End Sub

#Region "Ikony tlacitek a nahravani"
    ''' <summary>
    ''' Image lists for these buttons use index 0 for normal, 1 for hover and 2 for pressed. These
    ''' three handlers serve ButtonHlavniMenu.
    ''' </summary>
    Private Sub ButtonHlavniMenu_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseEnter 'graficke prevedeni polozek menu, prepinani tlacitek
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images.Item(1)
    End Sub

    Private Sub ButtonHlavniMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHlavniMenu.MouseDown
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images.Item(2)
    End Sub

    Private Sub ButtonHlavniMenu_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHlavniMenu.MouseLeave
        ' The count check skips the update when the list is empty, where Item(0) would throw.
        If Me.ImageListMenu.Images.Count <> 0 Then
            Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images.Item(0)
        End If
    End Sub

    Private Sub ButtonKonec_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(1)
    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(2)
    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave
        If Me.ImageListKonec.Images.Count <> 0 Then
            Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(0)
        End If
    End Sub

    Private Sub ButtonHelp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseEnter
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(1)
    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHelp.MouseDown
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(2)
    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseLeave
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(0)
    End Sub

    Private Sub ButtonMenu_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images.Item(1)
    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images.Item(2)
    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave
        If Me.ImageListPredchoziMenu.Images.Count <> 0 Then
            Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images.Item(0)
        End If
    End Sub

    Private Sub ButtonVim_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVim.MouseEnter
        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images.Item(1)
    End Sub

    Private Sub ButtonVim_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonVim.MouseDown
        ' Playback stops on the press itself, before the click is handled.
        StopMP()
        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images.Item(2)
    End Sub

    Private Sub ButtonVim_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVim.MouseLeave
        Me.ButtonVim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVim.Image = Me.ImageListVim.Images.Item(0)
    End Sub

    Private Sub ButtonNevim_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNevim.MouseEnter
        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images.Item(1)
    End Sub

    Private Sub ButtonNevim_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonNevim.MouseDown
        StopMP()
        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images.Item(2)
    End Sub

    Private Sub ButtonNevim_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNevim.MouseLeave
        Me.ButtonNevim.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images.Item(0)
    End Sub

    Private Sub ButtonPredchoziNeznal_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.MouseEnter
        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images.Item(1)
    End Sub

    Private Sub ButtonPredchoziNeznal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPredchoziNeznal.MouseDown
        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images.Item(2)
    End Sub

    Private Sub ButtonPredchoziNeznal_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.MouseLeave
        Me.ButtonPredchoziNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images.Item(0)
    End Sub

    Private Sub ButtonPlay_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.MouseLeave
        Me.ButtonPlay.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlay.Image = Me.ImageListPlay.Images.Item(0)
    End Sub

    Private Sub ButtonPlay_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.MouseEnter
        Me.ButtonPlay.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlay.Image = Me.ImageListPlay.Images.Item(1)
    End Sub

    Private Sub ButtonPlay_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPlay.MouseDown
        Me.ButtonPlay.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlay.Image = Me.ImageListPlay.Images.Item(2)
    End Sub

    ''' <summary>
    ''' Ends any recording still open, saves it to sound.wav and plays it back. Once playback is
    ''' over, TimerNahrano replays the lesson question.
    ''' </summary>
    Private Sub ButtonPlayUzivatel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayUzivatel.Click
        Dim casZvuku As Double
        Dim jmenoSouboru As String
        Try
            jmenoSouboru = diskName & "\sound.wav"
            ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRecord.Image = ImageListRec.Images.Item(0)
            ' The save and close must come before PlayWav, so the file is complete and the mysound
            ' alias is free for the next recording.
            mciSendString("save mysound " + jmenoSouboru, 0, 0, 0) 'ulozi nahranou zaznamovou komunikaci do nachystaneho souboru
            mciSendString("close mysound", 0, 0, 0) 'a zavreni komunikace zaznamenova zarizeni. POkud se neuzavre, nelze manipulovat s periferii
            TimerUkoncit.Stop() 'zastaveni nahravani po casovem limitu pokud neni vypnut uzivatelem
            Me.nahravaUzivatel = False
            ' 11025 \ 1000 is integer division and gives 11. At 8 bits and 11025 samples per
            ' second that is about 11 bytes per millisecond, plus one second of margin. For
            ' example, a 110000-byte file gives 1000 + 10000 = 11000 ms.
            casZvuku = 1000 + FileLen(diskName & "\sound.wav") / (11025 \ 1000) 'dulezite prepocitani velikosti dane nahravky na cas interaktivity
            ' If sound.wav does not exist, FileLen throws first and the empty Catch skips both
            ' playback and the replay timer.
            PlayWav(diskName & "\sound.wav", 0, 0)
            Me.TimerNahrano.Interval = casZvuku
            TimerNahrano.Start()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonPlayUzivatel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayUzivatel.MouseEnter
        Me.ButtonPlayUzivatel.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlayUzivatel.Image = Me.ImageListRecPlay.Images.Item(1)
    End Sub

    Private Sub ButtonPlayUzivatel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayUzivatel.MouseLeave
        Me.ButtonPlayUzivatel.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlayUzivatel.Image = Me.ImageListRecPlay.Images.Item(0)
    End Sub

    Private Sub ButtonPlayUzivatel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPlayUzivatel.MouseDown
        Me.ButtonPlayUzivatel.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPlayUzivatel.Image = Me.ImageListRecPlay.Images.Item(2)
    End Sub

    ''' <summary>
    ''' The first click opens the mysound alias and starts recording, and the second click saves and
    ''' closes it. nahravaUzivatel tracks which state the button is in.
    ''' </summary>
    Private Sub ButtonRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecord.Click
        Dim navratoveHodnoty As Long
        Dim navratovyRetezec1 As String
        Dim jmenoSouboru As String
        If Me.nahravaUzivatel = False Then
            Me.nahravaUzivatel = True
            ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRecord.Image = ImageListRec.Images.Item(2)
            ' The alias must not already be open. Every stop path (second click, TimerUkoncit,
            ' ButtonPlayUzivatel) closes it so this open can succeed next time. Return codes are
            ' not checked.
            navratoveHodnoty = mciSendString("open new type waveaudio alias mysound", navratovyRetezec1, 1024, 0) 'nastaveni na komunikovani s fyzickou vrstvou, nastaveni priradi jmeno komunikace
            ' The recording is 8-bit at 11025 samples per second. The size-to-time maths in
            ' ButtonPlayUzivatel_Click depends on these values.
            navratoveHodnoty = mciSendString("set mysound time format ms bitspersample 8 samplespersec 11025", 0, 0, 0) 'nastveni zarizeni, vyska bitu, casovy format, kvalita
            ' MCI would stop at 150000 ms, but TimerUkoncit saves after 20000 ms. In practice a
            ' recording is at most 20 s long.
            navratoveHodnoty = mciSendString("record mysound to 150000", navratovyRetezec1, 1024, 0) 'nahravani po urcitou dobu, je li uvedena, jinak do stisku vypinace
            TimerUkoncit.Interval = 20000
            TimerUkoncit.Start()
        Else 'ukladani
            jmenoSouboru = diskName & "\sound.wav"
            ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
            ButtonRecord.Image = ImageListRec.Images.Item(0)
            mciSendString("save mysound " + jmenoSouboru, 0, 0, 0) 'ulozi nahranou zaznamovou komunikaci do nachystaneho souboru
            mciSendString("close mysound", 0, 0, 0) 'a zavreni komunikace zaznamenova zarizeni. POkud se neuzavre, nelze manipulovat s periferii
            TimerUkoncit.Stop() 'zastaveni nahravani po casovem limitu pokud neni vypnut uzivatelem
            Me.nahravaUzivatel = False
        End If
    End Sub

    ''' <summary>
    ''' While recording, the pressed image stays shown on hover and leave, so the button works as a
    ''' recording indicator.
    ''' </summary>
    Private Sub ButtonRec_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecord.MouseEnter
        ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
        If Me.nahravaUzivatel = True Then
            ButtonRecord.Image = ImageListRec.Images.Item(2)
        Else
            ButtonRecord.Image = ImageListRec.Images.Item(1)
        End If
    End Sub

    Private Sub ButtonRec_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecord.MouseLeave
        ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
        If Me.nahravaUzivatel = True Then
            ButtonRecord.Image = ImageListRec.Images.Item(2)
        Else
            ButtonRecord.Image = ImageListRec.Images.Item(0)
        End If
    End Sub

    Private Sub ButtonRec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonRecord.MouseDown
        ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRecord.Image = ImageListRec.Images.Item(2) 'po stisku tlaciko
    End Sub

    ''' <summary>
    ''' A one-shot timer: it replays the current question once after the learner's recording, then
    ''' stops itself.
    ''' </summary>
    Private Sub TimerNahrano_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNahrano.Tick
        If System.IO.File.Exists(appPath & "\lekce\" & adresar & "\" & opakovatOtazku & ".mp3") Then 'jestli existuje zvuk
            Play(appPath & "\lekce\" & adresar & "\" & opakovatOtazku & ".mp3")
        End If
        TimerNahrano.Stop()
    End Sub

    ''' <summary>
    ''' The time limit for a recording. It runs the same save and close steps as the second click on
    ''' ButtonRecord and leaves the button ready to record again.
    ''' </summary>
    Private Sub TimerUkoncit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUkoncit.Tick
        Dim jmenoSouboru As String = diskName & "\sound.wav"
        ButtonRecord.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonRecord.Image = ImageListRec.Images.Item(0)
        mciSendString("save mysound " + jmenoSouboru, 0, 0, 0) 'ulozi nahranou zaznamovou komunikaci do nachystaneho souboru
        mciSendString("close mysound", 0, 0, 0) 'a zavreni komunikace zaznamenova zarizeni. POkud se neuzavre, nelze manipulovat s periferii
        TimerUkoncit.Stop()
        Me.nahravaUzivatel = False
    End Sub

#End Region

    Private Sub FormZkouseniPomalu_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        If Connection.State = ConnectionState.Open Then Connection.Close()
    End Sub

End Class
