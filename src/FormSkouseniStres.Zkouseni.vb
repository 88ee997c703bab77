' Runs a timed vocabulary quiz over rows of the slovicka table. It uses either the non-deleted
' words of the chosen lessons, only the words marked spatne=1, or, when resuming, the rows whose
' id is stored in savestres or savestresneznal. On load the controls are reset, the rows are
' filled into SetZkouseni, an order of row numbers is built in nahodnaRadaZaznamu and Timer is
' enabled. zkousi shows the entry at indexKolekce through Ukaz and then advances indexKolekce and
' aktualniZaznam, so the answer handlers work on the entry at indexKolekce - 1. ButtonVim and
' ButtonNevim adjust spatne and kolikratspatne, write SetZkouseni back through AdapterZkouseni and
' reveal the answer; once aktualniZaznam reaches pocetZaznamu they stop the timers and hand over
' to TimerDialog.
Imports System.Data.OleDb

Partial Public Class FormSkouseniStres
    Inherits System.Windows.Forms.Form

    'zavrení formulare
    Private Sub FormSkouseniStres_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form ends the whole application, not just this window.
        System.Windows.Forms.Application.Exit()
    End Sub

    'pri zatizeni formulare
    Private Sub FormSkouseniStres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The settings run before loading, so ButtonVim and ButtonNevim are already disabled when
        ' the loading routine enables Timer.
        pocNastaveni()
        ' Both loading routines fill the same SetZkouseni table and the same order list;
        ' zkousetNeznal only picks which rows are selected.
        If zkousetNeznal = True Then
            zkouseniNeznal()
        Else
            zkouseniZnal()
        End If
        toolTip()

    End Sub

    'kvuli tooltipu pres tlacitka
    Private Sub toolTip()
        ' Delays are in milliseconds: a tip stays 5 s, appears after 1 s and reappears after 0.5 s
        ' when moving between controls; ShowAlways shows tips even while the form is inactive.
        ToolTipAu.AutoPopDelay = 5000
        ToolTipAu.InitialDelay = 1000
        ToolTipAu.ReshowDelay = 500
        ToolTipAu.ShowAlways = True

        ToolTipAu.SetToolTip(ButtonVim, "Vím - správná odpověd")
        ToolTipAu.SetToolTip(ButtonNevim, "Nevím - nesprávná odpověd (slovíčko bude zařazeno do problémových)")
        ToolTipAu.SetToolTip(ButtonPredchoziNeznal, "Předchozí jsem neznal (předchozí slovíčko bude zařazeno do problémových)")
        ToolTipAu.SetToolTip(ButtonPauze, "Zastavení/Spuštění kontinualního přehrávání")
        ToolTipAu.SetToolTip(TrackBarMeziDvojici, "Nastavení mezery mezi dvojicí slovíček")
        ToolTipAu.SetToolTip(TrackBarMeziSlovicky, "Nastavení mezery mezi jednotlivými slovíčky")
        ToolTipAu.SetToolTip(LabelText, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipAu.SetToolTip(LabelCes, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipAu.SetToolTip(ButtonHelp, "Nápověda")
        ToolTipAu.SetToolTip(ButtonKonec, "Konec")
        ToolTipAu.SetToolTip(ButtonMenu, "Návrat na výběr lekcí zkoušení")
        ToolTipAu.SetToolTip(ButtonHlavniMenu, "Návrat na hlavní menu")

        ' All tips are registered in any case; only whether they show follows the shared
        ' zobrazovatNapovedu setting.
        ToolTipAu.Active = ZkouseniPomalu.zobrazovatNapovedu

    End Sub

    '************************************************ZKOUSENI*ZNALYCH*A*ODMITNUTYCH****************************************************************
    Private Sub zkouseniZnal()
        Connection.ConnectionString = conStr
        Dim sqlDopisu As String

        'urceni SQL prikazu
        If nacistPosledniPozici = False Then
            ' With two chosen lessons and no sound filter the finished query reads "SELECT  * from
            ' slovicka where smazat='0' and ( cislekce=? or cislekce=?) order by id", with one
            ' placeholder per lesson.
            sqlDopisu = "SELECT  * from slovicka where smazat='0' and ("
            If zkousetOzvucene = True Then
                ' Cutting off the last character removes the "(", so the sound condition slips in
                ' before the lesson group: "... smazat='0' and nahranoang='Nahráno' and (
                ' cislekce=? ...".
                sqlDopisu = sqlDopisu.Substring(0, sqlDopisu.Length - 1) + "nahranoang='Nahráno' and ("
            End If

            For i As Integer = 1 To vybralLekce.Count
                If i = 1 Then
                    sqlDopisu = sqlDopisu + " cislekce=?"
                Else
                    sqlDopisu = sqlDopisu + " or cislekce=?"
                End If
            Next

            ' Ordering by id fixes the row positions that the 1-based numbers in
            ' nahodnaRadaZaznamu refer to.
            sqlDopisu = sqlDopisu + ") order by id"
        End If
        If nacistPosledniPozici = True Then
            ' When resuming, rows come only from ids present in savestres, with no lesson,
            ' deletion or sound filter and no parameters.
            sqlDopisu = "SELECT slovicka.* FROM (slovicka INNER JOIN savestres ON slovicka.id = savestres.id)"
        End If

        'vytvoreni prikazu
        Dim CommandVybirejSlovicka As New OleDbCommand(sqlDopisu, Connection)
        If nacistPosledniPozici = False Then
            For i As Integer = 1 To vybralLekce.Count
                ' OleDb binds ? placeholders by position, not by name, so parameters must be added
                ' in the same order the loop above wrote them; vybralLekce is read from index 1 to
                ' Count and each lesson is passed as text.
                CommandVybirejSlovicka.Parameters.AddWithValue("?", CStr(vybralLekce.Item(i)))
            Next
        End If

        'Naplneni adapteru daty zalozenymi na vytvorenem prikaze
        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = CommandVybirejSlovicka
            ' Fill adds the selected rows to the "slovicka" table of SetZkouseni; an OleDb error
            ' only shows its message.
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch odchytChybu As OleDbException
            MsgBox(odchytChybu.Message)
        End Try

        ' pocetZaznamu is the number of questions to ask and grows later whenever an answer
        ' handler queues a word again.
        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows.Count

        If pocetZaznamu <> 0 Then 'Pokud pocet zaznamu je jiny nez 0
            If zkousetPostupne = True Then
                'Vytvoreni radu vystoupe
                For radaVSetu As Integer = 1 To pocetZaznamu
                    ' The order list holds 1-based row numbers, which readers reduce by 1 to index
                    ' the table; for 3 rows it becomes 1, 2, 3.
                    nahodnaRadaZaznamu.Add(Item:=radaVSetu)
                Next
            Else
                ' Otherwise ZamichaniZaznamu fills the same list from the record count.
                ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)
            End If

            Timer.Enabled = True
            Timer.Interval = 3000

            ' The counter starts at 0 of the loaded count.
            LabelPocet.Text = "0 / " & pocetZaznamu
        Else
            ' Nothing matched: the controls are disabled and only ButtonMenu (a new choice of
            ' lessons) and ButtonKonec stay usable.
            MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
            ZkouseniPomalu.JenNavratAKonec(Me, ButtonMenu, ButtonKonec)
        End If
    End Sub

    '************************************************ZKOUSENI*NEZNALYCH(problemovych)****************************************************************
    Private Sub zkouseniNeznal()
        ' Same flow as zkouseniZnal except the query adds spatne=1 and resuming reads
        ' savestresneznal; changes to the query or ordering belong in both routines.
        Connection.ConnectionString = conStr
        Dim sqlDopisu As String

        'urceni SQL prikazu
        If nacistPosledniPozici = False Then
            ' spatne=1 marks a problem word; ButtonVim clears the mark once kolikratspatne falls
            ' to zero, so such a word drops out of the next problem query.
            sqlDopisu = "SELECT  * from slovicka where smazat='0' and spatne=1 and ("
            If zkousetOzvucene = True Then
                sqlDopisu = sqlDopisu.Substring(0, sqlDopisu.Length - 1) + "nahranoang='Nahráno' and ("
            End If

            For i As Integer = 1 To vybralLekce.Count
                If i = 1 Then
                    sqlDopisu = sqlDopisu + " cislekce=?"
                Else
                    sqlDopisu = sqlDopisu + " or cislekce=?"
                End If
            Next

            sqlDopisu = sqlDopisu + ") order by id"
        End If
        If nacistPosledniPozici = True Then
            ' Resuming the problem quiz joins on savestresneznal instead of savestres.
            sqlDopisu = "SELECT slovicka.* FROM (slovicka INNER JOIN savestresneznal ON slovicka.id = savestresneznal.id)"
        End If

        'vytvoreni prikazu
        Dim CommandVybirejSlovicka As New OleDbCommand(sqlDopisu, Connection)
        If nacistPosledniPozici = False Then
            For i As Integer = 1 To vybralLekce.Count
                CommandVybirejSlovicka.Parameters.AddWithValue("?", CStr(vybralLekce.Item(i)))
            Next
        End If

        'Naplneni adapteru daty zalozenymi na vytvorenem prikaze
        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = CommandVybirejSlovicka
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch odchytChybu As OleDbException
            MsgBox(odchytChybu.Message)
        End Try

        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows.Count

        If pocetZaznamu <> 0 Then
            If zkousetPostupne = True Then
                'Vytvoreni radu vystoupe
                For radaVSetu As Integer = 1 To pocetZaznamu
                    nahodnaRadaZaznamu.Add(Item:=radaVSetu)
                Next
            Else
                ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)
            End If

            Timer.Enabled = True
            Timer.Interval = 3000

            LabelPocet.Text = "0 / " & pocetZaznamu
        Else
            MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
            ' Same fallback as in the known-words routine.
            ZkouseniPomalu.JenNavratAKonec(Me, ButtonMenu, ButtonKonec)
        End If
    End Sub


    '************************************vychozi nastaveni****************************
    Private Sub pocNastaveni()
        'ukryti tlacitek Vim a Nevim
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False

        'trackbar meziSlovicky
        TrackBarMeziSlovicky.Minimum = 1
        TrackBarMeziSlovicky.Maximum = 10
        ' Each trackbar step is half a second, value = seconds × 2, so 1.5 s gives 3; meziSlovicky
        ' must lie between 0.5 and 5 s, because a value outside 1..10 makes the TrackBar throw.
        TrackBarMeziSlovicky.Value = CInt(meziSlovicky * 2)
        LabelMeziSlovicky.Text = meziSlovicky & " s"

        'trackbar meziDvojici
        TrackBarMeziDvojici.Minimum = 1
        TrackBarMeziDvojici.Maximum = 10
        ' Same half-second scale and range apply to meziDvojici.
        TrackBarMeziDvojici.Value = CInt(meziDvojici * 2)
        LabelMeziDvojici.Text = meziDvojici & " s"

        'ukryti tlacitka na predchozi neznal
        ButtonPredchoziNeznal.Enabled = False

        'zobrazeni komentaru
        If zobrazitKomAng = True Then
            ' Both comment labels follow zobrazitKomAng.
            LabelKomen.Visible = True
            LabelCesKom.Visible = True
        Else
            LabelKomen.Visible = False
            LabelCesKom.Visible = False
        End If


        'zkryti textu
        If zkousetOzvucene = True Then
            ' When comments are not shown, the hide-comment box starts checked in both modes; the
            ' text-hiding boxes appear only when testing recorded words, while the comment box is
            ' visible either way.
            If zobrazitKomAng = False Then
                CheckBoxZkrytKomAng.Checked = True
            End If
            CheckBoxZkrytTextAng.Visible = True
            CheckBoxZkrytTextCes.Visible = True
            CheckBoxZkrytKomAng.Visible = True
        Else
            If zobrazitKomAng = False Then
                CheckBoxZkrytKomAng.Checked = True
            End If
            CheckBoxZkrytTextAng.Visible = False
            CheckBoxZkrytTextCes.Visible = False
            CheckBoxZkrytKomAng.Visible = True
        End If
    End Sub


    '********************************Ukazani anglickeho a ceskeho slovicka*******************************
    Private Sub Ukaz(ByVal ang As String, ByVal ces As String, ByVal ac As Integer, ByVal otazka As Boolean, ByVal idAngZvuku As String, ByVal idCesZvuku As String, _
                    ByVal adresar As String, ByVal angkom As String, ByVal ceskom As String)

        'Prenastaveni
        Dim nahod As New Random
        ' koho picks the question language only when ac = 3.
        Dim koho As Integer
        LabelCes.Text = ""
        LabelCesKom.Text = ""

        ' The question branch shows one side and plays its sound, and stores the other side in
        ' odpoved, odpovedkom, odpovedZvuk and otazkaZvuk. The answer branch reads only those
        ' stored values and adresar, so callers may pass placeholder texts.
        If otazka = True Then
            ' The "previous word unknown" button is offered only if the previous answer was not
            ' Nevim, since that word is already marked.
            If stisklNevim = False Then
                ButtonPredchoziNeznal.Enabled = True
            End If

            If ac = 3 Then
                ' Next(0, 3) returns 0, 1 or 2 and only 1 asks in Czech, so 0 and 2 ask in
                ' English, about two questions in three.
                koho = nahod.Next(0, 3) 'ziskani nahodneho cisla 0-2
                If koho = 1 Then 'nahodne zvoleni jayzka
                    LabelText.Text = ces
                    LabelKomen.Text = ceskom
                    PlaySlovicko(idCesZvuku, idAngZvuku, adresar)
                    odpoved = ang
                    odpovedkom = angkom
                    odpovedZvuk = idAngZvuku
                    otazkaZvuk = idCesZvuku
                Else
                    LabelText.Text = ang
                    LabelKomen.Text = angkom
                    PlaySlovicko(idAngZvuku, idCesZvuku, adresar)
                    odpoved = ces
                    odpovedkom = ceskom
                    odpovedZvuk = idCesZvuku
                    otazkaZvuk = idAngZvuku
                End If
            ElseIf ac = 1 Then
                ' ac = 1 always asks in English; any other value than 1 or 3 always asks in Czech.
                LabelText.Text = ang
                LabelKomen.Text = angkom
                PlaySlovicko(idAngZvuku, idCesZvuku, adresar)
                odpoved = ces
                odpovedkom = ceskom
                odpovedZvuk = idCesZvuku
                otazkaZvuk = idAngZvuku
            Else
                ' Czech question, English answer stored for the reveal.
                LabelText.Text = ces
                LabelKomen.Text = ceskom
                PlaySlovicko(idCesZvuku, idAngZvuku, adresar)
                odpoved = ang
                odpovedkom = angkom
                odpovedZvuk = idAngZvuku
                otazkaZvuk = idCesZvuku
            End If

        Else
            ' The answer's sound id goes first and the question's second, then the stored answer
            ' texts are shown.
            PlaySlovicko(odpovedZvuk, otazkaZvuk, adresar) 'spusteni zvuku
            LabelCes.Text = odpoved
            LabelCesKom.Text = odpovedkom

            ' Once the answer is shown the button is disabled until the next question.
            ButtonPredchoziNeznal.Enabled = False
        End If
    End Sub

    '****************************Zkouseni na zaklade vyslovnosti nebo pereklad*******************************
    Private Sub zkousi(ByRef dataset As DataSet, ByVal ac As Integer, ByVal postupne As Boolean)
        ' Every read uses the row at nahodnaRadaZaznamu(indexKolekce) - 1: the list holds 1-based
        ' row numbers and DataTable rows start at 0, so entry value 4 reads row index 3.
        typ = dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("angkomentar").GetType
        ' Empty comments arrive as DBNull, which CStr cannot convert, so they become empty
        ' strings.
        If typ.Name = "DBNull" Then
            komDBNullAng = ""
        Else
            komDBNullAng = CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("angkomentar"))
        End If

        typ = dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("ceskomentar").GetType
        If typ.Name = "DBNull" Then
            komDBNullCes = ""
        Else
            komDBNullCes = CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("ceskomentar"))
        End If

        ' The lesson number cislekce is passed as the directory argument for the sound.
        Ukaz(CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("ang")), _
             CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("ces")), _
             ac, True, _
             CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("zvukang")), _
             CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("zvukces")), _
             CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("cislekce")), _
             komDBNullAng, komDBNullCes)
        ' adresar is kept in the field because both answer handlers call Ukaz with it to play the
        ' answer.
        adresar = CStr(dataset.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("cislekce"))

        ' Both branches add one, so aktualniZaznam counts shown questions in either mode; the
        ' answer handlers compare it with pocetZaznamu to detect the end.
        If zkousetNeznal = True Then
            aktualniZaznam = aktualniZaznam + 1
        Else
            aktualniZaznam = aktualniZaznam + 1
        End If
        ' From here indexKolekce points to the next entry, so the word on screen is at
        ' indexKolekce - 1 in the handlers.
        indexKolekce = indexKolekce + 1
    End Sub

    '*********************************Kliknuti na tlacitko NEVIM******************************
    Private Sub ButtonNevim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNevim.Click
        Dim errEx, errE As Exception
        ' Remembered so Ukaz does not re-enable ButtonPredchoziNeznal on the next question.
        stisklNevim = True

        'zneviditelneni
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False

        ButtonPredchoziNeznal.Enabled = False

        'spatne znovu
        If pocetZaznamu <> 1 Then
            ' A word already marked gains 1 in kolikratspatne; an unmarked word gains 2 and is
            ' marked, so a fresh miss from 0 ends at 2, which takes two correct answers in the
            ' problem quiz to clear.
            If SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 1 Then
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") + 1
            Else
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") + 2
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 1
            End If
            If zkousetDokola = True Then
                ' With zkousetDokola the same row number is appended to the order and pocetZaznamu
                ' grows by one, so the word is asked again and the end check waits for it.
                nahodnaRadaZaznamu.Add(Item:=nahodnaRadaZaznamu(indexKolekce - 1))
                pocetZaznamu = pocetZaznamu + 1
            End If
        Else
            ' With a single record the entry at indexKolekce - 1 is tried first; if that read
            ' fails, the entry at indexKolekce is marked instead, always with 1 added and no
            ' re-queue.
            Try
                'predchozi nezatizelo slovicka
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") + 1
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 1
            Catch errEx
                'jinak stejne zatizeny zaznam
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("kolikratspatne") + 1
                SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("spatne") = 1
            End Try
            AdapterZkouseni.Update(SetZkouseni)
        End If

        'ulozeni zmen a zmene
        Try
            ' Update writes the changed rows of SetZkouseni back to the database; an error shows
            ' its message and source, and the quiz continues.
            AdapterZkouseni.Update(SetZkouseni)
        Catch errE
            MsgBox(errE.Message, MsgBoxStyle.Information)
            MsgBox(errE.Source, MsgBoxStyle.Information)
        End Try
        'znovu se vypnou tlacitka a zakaze se spusteni potazmo pozastaveni pri promene
        Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", adresar, "nic", "nic")

        ' When every queued question has been answered the timers stop and the answer buttons stay
        ' disabled. ButtonPredchoziNeznal is enabled so the last word can still be marked, and
        ' TimerDialog shows the closing message on its tick.
        If pocetZaznamu = aktualniZaznam Then
            Timer.Stop()
            Timer.Enabled = False
            TimerMeziSlovicky.Stop()
            TimerMeziDvojici.Stop()

            'zneviditelneni
            ButtonVim.Enabled = False
            ButtonNevim.Enabled = False

            ButtonPredchoziNeznal.Enabled = True

            TimerDialog.Enabled = True
            TimerDialog.Start()
        End If

        ' stisklOdpoved is set at the end of both answer handlers, after the answer has been
        ' revealed.
        stisklOdpoved = True
    End Sub

    '*********************************Kliknuti na tlacitko VIM******************************
    Private Sub ButtonVim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVim.Click
        Dim errEx As Exception
        ' A known answer lets Ukaz offer ButtonPredchoziNeznal again on the next question.
        stisklNevim = False

        'zneviditelneni
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False

        'spatne znovu
        If zkousetNeznal = True Then
            ' Only the problem quiz changes data on a correct answer; in the known-words quiz
            ' ButtonVim just reveals the answer.
            If pocetZaznamu <> 1 Then
                If SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 1 Then
                    ' A count of 0 or 1 clears both counter and mark; a higher count drops by one
                    ' and, with zkousetDokola, queues the word again. For example, 2 goes to 1 and
                    ' stays marked, and the next correct answer clears it.
                    If SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") <= 1 Then
                        SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = 0
                        SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 0
                    Else
                        SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") - 1
                        If zkousetDokola = True Then
                            nahodnaRadaZaznamu.Add(Item:=nahodnaRadaZaznamu(indexKolekce - 1))
                            pocetZaznamu = pocetZaznamu + 1
                        End If
                    End If
                    ' Written back only when the word was marked.
                    AdapterZkouseni.Update(SetZkouseni)
                End If
            Else
                ' With a single record both fields are reset to 0, trying indexKolekce - 1 first
                ' and falling back to indexKolekce when that read fails.
                Try
                    'predchozi nezatizelo slovicka
                    SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("kolikratspatne") = 0
                    SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce - 1) - 1)).Item("spatne") = 0
                Catch errEx
                    'jinak stejne zatizeny zaznam
                    SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("kolikratspatne") = 0
                    SetZkouseni.Tables("slovicka").Rows(CInt(nahodnaRadaZaznamu(indexKolekce) - 1)).Item("spatne") = 0
                End Try
                AdapterZkouseni.Update(SetZkouseni)
            End If
        End If
        'znovu se vypnou tlacitka a zakaze se spusteni potazmo pozastaveni pri promene
        Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", adresar, "nic", "nic")


        ' Same end-of-quiz check as in ButtonNevim_Click.
        If pocetZaznamu = aktualniZaznam Then
            Timer.Stop()
            Timer.Enabled = False
            TimerMeziSlovicky.Stop()
            TimerMeziDvojici.Stop()

            'zneviditelneni
            ButtonVim.Enabled = False
            ButtonNevim.Enabled = False

            ButtonPredchoziNeznal.Enabled = True

            TimerDialog.Enabled = True
            TimerDialog.Start()
        End If
        stisklOdpoved = True
    End Sub

    '*************************************************TimerDialog********************************
    Private Sub TimerDialog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDialog.Tick
        ' Stopped before the message box, so the timer cannot fire again while the modal dialog is
        ' open.
        TimerDialog.Stop()
        TimerDialog.Enabled = False
        ' An Information-style box offers only an OK button, which leads on to ukonceni.
        If MsgBox("Zkoušení vybraných slovíček je u konce. Kliknutím na OK se vrátite na výběr lekcí zkoušení", MsgBoxStyle.Information, "www.rennelor.cz") = MsgBoxResult.Ok Then
            ukonceni()
        End If

    End Sub

End Class
