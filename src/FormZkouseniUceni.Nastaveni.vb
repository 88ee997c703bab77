' Sets up and runs the slow word-by-word drill screen. On load it reads settings from
' ZkouseniPomalu and builds an OleDb query for the chosen lessons or the saved resume list. It
' then fills SetZkouseni and builds nahodnaRadaZaznamu, a 1-based display order that is either
' sequential or shuffled. Display goes through pretypovaniDBNull and ukazPomalu, which both read
' the row at aktualniZaznam, so that position must be set first. ButtonMenu and ButtonKonec write
' the ids from aktualniZaznam onward to saveuceni through ulozeniSave, and a later resume reads
' them back with an inner join.
Imports System.Data.OleDb
Partial Public Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' kliknutiLabelOtazka counts left clicks on LabelOtazka and kliknutiLabelOdpoved counts left clicks on LabelOdpoved. Each value Mod
    ''' 3 selects the font size.
    ''' </summary>
    Private kliknutiLabelOtazka, kliknutiLabelOdpoved As Integer 'slouzi pro ulozeni kolikate kliknuti bylo proklikano na labelotazka
    ''' <summary>
    ''' kurzivaLabelOtazka and kurzivaLabelOdpoved hold the italic state that a right click flips for LabelOtazka and LabelOdpoved.
    ''' </summary>
    Private kurzivaLabelOdpoved, kurzivaLabelOtazka As Boolean

#Region "Kliknuti na tlacitko zenikliku -> ukonceni formulare, tlacitko konec, Load"
    ''' <summary>
    ''' Closing the window ends the whole application rather than returning to the lesson selection.
    ''' </summary>
    Private Sub FormZkouseniUceni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Load order matters: pocNastaveni sets the display flags first, then one loader fills
    ''' SetZkouseni and nahodnaRadaZaznamu and sets pocetZaznamu, which the empty check below reads.
    ''' </summary>
    Private Sub FormZkouseniUceni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pocNastaveni()
        If ZkouseniPomalu.zkousetNeznal Then
            Call zkouseniNeznal()
        Else
            Call zkouseniZnal()
        End If
        ' With no words (the loader has said so) only ButtonMenu and ButtonKonec stay usable, as in
        ' the other drills.
        If pocetZaznamu = 0 Then
            ZkouseniPomalu.JenNavratAKonec(Me, ButtonMenu, ButtonKonec)
            Return
        End If

        ' Set only after loading, because pretypovaniDBNull and the first display both read the
        ' row at this position.
        aktualniZaznam = 1
        Call pretypovaniDBNull()
        ' The row is found in two steps: position aktualniZaznam picks a 1-based row number from
        ' nahodnaRadaZaznamu, and subtracting 1 gives the DataTable index. For example, if
        ' position 1 holds 4, Rows(3) is shown. zkousetVPoradiJazyku decides which language
        ' becomes the question.
        Call ukazPomalu(SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("ang"), SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("ces"), ZkouseniPomalu.zkousetVPoradiJazyku, komDBNullAng, komDBNullCes)
        Call Me.toolTip()
        LabelPocet.Text = aktualniZaznam & "/" & pocetZaznamu
    End Sub
    ''' <summary>
    ''' Loads the two comment columns of the current row into komDBNullAng and komDBNullCes. It
    ''' reads aktualniZaznam itself, so it must run before each ukazPomalu for the same position.
    ''' </summary>
    Private Sub pretypovaniDBNull()
        'Ošetření typu DBNull, když komentáře nejsou zadány
        typ = SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("angkomentar").GetType
        ' A missing comment arrives as DBNull, which cannot go into a String, so it becomes an
        ' empty text and the label shows nothing.
        If typ.Name = "DBNull" Then
            komDBNullAng = ""
        Else
            komDBNullAng = SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("angkomentar")
        End If
        typ = SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("ceskomentar").GetType
        If typ.Name = "DBNull" Then
            komDBNullCes = ""
        Else
            komDBNullCes = SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(aktualniZaznam) - 1).Item("ceskomentar")
        End If
    End Sub
    ''' <summary>
    ''' Delays are in milliseconds: a tip appears after 1 s, stays 5 s and reappears 0.5 s after the
    ''' pointer moves to another control. ShowAlways lets tips show even when the form is not the
    ''' active window.
    ''' </summary>
    Private Sub toolTip()
        ToolTipUc.AutoPopDelay = 5000
        ToolTipUc.InitialDelay = 1000
        ToolTipUc.ReshowDelay = 500
        ToolTipUc.ShowAlways = True
        ToolTipUc.SetToolTip(CheckBoxOtazkaText, "Skrýt/Zobrazit text")
        ToolTipUc.SetToolTip(CheckBoxOdpovedText, "Skrýt/Zobrazit text")
        ToolTipUc.SetToolTip(CheckBoxOtazkaZvuk, "Vypni/Zapni zvuk")
        ToolTipUc.SetToolTip(CheckBoxOdpovedZvuk, "Vypni/Zapni zvuk")
        ToolTipUc.SetToolTip(ButtonPrvni, "Přechod na první slovíčko")
        ToolTipUc.SetToolTip(ButtonPosledni, "Přechod na poslední slovíčko")
        ToolTipUc.SetToolTip(ButtonZpet, "O jedno slovíčko zpět")
        ToolTipUc.SetToolTip(ButtonVpred, "O jedno slovíčko vpřed")
        ToolTipUc.SetToolTip(ButtonSpustit, "Spuštění/Zastavní kontinualního přehrávání")
        ToolTipUc.SetToolTip(ButtonPrehrat, "Přehrání aktualního slovíčka")
        ToolTipUc.SetToolTip(ButtonRec, "Nahrání vlastní výslovnosti")
        ToolTipUc.SetToolTip(ButtonRecPlay, "Přehrání vlastní výslovnosti slovíčka a poté originalního slovíčka")
        ToolTipUc.SetToolTip(TrackBarMeziDvojici, "Nastavení mezery mezi dvojicí slovíček")
        ToolTipUc.SetToolTip(TrackBarMeziSlovicky, "Nastavení mezery mezi jednotlivými slovíčky")
        ToolTipUc.SetToolTip(ComboBoxOdpoved, "Počet opakování zvuku")
        ToolTipUc.SetToolTip(ComboBoxOtazka, "Počet opakování zvuku")
        ToolTipUc.SetToolTip(LabelOtazka, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipUc.SetToolTip(LabelOdpoved, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipUc.SetToolTip(ButtonHelp, "Nápověda")
        ToolTipUc.SetToolTip(ButtonKonec, "Konec")
        ToolTipUc.SetToolTip(ButtonMenu, "Návrat na výběr lekcí zkoušení")
        ToolTipUc.SetToolTip(ButtonHlavniMenu, "Návrat na hlavní menu")
        ' All tips are switched on or off together by the help setting.
        ToolTipUc.Active = ZkouseniPomalu.zobrazovatNapovedu
    End Sub
#End Region

#Region "Zjisteni, zda se zkousi neznal-Ano/Ne, naplneni pole, na ktere se budou zkouset slovicka, tato je nahodna dle nastaveni"
    ''' <summary>
    ''' Loads every word of the chosen lessons, or the saved resume list, into SetZkouseni and
    ''' builds the order it will be shown in. zkouseniNeznal follows the same steps but also
    ''' requires spatne=1.
    ''' </summary>
    Private Sub zkouseniZnal()
        Dim cmdText As String = Nothing
        Dim lekce As New List(Of Object)
        Connection.ConnectionString = ZkouseniPomalu.conStr
        ' The query ends with one positional placeholder per lesson. With two lessons and
        ' zkousetOzvucene off it reads "... smazat='0' and ( cislekce=? or cislekce=?) order by
        ' id".
        If ZkouseniPomalu.nacistPosledniPozici = False Then
            cmdText = "SELECT  * from slovicka where smazat='0' and ("
            If ZkouseniPomalu.zkousetOzvucene = True Then 'bud zkousim ozvucene slovicka, pokud je zatrzeno, tak se nacitaji slovicka bez ohledu na to, zda jsou ozvucena. 
                ' Cuts the trailing "(" and re-adds it after the sound condition, so the sound
                ' filter sits outside the lesson group.
                cmdText = cmdText.Substring(0, cmdText.Length - 1) + "nahranoang='Nahráno' and ("
            End If
            ' vybralLekce is read from index 1 up to its count. lekce keeps the values in that
            ' same order because OleDb binds ? placeholders by position, not by name.
            For i = 1 To ZkouseniPomalu.vybralLekce.Count
                lekce.Add(ZkouseniPomalu.vybralLekce(i))
                If i = 1 Then
                    cmdText = cmdText & " cislekce=?"
                Else
                    cmdText = cmdText & " or cislekce=?"
                End If
            Next
            cmdText = cmdText + ") order by id"
        End If
        ' Resuming ignores the lesson choice: the join keeps only words whose id ulozeniSave
        ' stored in saveuceni. lekce stays empty, so the command gets no parameters.
        If ZkouseniPomalu.nacistPosledniPozici = True Then
            cmdText = "SELECT slovicka.* FROM (slovicka INNER JOIN saveuceni ON slovicka.id = saveuceni.id)"
        End If
        Dim cmd As New OleDbCommand(cmdText, Connection)
        For Each hodnota As Object In lekce
            cmd.Parameters.AddWithValue("?", CStr(hodnota))
        Next

        ' The connection is left open after Fill; ulozeniSave reuses it and the exit handlers
        ' close it.
        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = cmd
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch ex As OleDbException
            MsgBox(ex.Message)
        End Try

        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows().Count
        If pocetZaznamu <> 0 Then
            ' Sequential mode stores 1..pocetZaznamu, so position n shows row n-1 in id order.
            ' Otherwise ZamichaniZaznamu fills the same collection in a shuffled order.
            If ZkouseniPomalu.zkousetPostupne = True Then
                For i = 1 To pocetZaznamu
                    nahodnaRadaZaznamu.Add(i)
                Next i
            Else
                ZkouseniPomalu.ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)
            End If
        Else : MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as zkouseniZnal, but a fresh start keeps only words with spatne=1. On resume both
    ''' loaders read the same saved list.
    ''' </summary>
    Private Sub zkouseniNeznal()
        Dim cmdText As String = Nothing
        Dim lekce As New List(Of Object)
        Connection.ConnectionString = ZkouseniPomalu.conStr

        If ZkouseniPomalu.nacistPosledniPozici = False Then
            cmdText = "SELECT  * from slovicka where smazat='0' and spatne=1 and ("
            If ZkouseniPomalu.zkousetOzvucene = True Then 'bud zkousim ozvucene slovicka, pokud je zatrzeno, tak se nacitaji slovicka bez ohledu na to, zda jsou ozvucena. 
                cmdText = cmdText.Substring(0, cmdText.Length - 1) + "nahranoang='Nahráno' and ("
            End If
            For i = 1 To ZkouseniPomalu.vybralLekce.Count
                lekce.Add(ZkouseniPomalu.vybralLekce(i))
                If i = 1 Then
                    cmdText = cmdText & " cislekce=?"
                Else
                    cmdText = cmdText & " or cislekce=?"
                End If
            Next
            cmdText = cmdText + ") order by id"
        End If
        If ZkouseniPomalu.nacistPosledniPozici = True Then
            cmdText = "SELECT slovicka.* FROM (slovicka INNER JOIN saveuceni ON slovicka.id = saveuceni.id)"
        End If
        Dim cmd As New OleDbCommand(cmdText, Connection)
        For Each hodnota As Object In lekce
            cmd.Parameters.AddWithValue("?", CStr(hodnota))
        Next

        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = cmd
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch ex As OleDbException
            MsgBox(ex.Message)
        End Try

        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows().Count
        If pocetZaznamu <> 0 Then
            If ZkouseniPomalu.zkousetPostupne = True Then
                For i = 1 To pocetZaznamu
                    nahodnaRadaZaznamu.Add(i)
                Next i
            Else
                ZkouseniPomalu.ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)
            End If
        Else : MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
        End If
    End Sub
