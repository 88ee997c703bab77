' Runs a paced vocabulary drill on a form. On load it sets up the controls, loads the chosen words
' from the slovicka table through OleDb into SetZkouseni, and builds nahodnaRadaZaznamu, a list of
' 1-based row numbers that gives the question order. Each Timer tick shows one question through
' zkousi and Ukaz, then waits for ButtonVim or ButtonNevim; these update the word's spatne and
' kolikratspatne values, reveal the answer and rearm the timer with intervalCasu. All handlers
' share indexKolekce, aktualniZaznam and pocetZaznamu; indexKolekce advances right after a
' question is shown, so handlers read the current word at indexKolekce - 1 and the previous one at
' indexKolekce - 2. When aktualniZaznam reaches pocetZaznamu the drill ends with a message, shown
' either directly or through TimerDialog.
Option Explicit On 
Imports System.Data.OleDb.OleDbException
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.VisualBasic
Imports System
Imports System.Threading


Partial Public Class FormZkouseniPomalu 
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing this form exits the whole application rather than returning to another form.
    ''' </summary>
    Private Sub FormZkouseniPomalu_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.Windows.Forms.Application.Exit()
    End Sub

    ''' <summary>
    ''' Order matters: controls are configured first, then the words are loaded and the timer armed,
    ''' and tooltips come last. zkousetNeznal selects the loader that takes only words flagged
    ''' spatne=1.
    ''' </summary>
    Private Sub FormZkouseniPomalu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        uvodniNastaveni()

        If ZkouseniPomalu.zkousetNeznal Then
            zkouseniNeznal()
        Else
            zkouseniZnal()
        End If
        toolTip()
    End Sub

    Private Sub toolTip()
        ' Delays are in milliseconds: a tip stays up for 5 s, appears after 1 s over a control,
        ' and after 0.5 s when moving between controls.
        ToolTipPo.AutoPopDelay = 5000
        ToolTipPo.InitialDelay = 1000
        ToolTipPo.ReshowDelay = 500
        ' Force the ToolTip text to be displayed whether or not the form is active.
        ToolTipPo.ShowAlways = True

        ' Set up the ToolTip text for the Object.
        ToolTipPo.SetToolTip(ButtonVim, "Vím - správná odpověd")
        ToolTipPo.SetToolTip(ButtonNevim, "Nevím - nesprávná odpověd (slovíčko bude zařazeno do problémových)")
        ToolTipPo.SetToolTip(ButtonPredchoziNeznal, "Předchozí jsem neznal (předchozí slovíčko bude zařazeno do problémových)")
        ToolTipPo.SetToolTip(ButtonPlay, "Přehrání originalního slovíčka")
        ToolTipPo.SetToolTip(ButtonRecord, "Nahrání vlastní výslovnosti")
        ToolTipPo.SetToolTip(ButtonPlayUzivatel, "Přehrání vlastní výslovnosti slovíčka a poté originalního slovíčka")
        ToolTipPo.SetToolTip(TrackBarMeziDvojici, "Nastavení mezery mezi dvojicí slovíček")
        ToolTipPo.SetToolTip(LabelText, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipPo.SetToolTip(LabelCes, "Pravým tlačítkem měníte typ písma/Levým tlačítkem velikost písma")
        ToolTipPo.SetToolTip(ButtonHelp, "Nápověda")
        ToolTipPo.SetToolTip(ButtonKonec, "Konec")
        ToolTipPo.SetToolTip(ButtonMenu, "Návrat na výběr lekcí zkoušení")
        ToolTipPo.SetToolTip(ButtonHlavniMenu, "Návrat na hlavní menu")

        ' All tips above are registered either way; this switch alone decides whether they appear.
        ToolTipPo.Active = ZkouseniPomalu.zobrazovatNapovedu

    End Sub

    ''' <summary>
    ''' Loads every undeleted word of the chosen lessons, fixes the question order and starts the
    ''' timer. When nacistPosledniPozici is set it instead loads only the words whose id is in the
    ''' save table.
    ''' </summary>
    Private Sub zkouseniZnal()
        Dim sqlPrikaz As String
        Dim parametryLekci As New List(Of String)
        Connection.ConnectionString = ZkouseniPomalu.conStr
        If ZkouseniPomalu.nacistPosledniPozici = False Then

            sqlPrikaz = "SELECT  * from slovicka where smazat='0' and ("
            If ZkouseniPomalu.zkousetOzvucene = True Then
                ' With zkousetOzvucene the trailing '(' is cut off and put back after an extra
                ' condition. Two lessons then give ... where smazat='0' and nahranoang='Nahráno'
                ' and ( cislekce=? or cislekce=?) ORDER BY cislekce, id.
                sqlPrikaz = sqlPrikaz.Substring(0, sqlPrikaz.Length() - 1)
                sqlPrikaz = sqlPrikaz + "nahranoang='Nahráno' and ("
            End If
            ' vybralLekce is read from index 1. Each lesson adds one ? marker, and its value goes
            ' into parametryLekci in the same order, because OleDb binds ? markers by position,
            ' not by name.
            For i As Integer = 1 To ZkouseniPomalu.vybralLekce.Count Step 1
                parametryLekci.Add(CStr(ZkouseniPomalu.vybralLekce.Item(i)))
                If i = 1 Then
                    sqlPrikaz = sqlPrikaz + " cislekce=?"
                Else
                    sqlPrikaz = sqlPrikaz + " or cislekce=?"
                End If

            Next

            sqlPrikaz = sqlPrikaz + ") ORDER BY cislekce, id"

        End If

        ' The resume query ignores the lesson selection, takes the rows joined to the save table
        ' and has no ORDER BY.
        If ZkouseniPomalu.nacistPosledniPozici = True Then
            sqlPrikaz = "SELECT slovicka.* FROM (slovicka INNER JOIN save ON slovicka.id = save.id)"
        End If

        Dim SelectCommand1 As OleDbCommand = New OleDbCommand(sqlPrikaz, Connection)
        If ZkouseniPomalu.nacistPosledniPozici = False Then
            For Each hodnotaLekce As String In parametryLekci
                ' The name "?" is only a placeholder; what counts is that values are added in
                ' marker order. A Nothing value is sent as an empty string.
                SelectCommand1.Parameters.AddWithValue("?", If(hodnotaLekce, ""))
            Next
        End If


        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = SelectCommand1
            ' A failed open or fill only shows the provider's message; the code then goes on to
            ' count rows.
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
        End Try

        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows.Count
        ' nahodnaRadaZaznamu holds 1-based row numbers. With zkousetPostupne they follow query
        ' order, so three rows give 1, 2, 3; otherwise ZamichaniZaznamu fills the list for
        ' pocetZaznamu rows.
        If ZkouseniPomalu.zkousetPostupne = True Then
            For i As Integer = 1 To pocetZaznamu Step 1
                nahodnaRadaZaznamu.Add(i)
            Next
        Else
            ZkouseniPomalu.ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)
        End If

        ' With no records the timer is never started and only ButtonMenu and ButtonKonec stay usable.
        If pocetZaznamu <> 0 Then
            'pripraveni zkouseni
            Timer.Interval = 2000
            ' The first question appears two seconds after loading; Timer_Tick then sets its own
            ' interval.
            Timer.Enabled = True
            
        Else

            MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
            ZkouseniPomalu.JenNavratAKonec(Me, ButtonMenu, ButtonKonec)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as zkouseniZnal, but only words with spatne=1 are taken, ordered by id alone, and
    ''' the zkousetOzvucene filter is not applied. Resuming joins saveneznal instead of save.
    ''' </summary>
    Private Sub zkouseniNeznal()
        Dim sqlPrikaz As String
        Dim parametryLekci As New List(Of String)
        Connection.ConnectionString = ZkouseniPomalu.conStr

        If ZkouseniPomalu.nacistPosledniPozici = False Then

            sqlPrikaz = "SELECT  * from slovicka where smazat='0' and spatne=1 and ("
            For i As Integer = 1 To ZkouseniPomalu.vybralLekce.Count Step 1
                parametryLekci.Add(CStr(ZkouseniPomalu.vybralLekce.Item(i)))
                If i = 1 Then
                    sqlPrikaz = sqlPrikaz + " cislekce=?"
                Else
                    sqlPrikaz = sqlPrikaz + " or cislekce=?"
                End If

            Next

            sqlPrikaz = sqlPrikaz + ") order by id"


        End If

        If ZkouseniPomalu.nacistPosledniPozici = True Then
            sqlPrikaz = "SELECT slovicka.* FROM (slovicka INNER JOIN saveneznal ON slovicka.id = saveneznal.id)"
        End If

        Dim SelectCommand1 As OleDbCommand = New OleDbCommand(sqlPrikaz, Connection)
        If ZkouseniPomalu.nacistPosledniPozici = False Then
            For Each hodnotaLekce As String In parametryLekci
                SelectCommand1.Parameters.AddWithValue("?", If(hodnotaLekce, ""))
            Next
        End If

        Try
            Connection.Open()
            AdapterZkouseni.SelectCommand = SelectCommand1
            AdapterZkouseni.Fill(SetZkouseni, "slovicka")
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
        End Try

        pocetZaznamu = SetZkouseni.Tables("slovicka").Rows.Count
        If ZkouseniPomalu.zkousetPostupne = True Then
            For i As Integer = 1 To pocetZaznamu Step 1
                nahodnaRadaZaznamu.Add(i)
            Next
        Else
            ZkouseniPomalu.ZamichaniZaznamu(pocetZaznamu, nahodnaRadaZaznamu)


        End If

        If pocetZaznamu <> 0 Then

            Timer.Interval = 2000
            Timer.Enabled = True
        Else

            MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
            ZkouseniPomalu.JenNavratAKonec(Me, ButtonMenu, ButtonKonec)

        End If


    End Sub

    ''' <summary>
    ''' Vim, Nevim and PredchoziNeznal start disabled. Timer_Tick enables the first two once a
    ''' question is on screen, and Ukaz enables the third.
    ''' </summary>
    Private Sub uvodniNastaveni()
        ButtonPredchoziNeznal.Enabled = False
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False


        ' Only a drill with zkousetOzvucene gets the hide-text checkboxes and keeps the sound
        ' buttons; otherwise the play and record buttons are hidden and disabled.
        If ZkouseniPomalu.zkousetOzvucene = True Then
            CheckBoxZkrytTextAng.Visible = True
            CheckBoxZkrytTextCes.Visible = True

            If ZkouseniPomalu.zobrazitKomAng = False Then
                CheckBoxZkrytKomAng.Checked = True
            End If
            CheckBoxZkrytKomAng.Visible = True


            TrackBarMeziDvojici.Minimum = 1
            TrackBarMeziDvojici.Maximum = 10
            ' The track bar counts half seconds, so meziDvojici 1.5 gives value 3. Because the
            ' range is 1 to 10, meziDvojici must lie between 0.5 and 5, or setting Value throws
            ' ArgumentOutOfRangeException.
            TrackBarMeziDvojici.Value = CInt(ZkouseniPomalu.meziDvojici * 2)
            LabelMeziDvojici.Text = CStr(ZkouseniPomalu.meziDvojici) + " s"
            ButtonPredchoziNeznal.Enabled = False
        Else
            If ZkouseniPomalu.zobrazitKomAng = False Then
                CheckBoxZkrytKomAng.Checked = True
            End If
            CheckBoxZkrytTextAng.Visible = False
            CheckBoxZkrytTextCes.Visible = False
            CheckBoxZkrytKomAng.Visible = True
            ButtonPlayUzivatel.Visible = False
            ButtonPlay.Visible = False

            ButtonRecord.Visible = False
            ButtonPlayUzivatel.Enabled = False
            ButtonRecord.Enabled = False
            TrackBarMeziDvojici.Minimum = 1
            TrackBarMeziDvojici.Maximum = 10
            TrackBarMeziDvojici.Value = CInt(ZkouseniPomalu.meziDvojici * 2)
            LabelMeziDvojici.Text = CStr(ZkouseniPomalu.meziDvojici) + " s"
        End If
        ' The comment labels follow zobrazitKomAng alone, whatever state the checkbox was given
        ' above.
        If ZkouseniPomalu.zobrazitKomAng = True Then
            LabelKomen.Visible = True
            LabelCesKom.Visible = True
        Else
            LabelKomen.Visible = False
            LabelCesKom.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' Shows the word at position indexKolekce of nahodnaRadaZaznamu. Its entries are 1-based row
    ''' numbers, hence the - 1 on every row index; an entry of 4 reads Rows(3). Afterwards it
    ''' advances indexKolekce, so every handler that runs later finds this word at indexKolekce - 1.
    ''' </summary>
    Private Sub zkousi(ByRef dataset As DataSet, ByVal ac As Integer, ByVal postupne As Boolean)

        ' Null comments become empty strings. The ang, ces, zvukang, zvukces and cislekce values
        ' go through CStr directly, so they must not be DBNull, or CStr throws
        ' InvalidCastException.
        typ = dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("angkomentar").GetType
        If typ.Name = "DBNull" Then
            komDBNullAng = ""
        Else
            komDBNullAng = CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("angkomentar"))
        End If
        typ = dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("ceskomentar").GetType
        If typ.Name = "DBNull" Then
            komDBNullCes = ""
        Else
            komDBNullCes = CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("ceskomentar"))
        End If

        Ukaz(CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("ang")), _
         CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("ces")), ac, True, _
         CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("zvukang")), _
         CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("zvukces")), _
         CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("cislekce")), _
         komDBNullAng, komDBNullCes)

        ' adresar keeps this word's cislekce so that PlaySlovicko receives it again when the
        ' answer is revealed by a later Ukaz call with placeholder arguments.
        adresar = CStr(dataset.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("cislekce"))
        ' The row's saveneznal or save column is set to 0 and written back at once through
        ' AdapterZkouseni, one update per shown word.
        If ZkouseniPomalu.zkousetNeznal Then
            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("saveneznal") = 0
            Me.AdapterZkouseni.Update(SetZkouseni)
            aktualniZaznam = aktualniZaznam + 1
        Else
            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce) - 1)("save") = 0
            Me.AdapterZkouseni.Update(SetZkouseni)
            aktualniZaznam = aktualniZaznam + 1
        End If
        ' Once the last queued word is shown the timer stops. ButtonVim or ButtonNevim may still
        ' re-enable it if they queue a word again.
        If pocetZaznamu = aktualniZaznam Then
            Timer.Enabled = False
        End If
        indexKolekce = indexKolekce + 1
    End Sub

    ''' <summary>
    ''' LabelPocet shows the 1-based number of the word about to appear, such as 3 / 10 before the
    ''' third word. The interval is then set to one hour, so no further tick arrives before an
    ''' answer; the answer buttons reset it to intervalCasu.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        LabelPocet.Text = CStr(aktualniZaznam + 1) + " / " + CStr(pocetZaznamu)
        zkousi(SetZkouseni, ZkouseniPomalu.zkousetVPoradiJazyku, ZkouseniPomalu.zkousetPostupne)
        Timer.Interval = 3600000
        ButtonVim.Enabled = True
        ButtonNevim.Enabled = True
    End Sub


    ''' <summary>
    ''' Handles a correct answer for the word at indexKolekce - 1: it stops TimerNahrano, may lower
    ''' the word's values, reveals the answer, and then either schedules the next word or ends the
    ''' drill.
    ''' </summary>
    Private Sub ButtonVim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVim.Click

        TimerNahrano.Stop()
        stisklNevim = False
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False

        ' A drill of exactly one word ends on this answer. The word's values are cleared whatever
        ' the mode, and the end message appears at once instead of through TimerDialog.
        If pocetZaznamu = 1 Then
            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") = 0
            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("spatne") = 0
            Me.AdapterZkouseni.Update(SetZkouseni)
            ' With otazka False, Ukaz ignores the placeholder words and reveals the answer stored
            ' when the question was shown, passing adresar for the sound.
            Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", adresar, "nic", "nic")
            Timer.Enabled = False
            Timer.Stop()
            ButtonVim.Enabled = False
            ButtonNevim.Enabled = False


            If MsgBox("Zkoušení vybraných slovíček je u konce. Kliknutím na OK se vrátite na výběr lekcí zkoušení", MsgBoxStyle.Information, "www.rennelor.cz") = MsgBoxResult.Ok Then
                zavreni()
            End If
        Else
            ' Only the zkousetNeznal drill changes values on a correct answer. A word marked once
            ' by ButtonNevim has kolikratspatne 2, so the first correct answer lowers it to 1 and
            ' the second clears it and spatne. While more than one correct answer is still needed,
            ' zkousetDokola queues the word again.
            If ZkouseniPomalu.zkousetNeznal = True Then

                If SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("spatne") = 1 Then


                    If SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") <= 1 Then
                        SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") = 0
                        SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("spatne") = 0
                    Else
                        SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") - 1
                        If ZkouseniPomalu.zkousetDokola = True Then
                            ' zaradit podruhe ke zkouseni 
                            nahodnaRadaZaznamu.Add(nahodnaRadaZaznamu(indexKolekce - 1))
                            pocetZaznamu = pocetZaznamu + 1
                        End If
                    End If
                    Me.AdapterZkouseni.Update(SetZkouseni)
                End If

            End If

            Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", adresar, "nic", "nic")
            ' The next question follows after intervalCasu, and the revealed answer stays visible
            ' until then.
            Timer.Interval = intervalCasu
            If pocetZaznamu = aktualniZaznam Then
                Timer.Enabled = False
                Timer.Stop()
                ButtonVim.Enabled = False
                ButtonNevim.Enabled = False
                ButtonPredchoziNeznal.Enabled = True
                ' The end message is deferred to TimerDialog_Tick, so the revealed answer stays on
                ' screen until TimerDialog fires.
                TimerDialog.Enabled = True
                TimerDialog.Start()

            Else
                ' The last word may have been queued again above, after zkousi turned the timer off.
                Timer.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the current word wrong. A word not yet flagged gets spatne=1 and kolikratspatne raised
    ''' by 2; one already flagged gets 1 more, so 0 becomes 2, then 3 on the next miss. stisklNevim
    ''' keeps ButtonPredchoziNeznal disabled on the next question.
    ''' </summary>
    Private Sub Button_Nevim(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNevim.Click
        TimerNahrano.Stop()
        stisklNevim = True
        ButtonVim.Enabled = False
        ButtonNevim.Enabled = False
        ButtonPredchoziNeznal.Enabled = False

        If SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("spatne") = 1 Then

            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") + 1
        Else
            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("kolikratspatne") + 2

            SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 1) - 1)("spatne") = 1

        End If

        ' With zkousetDokola the same row number is appended, so the word returns after the rest
        ' of the queue and pocetZaznamu grows by one.
        If ZkouseniPomalu.zkousetDokola = True Then
            ' zaradit podruhe ke zkouseni
            nahodnaRadaZaznamu.Add(nahodnaRadaZaznamu(indexKolekce - 1))
            pocetZaznamu = pocetZaznamu + 1
        End If
        Me.AdapterZkouseni.Update(SetZkouseni)
        Ukaz("nic", "nic", 1, False, "ahoj", "ahoj", adresar, "nic", "nic")
        Timer.Interval = intervalCasu
        If pocetZaznamu = aktualniZaznam Then
            Timer.Enabled = False

            ButtonVim.Enabled = False
            ButtonNevim.Enabled = False
            ButtonPredchoziNeznal.Enabled = True
            TimerDialog.Enabled = True
            TimerDialog.Start()
        Else

            Timer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Shows the end message once; the timer stops itself first so the tick does not repeat while
    ''' the message box is open.
    ''' </summary>
    Private Sub TimerDialog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDialog.Tick
        TimerDialog.Stop()
        TimerDialog.Enabled = False


        If MsgBox("Zkoušení vybraných slovíček je u konce. Kliknutím na OK se vrátite na výběr lekcí zkoušení", MsgBoxStyle.Information, "www.rennelor.cz") = MsgBoxResult.Ok Then
            zavreni()
        End If

    End Sub

    ''' <summary>
    ''' Marks the word before the current one, at indexKolekce - 2, as wrong with the same rule as
    ''' ButtonNevim, and with zkousetDokola queues it again before marking. Any exception is
    ''' swallowed without a message.
    ''' </summary>
    Private Sub ButtonPredchoziNeznal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPredchoziNeznal.Click
        Try
            If ZkouseniPomalu.zkousetDokola = True Then
                nahodnaRadaZaznamu.Add(nahodnaRadaZaznamu(indexKolekce - 2))
                pocetZaznamu = pocetZaznamu + 1
            End If

            If SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("spatne") = 1 Then
                SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("kolikratspatne") + 1
            Else
                SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("kolikratspatne") = SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("kolikratspatne") + 2
                SetZkouseni.Tables("slovicka").Rows(nahodnaRadaZaznamu(indexKolekce - 2) - 1)("spatne") = 1

            End If

            Me.AdapterZkouseni.Update(SetZkouseni)
        Catch ex As System.Exception

        End Try

    End Sub
    ''' <summary>
    ''' Either poses a question or reveals its answer. With otazka True it shows one side, plays its
    ''' sound and stores the other side, its comment and its sound in odpoved, odpovedkom and
    ''' odpovedZvuk. With otazka False it shows and plays those stored values, so a reveal must
    ''' follow a question.
    ''' </summary>
    Private Sub Ukaz(ByVal ang As String, ByVal ces As String, ByVal ac As Integer, ByVal otazka As Boolean, ByVal idAngZvuku As String, ByVal idCesZvuku As String, ByVal adresar As String, ByVal angkom As String, ByVal ceskom As String)

        'Zobrazí dvojici slovíček
        Dim koho As Integer
        Dim nahod As New Random
        ' The answer labels are cleared on every call, so a new question never shows the previous
        ' answer.
        LabelCes.Text = ""
        LabelCesKom.Text = ""
        If otazka = True Then
            If stisklNevim = False Then
                ButtonPredchoziNeznal.Enabled = True
            End If

            If ac = 3 Then

                ' Next(0, 3) yields 0, 1 or 2, and only 1 puts ces first, so a mixed drill asks
                ' ces-first about one time in three.
                koho = nahod.Next(0, 3)
                If koho = 1 Then
                    LabelText.Text = ces
                    LabelKomen.Text = ceskom
                    PlaySlovicko(idCesZvuku, adresar)
                    opakovatOtazku = idCesZvuku
                    odpoved = ang
                    odpovedkom = angkom
                    odpovedZvuk = idAngZvuku
                Else
                    LabelText.Text = ang
                    LabelKomen.Text = angkom
                    PlaySlovicko(idAngZvuku, adresar)
                    opakovatOtazku = idAngZvuku
                    odpoved = ces
                    odpovedkom = ceskom
                    odpovedZvuk = idCesZvuku
                End If

            Else
                ' An ac of 1 asks with ang first; any other value except 3 asks with ces first.
                If ac = 1 Then
                    LabelText.Text = ang
                    LabelKomen.Text = angkom
                    PlaySlovicko(idAngZvuku, adresar)
                    opakovatOtazku = idAngZvuku
                    odpoved = ces
                    odpovedkom = ceskom
                    odpovedZvuk = idCesZvuku

                Else
                    LabelText.Text = ces
                    LabelKomen.Text = ceskom
                    PlaySlovicko(idCesZvuku, adresar)
                    opakovatOtazku = idCesZvuku
                    odpoved = ang
                    odpovedkom = angkom
                    odpovedZvuk = idAngZvuku

                End If


            End If


        Else

            PlaySlovicko(odpovedZvuk, adresar)
            LabelCes.Text = odpoved
            LabelCesKom.Text = odpovedkom
            ' The button is disabled on every reveal; the next question re-enables it unless
            ' ButtonNevim was pressed.
            ButtonPredchoziNeznal.Enabled = False

        End If

    End Sub
End Class