#End Region

#Region "Nastaveni formu a trackbaru, vyvolani a ulozeni zkusebniho módu, proklikávání stavu labelotazka"
    ''' <summary>
    ''' Must run before the loaders, because it sets the show-text and show-sound flags that the
    ''' toggle handlers later flip.
    ''' </summary>
    Private Sub pocNastaveni()
        'Nastaveni obrázků, zvuku, komentáře.
        kolikOtazku = 1
        kolikOdpoved = 1
        'Nastavení trackbaru. 
        TrackBarMeziSlovicky.Minimum = 1
        TrackBarMeziSlovicky.Maximum = 10
        ' The bars run 1..10 in half-second steps, so a setting of 1.5 s gives position 3. A
        ' setting whose double falls outside 1..10 makes the Value assignment throw.
        TrackBarMeziSlovicky.Value = CInt(ZkouseniPomalu.meziSlovicky * 2)
        LabelMeziSlovicky.Text = ZkouseniPomalu.meziSlovicky & " s"
        TrackBarMeziDvojici.Minimum = 1
        TrackBarMeziDvojici.Maximum = 10
        TrackBarMeziDvojici.Value = CInt(ZkouseniPomalu.meziDvojici * 2)
        LabelMeziDvojici.Text = ZkouseniPomalu.meziDvojici & " s"
        ' Without sound, the playback and recording buttons, the sound check boxes and the repeat
        ' combo boxes are hidden, and only text is shown.
        If ZkouseniPomalu.zkousetOzvucene = False Then
            'Zkouset na obrazky, a zobrazeni pouze obrazku a textu.
            ButtonPrehrat.Visible = False
            ButtonRec.Visible = False
            ButtonRecPlay.Visible = False
            CheckBoxOtazkaZvuk.Enabled = False
            CheckBoxOdpovedZvuk.Enabled = False
            ComboBoxOtazka.Enabled = False
            ComboBoxOdpoved.Enabled = False
            CheckBoxOtazkaZvuk.Visible = False
            CheckBoxOdpovedZvuk.Visible = False
            ComboBoxOtazka.Visible = False
            ComboBoxOdpoved.Visible = False
            zobrazZvukOdpoved = False
            zobrazZvukOtazky = False
            zobrazTextOtazky = True
            zobrazTextOdpoved = True
        Else
            'Zkousi se ozvucena slovicka.
            zobrazTextOdpoved = True
            zobrazTextOtazky = True
            zobrazZvukOdpoved = True
            zobrazZvukOtazky = True
        End If

        'Ukazat, nebo neukazat komentář k danému slovíčku.
        If ZkouseniPomalu.zobrazitKomAng = True Then
            LabelKomen.Visible = True
            LabelCesKom.Visible = True
        Else
            LabelKomen.Visible = False
            LabelCesKom.Visible = False
            ' Ticks both comment check boxes while the comment labels are hidden.
            CheckBoxZkrytKomAng.Checked = True
            CheckBoxZkrytKomCes.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the resume table named by tabulka in two passes. First every stored row is marked
    ''' deleted and the deletion is sent to the database. Then one new row per remaining word is
    ''' added and sent, taking words from the current position to the end in the current display
    ''' order. Any error is only reported in a message box.
    ''' </summary>
    Private Sub ulozeniSave(ByVal tabulka As String)
        Dim cmd As New OleDbCommand("SELECT * FROM " + tabulka, Connection)
        Dim datasave As New DataSet
        datasave.Clear()
        Try
            ' Reopens the connection only when a handler closed it before calling this.
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If
            AdapterSaveUceni.SelectCommand = cmd
            AdapterSaveUceni.Fill(datasave, tabulka)
            For i = 0 To datasave.Tables(tabulka).Rows().Count - 1
                datasave.Tables(tabulka).Rows(i).Delete()
            Next
            AdapterSaveUceni.Update(datasave)
            If aktualniZaznam = 0 Then 'Pokud se ukončí celé zkoušení bez kliknutí na jakékoliv tlačítko.
                aktualniZaznam = 1
            End If
            ' Stores positions aktualniZaznam to pocetZaznamu. For example, aktualniZaznam = 2
            ' and pocetZaznamu = 5 store the ids at positions 2, 3, 4 and 5.
            For i = aktualniZaznam To pocetZaznamu
                Dim row = datasave.Tables(tabulka).NewRow()
                ' Stores the database id, not the position, because positions only have meaning
                ' within this session's order.
                row("id") = SetZkouseni.Tables("slovicka").Rows.Item(nahodnaRadaZaznamu.Item(i) - 1).Item("id")
                datasave.Tables(tabulka).Rows.Add(row)
            Next


            AdapterSaveUceni.Update(datasave)
            datasave.Clear()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region

#Region "Zobrazeni aktualni dvojice slovicek a komentaru"
    ''' <summary>
    ''' Fills the four labels for one pair: ac=1 puts English as the question, and any other value
    ''' puts Czech first. The comments swap with their words, so LabelKomen always annotates the
    ''' question and LabelCesKom the answer.
    ''' </summary>
    Private Sub ukazPomalu(ByVal ang As String, ByVal ces As String, ByVal ac As Integer, ByVal angKom As String, ByVal cesKom As String)
        If ac = 1 Then
            LabelOtazka.Text = ang
            LabelOdpoved.Text = ces
            LabelKomen.Text = angKom
            LabelCesKom.Text = cesKom
        Else 'napred cestina
            LabelOtazka.Text = ces
            LabelOdpoved.Text = ang
            LabelKomen.Text = cesKom
            LabelCesKom.Text = angKom
        End If
        LabelPocet.Text = aktualniZaznam & "/" & pocetZaznamu
    End Sub
#End Region

    ''' <summary>
    ''' Saves the remaining words, then tears the form down and opens the lesson selection form.
    ''' Saving comes first, while SetZkouseni and nahodnaRadaZaznamu still hold this session's data.
    ''' </summary>
    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        'Ulozeni pozice a navrat na vyber lekci.
        If ZkouseniPomalu.zkousetNeznal = True Then
            Call ulozeniSave("saveuceni")
        Else
            Call ulozeniSave("saveuceni")
        End If

        Dim form As New FormNastavZkouseniStres
        Connection.Close()
        TimerNahrano.Stop()
        ' The loop bound is read once, so removing item 1 that many times empties the collection
        ' for the next selection.
        For i = 1 To ZkouseniPomalu.vybralLekce.Count 'Vycistit promene - Vyberu lekci.
            ZkouseniPomalu.vybralLekce.Remove(1)
        Next
        StopMP()
        TimerPorad.Stop()
        TimerPrehrat.Stop()
        form.Show()
        Me.Hide() 'skryje form
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' zobrazTextOtazky starts True from pocNastaveni, so the first click hides the question. Image
    ''' 0 of ImageListOko marks hidden text and image 2 marks shown text.
    ''' </summary>
    Private Sub CheckBoxOtazkaText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOtazkaText.Click
        If zobrazTextOtazky = True Then
            LabelOtazka.Visible = False
            zobrazTextOtazky = False
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images.Item(0)
        Else
            LabelOtazka.Visible = True
            zobrazTextOtazky = True
            CheckBoxOtazkaText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOtazkaText.Image = ImageListOko.Images.Item(2)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the answer label, driven by zobrazTextOdpoved.
    ''' </summary>
    Private Sub CheckBoxOdpovedText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOdpovedText.Click
        If zobrazTextOdpoved = True Then 'aktivni
            LabelOdpoved.Visible = False
            zobrazTextOdpoved = False
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images.Item(0)
        Else
            LabelOdpoved.Visible = True
            zobrazTextOdpoved = True
            CheckBoxOdpovedText.SizeMode = PictureBoxSizeMode.StretchImage
            CheckBoxOdpovedText.Image = ImageListOko.Images.Item(2)
        End If
    End Sub
#Region "Klinuti na tlacitko konec, ukonceni zkouseni a aplikace."
    ''' <summary>
    ''' Cleanup errors are swallowed so the position is still saved and the application still exits.
    ''' </summary>
    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        Try
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
            StopMP() 'Pokud je spoustena hudba tak se zastavi.
            TimerNahrano.Stop()
        Catch ex As Exception
        End Try
        Try
            ' Runs after the connection was closed above; ulozeniSave reopens it.
            Call ulozeniSave("saveuceni")
        Catch ex As Exception

        End Try
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Returns to the lesson selection without saving the position. It hides this form, shows a new
    ''' selection form, closes the connection, empties vybralLekce and stops playback.
    ''' </summary>
    Private Sub ukonceni()
        Dim FormNastavZkouseni As New FormNastavZkouseniStres
        Me.Hide()
        FormNastavZkouseni.Show()
        Connection.Close()
        For i = 1 To ZkouseniPomalu.vybralLekce.Count() 'Vyprazdneni pole vybranych lekci

            ZkouseniPomalu.vybralLekce.Remove(1)
        Next
        StopMP()
    End Sub
#End Region
#Region "Kliknuti na LabelOtazka - modifikace textu. Zmena velikost textu, zmena pisma a kurzivy. Zmena pouze pri kliknuti na LabelOtazka"

    ''' <summary>
    ''' Left clicks cycle the size for both labels: kliknutiLabelOtazka Mod 3 = 1 gives 18 pt, 2 gives 24 pt and 0
    ''' gives 12 pt. The first click after start gives 18 pt.
    ''' </summary>
    Private Sub LabelOtazka_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelOtazka.MouseClick

        ''''Proklikávání stavu labelotazka.
        Dim font1 As Font
        ' Left clicks always set upright bold text on both labels but leave kurzivaLabelOtazka
        ' unchanged. So if the flag was already True, the next right click gives upright text
        ' again.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            kliknutiLabelOtazka = 1 + kliknutiLabelOtazka
            Select Case kliknutiLabelOtazka Mod 3
                Case 0
                    font1 = New Font("Times New Roman", 12, FontStyle.Bold)
                    LabelOdpoved.Font = font1
                    LabelOtazka.Font = font1

                Case 1
                    font1 = New Font("Times New Roman", 18, FontStyle.Bold)
                    LabelOdpoved.Font = font1
                    LabelOtazka.Font = font1

                Case 2
                    font1 = New Font("Times New Roman", 24, FontStyle.Bold)
                    LabelOdpoved.Font = font1
                    LabelOtazka.Font = font1
            End Select
        End If
        '''Kliknuti prave tlacitka zmena oboje
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click keeps the size chosen by kliknutiLabelOtazka and toggles italic through kurzivaLabelOtazka.
            Select Case kliknutiLabelOtazka Mod 3
                ' Before any left click the counter is 0, so a first right click switches both
                ' labels to 12 pt italic rather than keeping their earlier font.
                Case 0
                    If kurzivaLabelOtazka = False Then
                        font1 = New Font("Times New Roman", 12, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOtazka = True
                    Else
                        font1 = New Font("Times New Roman", 12, FontStyle.Bold)
                        kurzivaLabelOtazka = False
                    End If
                    LabelOtazka.Font = font1
                    LabelOdpoved.Font = font1
                Case 1
                    If kurzivaLabelOtazka = False Then
                        font1 = New Font("Times New Roman", 18, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOtazka = True
                    Else
                        font1 = New Font("Times New Roman", 18, FontStyle.Bold)
                        kurzivaLabelOtazka = False
                    End If
                    LabelOtazka.Font = font1
                    LabelOdpoved.Font = font1
                Case 2
                    If kurzivaLabelOtazka = False Then
                        font1 = New Font("Times New Roman", 24, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOtazka = True
                    Else
                        font1 = New Font("Times New Roman", 24, FontStyle.Bold)
                        kurzivaLabelOtazka = False
                    End If
                    LabelOtazka.Font = font1
                    LabelOdpoved.Font = font1
            End Select
        End If
    End Sub
#End Region
#Region "Kliknuti na LabelOdpoved - modifikace textu. Zmena velikost textu, zmena pisma a kurzivy. Zmena pouze pri kliknuti na LabelOdpoved"

    ''' <summary>
    ''' Works like LabelOtazka_Click but uses its own counter kliknutiLabelOdpoved and flag kurzivaLabelOdpoved. Left clicks here always
    ''' set italic.
    ''' </summary>
    Private Sub LabelOdpoved_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelOdpoved.MouseClick

        ' This counter is separate from kliknutiLabelOtazka, so sizes can jump between labels. For
        ' example, after two left clicks on LabelOtazka (24 pt), one left click here moves this
        ' counter from 0 to 1 and gives 18 pt.
        Dim font2 As Font
        ' Left clicks set italic but do not touch kurzivaLabelOdpoved. With the flag False, the
        ' next right click keeps the text italic and sets the flag True, and only the right click
        ' after that makes the text upright.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            kliknutiLabelOdpoved = 1 + kliknutiLabelOdpoved
            Select Case kliknutiLabelOdpoved Mod 3
                Case 0
                    font2 = New Font("Times New Roman", 12, FontStyle.Bold Or FontStyle.Italic)
                    LabelOdpoved.Font = font2
                    LabelOtazka.Font = font2

                Case 1
                    font2 = New Font("Times New Roman", 18, FontStyle.Bold Or FontStyle.Italic)
                    LabelOdpoved.Font = font2
                    LabelOtazka.Font = font2

                Case 2
                    font2 = New Font("Times New Roman", 24, FontStyle.Bold Or FontStyle.Italic)
                    LabelOdpoved.Font = font2
                    LabelOtazka.Font = font2
            End Select
        End If
        'Kliknuti prave tlacitka zmena oboje
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case kliknutiLabelOdpoved Mod 3
                ' Right clicks take the size from this label's own counter, so they can change the
                ' size set through LabelOtazka. For example, counter 1 gives 18 pt even when
                ' LabelOtazka last set 24 pt.
                Case 0
                    If kurzivaLabelOdpoved = False Then
                        font2 = New Font("Times New Roman", 12, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOdpoved = True
                    Else
                        font2 = New Font("Times New Roman", 12, FontStyle.Bold)
                        kurzivaLabelOdpoved = False
                    End If
                    LabelOtazka.Font = font2
                    LabelOdpoved.Font = font2
                Case 1
                    If kurzivaLabelOdpoved = False Then
                        font2 = New Font("Times New Roman", 18, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOdpoved = True
                    Else
                        font2 = New Font("Times New Roman", 18, FontStyle.Bold)
                        kurzivaLabelOdpoved = False
                    End If
                    LabelOtazka.Font = font2
                    LabelOdpoved.Font = font2
                Case 2
                    If kurzivaLabelOdpoved = False Then
                        font2 = New Font("Times New Roman", 24, FontStyle.Bold Or FontStyle.Italic)
                        kurzivaLabelOdpoved = True
                    Else
                        font2 = New Font("Times New Roman", 24, FontStyle.Bold)
                        kurzivaLabelOdpoved = False
                    End If
                    LabelOtazka.Font = font2
                    LabelOdpoved.Font = font2
            End Select
        End If

    End Sub
#End Region

End Class
