' Handles the buttons, sort options and check boxes of the word-editing form: creating lessons,
' deleting words and lessons, searching, marking all words for testing, and leaving for the menu
' or quitting. Words and lessons live in two OleDb tables, which the form holds in DataSetSlovicka
' and DataSetLekce through AdapterSlovicka and AdapterLekce on the shared Connection. Most changes
' are saved with Update, and the dataset is then cleared and refilled with undeleted rows. A
' lesson is identified by the first three characters of its combo entry, "NNN - name", and index 0
' is the all-words entry. Search is a round trip: ButtonHledej opens FormHledej, hledej reloads
' the data and finds the word's row, and the Activated handler selects it.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb
Partial Public Class FormEditace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a name and adds a lesson numbered one above the highest number in the table, and
    ''' never below 500. It then lists the lesson as "NNN - name", selects it and counts it in
    ''' pocetLekci.
    ''' </summary>
    Private Sub ButtonNovaLekce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNovaLekce.Click
        Dim lek As String
        Dim cislo As Integer
        Dim datum As Date = Today()
        lek = InputBox("Zadejte název nové lekce", "www.rennelor.cz")
        Dim i As Integer
        ' An empty name adds nothing, and a cancelled InputBox also returns an empty string.
        If lek = "" Then
            MsgBox("Prosím vložte nějaký název", MsgBoxStyle.Information, "www.rennelor.cz")
        Else
            ' With no lessons loaded, the first lesson gets 500. Lessons below 500 are refused by
            ' lesson deletion and ignored by the comment check boxes.
            If DataSetLekce.Tables("lekce").Rows.Count = 0 Then
                Dim novy As Integer = 500
                Dim newRow As DataRow
                newRow = DataSetLekce.Tables("lekce").NewRow
                newRow.Item("cislekce") = novy
                newRow.Item("nazevlekce") = lek
                newRow.Item("smazat") = 0
                newRow.Item("datum") = datum.Date
                DataSetLekce.Tables("lekce").Rows.Add(newRow)
                AdapterLekce.Update(DataSetLekce)
                ' After Update the dataset is cleared and refilled with undeleted lessons, so it
                ' matches the combo.
                DataSetLekce.Clear()
                Dim SQL2 As String = "SELECT * from lekce where smazat='0'"
                Dim SelectOLE2 As New OleDbCommand(SQL2, Connection)
                AdapterLekce.SelectCommand = SelectOLE2
                AdapterLekce.Fill(DataSetLekce, "lekce")
                ComboBoxLekce.Items.Add(novy & " - " & lek)
                ComboBoxLekce.SelectedIndex = ComboBoxLekce.Items.Count - 1
                pocetLekci = pocetLekci + 1
            Else
                ' The first loaded row is only a starting value for the maximum; the loop below
                ' raises it.
                cislo = CInt(DataSetLekce.Tables("lekce").Rows(0).Item("cislekce"))
                DataSetLekce.Clear()
                ' This reload has no smazat filter, so lessons flagged as deleted by
                ' ButtonSmazLekci still count and their numbers are not given out again.
                Dim SQL2 As String = "SELECT * from lekce"
                Dim SelectOLE2 As New OleDbCommand(SQL2, Connection)
                AdapterLekce.SelectCommand = SelectOLE2
                AdapterLekce.Fill(DataSetLekce)
                For i = 0 To DataSetLekce.Tables("lekce").Rows.Count - 1
                    ' The value is compared late-bound, which Option Strict Off allows.
                    If DataSetLekce.Tables("lekce").Rows(i).Item("cislekce") > cislo Then
                        cislo = CInt(DataSetLekce.Tables("lekce").Rows(i).Item("cislekce"))
                    End If
                Next
                Try
                    cislo = cislo + 1
                    If cislo > 999 Then
                    End If
                    ' Example: if only lessons 1 to 20 exist, the maximum is 20, plus one gives
                    ' 21, and the number is raised to 500. If lessons 500 to 503 exist, the new
                    ' number is 504.
                    If cislo < 500 Then cislo = 500
                    Dim newRow As DataRow
                    newRow = DataSetLekce.Tables("lekce").NewRow
                    newRow.Item("cislekce") = cislo
                    newRow.Item("nazevlekce") = lek
                    newRow.Item("smazat") = 0
                    newRow.Item("datum") = datum.Date
                    DataSetLekce.Tables("lekce").Rows.Add(newRow)
                    AdapterLekce.Update(DataSetLekce)
                    DataSetLekce.Clear()
                    ' After saving, only undeleted lessons are loaded again, in the combo's order
                    ' (by number), so the dataset matches what the combo lists.
                    SQL2 = "SELECT * from lekce where smazat='0' ORDER BY cislekce"
                    SelectOLE2 = New OleDbCommand(SQL2, Connection)
                    AdapterLekce.SelectCommand = SelectOLE2
                    AdapterLekce.Fill(DataSetLekce, "lekce")
                Catch ex As Exception
                    ' Not saved or not reloaded: the lesson is not listed as if it were.
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                    Exit Sub
                End Try
                ' The combo text puts the number first, and the other handlers read it back with
                ' Substring(0, 3).
                ComboBoxLekce.Items.Add(cislo & " - " & lek)
                ComboBoxLekce.SelectedIndex = ComboBoxLekce.Items.Count - 1
                pocetLekci = pocetLekci + 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid with the sort from getSort when the sort option changes. CheckedChanged
    ''' fires for the option being cleared as well as the one being set, so one switch rebinds
    ''' twice.
    ''' </summary>
    Private Sub RadioRadAng_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRadAng.CheckedChanged
        Dim serad As String
        serad = CStr(ComboBoxLekce.SelectedItem)
        If ComboBoxLekce.SelectedIndex = 0 Then
            ' Index 0, the all-words entry, is passed as "Zob" with mode 1. Any other entry passes
            ' its three-digit lesson number with mode 2.
            DataGrid.DataSource = DataView(getSort, "Zob", 1)
        Else
            DataGrid.DataSource = DataView(getSort, serad.Substring(0, 3), 2)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid in the same way as RadioRadAng_CheckedChanged.
    ''' </summary>
    Private Sub RadioRadCes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRadCes.CheckedChanged
        Dim serad As String
        serad = CStr(ComboBoxLekce.SelectedItem)
        If ComboBoxLekce.SelectedIndex = 0 Then
            DataGrid.DataSource = DataView(getSort, "Zob", 1)
        Else
            DataGrid.DataSource = DataView(getSort, serad.Substring(0, 3), 2)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid in the same way as RadioRadAng_CheckedChanged.
    ''' </summary>
    Private Sub RadioRadAngK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRadAngK.CheckedChanged
        Dim serad As String
        serad = CStr(ComboBoxLekce.SelectedItem)
        If ComboBoxLekce.SelectedIndex = 0 Then
            DataGrid.DataSource = DataView(getSort, "Zob", 1)
        Else
            DataGrid.DataSource = DataView(getSort, serad.Substring(0, 3), 2)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid in the same way as RadioRadAng_CheckedChanged.
    ''' </summary>
    Private Sub RadioRadCesK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRadCesK.CheckedChanged
        Dim serad As String
        serad = CStr(ComboBoxLekce.SelectedItem)
        If ComboBoxLekce.SelectedIndex = 0 Then
            DataGrid.DataSource = DataView(getSort, "Zob", 1)
        Else
            DataGrid.DataSource = DataView(getSort, serad.Substring(0, 3), 2)
        End If
    End Sub

    ''' <summary>
    ''' Removes the current grid word, and every row identical to it, from the database unless it
    ''' has a recording. It then reloads the words and restores the grid.
    ''' </summary>
    Private Sub ButtonSmazat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSmazat.Click
        Dim SQL As String
        Dim ang, ces, angkom, ceskom As String
        Dim i As Integer
        Dim index As Integer
        Dim lek As String
        '''''''''smazání řádku v DB i v datagridu
        index = DataGrid.CurrentRowIndex
        ' A value of -1 means the grid has no current row.
        If index = -1 Then
            Exit Sub
        End If

        ' The lesson is the word's own: the all-words entry of the combo names none.
        lek = CStr(CType(DataGrid.DataSource, DataView).Item(index).Item("cislekce"))
        ' Grid columns read here: 0 is the foreign word, 1 the Czech word, 2 and 3 their comments,
        ' and 4 the recording state.
        ces = CStr(DataGrid.Item(index, 1))
        ang = CStr(DataGrid.Item(index, 0))

        ' A DBNull comment (NULL in the database) is matched as an empty one; each comment on its own.
        If DataGrid.Item(index, 2).GetType().Name = "DBNull" Then
            angkom = ""
        Else
            angkom = CStr(DataGrid.Item(index, 2))
        End If
        If DataGrid.Item(index, 3).GetType().Name = "DBNull" Then
            ceskom = ""
        Else
            ceskom = CStr(DataGrid.Item(index, 3))
        End If

        ' A word whose sound is being recorded or is already recorded ("Nahrává se", "Nahráno") is
        ' not deleted.
        If DataGrid.Item(index, 4) = "Nahrává se" Or DataGrid.Item(index, 4) = "Nahráno" Then
            MsgBox("Nelze smazat, slovíčko je ozvučeno.", MsgBoxStyle.Information, "www.rennelor.cz")
            Exit Sub
        End If

        ' Mono's DataGrid stops following clicks once the table it shows is cleared and filled while bound.
        dv = DataGrid.DataSource
        DataGrid.DataSource = Nothing
        DataSetSlovicka.Clear()
        ' OleDb binds "?" placeholders by position and ignores the parameter names, so the
        ' AddWithValue calls must stay in this order. The word has no id in the grid, so it is
        ' matched by its text, comments and lesson. All identical rows in the lesson are removed
        ' together. An empty comment matches both NULL and '', so each comment is passed twice.
        SQL = "SELECT  * from slovicka where ang= ? and ces= ? and (angkomentar= ? or angkomentar is null and ? = '') and (ceskomentar= ? or ceskomentar is null and ? = '') and cislekce = ?"
        Dim SelectOLE As New OleDbCommand(SQL, Connection)
        SelectOLE.Parameters.AddWithValue("@ang", ang)
        SelectOLE.Parameters.AddWithValue("@ces", ces)
        SelectOLE.Parameters.AddWithValue("@angkomentar", angkom)
        SelectOLE.Parameters.AddWithValue("@angkomentar", angkom)
        SelectOLE.Parameters.AddWithValue("@ceskomentar", ceskom)
        SelectOLE.Parameters.AddWithValue("@ceskomentar", ceskom)
        SelectOLE.Parameters.AddWithValue("@cislekce", lek.Substring(0, 3))
        AdapterSlovicka.SelectCommand = SelectOLE
        AdapterSlovicka.Fill(DataSetSlovicka)

        ' Each matched row gets smazat = 1 and is then marked Deleted, so Update passes it to the
        ' adapter as a deletion, not as a change of the flag.
        For i = 0 To DataSetSlovicka.Tables("slovicka").Rows.Count - 1
            DataSetSlovicka.Tables("slovicka").Rows(i).Item("smazat") = 1
            DataSetSlovicka.Tables("slovicka").Rows(i).Delete()
        Next

        AdapterSlovicka.Update(DataSetSlovicka)
        ' AcceptChanges followed by Clear drops the deleted rows locally before the full undeleted
        ' word list is reloaded.
        DataSetSlovicka.AcceptChanges()
        DataSetSlovicka.Clear()
        SQL = "SELECT  * from slovicka where smazat='0'"
        SelectOLE = New OleDbCommand(SQL, Connection)
        AdapterSlovicka.SelectCommand = SelectOLE
        AdapterSlovicka.Fill(DataSetSlovicka)
        ' dv was saved before the grid was unbound and is put back here. LabelPocet shows its row
        ' count after the reload.
        DataGrid.DataSource = dv
        LabelPocet.Text = dv.Count
    End Sub

    ''' <summary>
    ''' Asks for a text fragment and opens FormHledej with the words whose foreign or Czech text
    ''' contains it. The search covers the selected lesson, or all words when the all-words entry is
    ''' chosen.
    ''' </summary>
    Private Sub ButtonHledej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHledej.Click
        Dim slovicko, sklad As String
        Dim lek As String
        lek = CStr(ComboBoxLekce.SelectedItem)
        slovicko = InputBox("Vlož hledané slovíčko nebo jeho část.", "www.rennelor.cz")
        If slovicko <> "" Then
            ' Quotes are doubled so the fragment stays inside the quoted literal; for example,
            ' it's becomes it''s.
            slovicko = slovicko.Replace("'", "''")
            If ComboBoxLekce.SelectedIndex = 0 Then 'Zobrazit vše
                sklad = "ang Like '%" & slovicko & "%' or ces Like '%" & slovicko & "%'"
            Else
                ' The OR pair is in parentheses because AND binds tighter; without them, a ces
                ' match from another lesson would be included. Example: lesson 501 and "dog" give
                ' cislekce = 501 and (ang Like '%dog%' or ces Like '%dog%').
                sklad = "cislekce = " & lek.Substring(0, 3) & _
                        " and (ang Like '%" & slovicko & "%' or ces Like '%" & slovicko & "%')"
            End If
            ' The combo index is kept in ZkouseniPomalu so that hledej can choose between the
            ' all-words view and the lesson view.
            ZkouseniPomalu.indexCombo = ComboBoxLekce.SelectedIndex
            Dim oknoHledej As New FormHledej
            oknoHledej.Owner = Me
            oknoHledej.Show()
            oknoHledej.Data.DataSource = DataView("nic", sklad, 4)
            ' The button stays disabled while the search window is in use. The Activated handler
            ' enables it again once indexUkazal is set.
            ButtonHledej.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the connection and reloads the undeleted words and lessons. It then rebuilds the combo
    ''' and the grid, and stores in ZkouseniPomalu.indexHledaneho the first row whose foreign word
    ''' equals hledejAng.
    ''' </summary>
    Public Sub hledej(ByVal lekce As String, ByVal anglicky As String)
        Dim zv As Integer
        ZkouseniPomalu.indexLekce = lekce
        Try
            Dim SelectSQL As New OleDbCommand("SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')", Connection)
            Dim SelectLek As New OleDbCommand("SELECT cislekce, id, nazevlekce, smazat FROM lekce where smazat='0'", Connection)
            SelectSQL.CommandTimeout = 30
            SelectLek.CommandTimeout = 30
            ' Open on a connection that is already open throws. The SystemException catch below
            ' turns that into a message.
            Connection.ConnectionString = ZkouseniPomalu.conStr
            Connection.Open()

            AdapterSlovicka.SelectCommand = SelectSQL
            AdapterSlovicka.Fill(DataSetSlovicka)

            AdapterLekce.SelectCommand = SelectLek
            AdapterLekce.Fill(DataSetLekce)

            Call NaplneniCombo()
            Call GetCustomDataTableStyle()

            Dim sorted_view As System.Data.DataView
            ' The view follows the combo index saved by ButtonHledej: either all words sorted by
            ' ang, or the lesson in hledejLekce.
            If ZkouseniPomalu.indexCombo = 0 Then
                ' Select and display all words.
                sorted_view = DataView("ang", "", 1)
                DataGrid.TableStyles.Add(ts1)
            Else
                ' Just select the words from the chosen module.
                sorted_view = DataView("ang", hledejLekce, 3)
                DataGrid.TableStyles.Add(ts2)
            End If

            DataGrid.DataSource = sorted_view

            Dim pocet As Integer

            pocet = sorted_view.Count
            ' A linear scan of column 0 keeps only the first exact match. With no match,
            ' indexHledaneho keeps its earlier value.
            For zv = 0 To pocet - 1
                If DataGrid.Item(zv, 0) = hledejAng Then
                    ZkouseniPomalu.indexHledaneho = zv
                    Exit For
                End If
            Next
            ButtonPrejmenuj.Enabled = False
            Me.Enabled = True

        Catch ex As SystemException
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Saves with Uloz, resets the found-row index, closes the connection and returns to FormMenu,
    ''' which is sized from ZkouseniPomalu.
    ''' </summary>
    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        Dim menuForm As FormMenu
        ' Any error in moving the cell, such as on a grid with fewer than two rows, is ignored.
        Try
            'nastavení kurzoru na první nebo druhý řádek proto, aby zůstal nastaven v tom poslední
            DataGrid.CurrentCell = New DataGridCell(0, 1)
            DataGrid.CurrentCell = New DataGridCell(1, 1)
        Catch ex As Exception
        End Try

        menuForm = New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        ' Uloz runs while the connection is still open, before it is closed below.
        Uloz()

        ZkouseniPomalu.indexHledaneho = 0
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If

        menuForm.Show()
        Me.Hide()
        Me.Finalize()
    End Sub
    ''' <summary>
    ''' Delays are in milliseconds: a tip stays visible for 5 s, first appears after 1 s and takes
    ''' 0.5 s to appear on the next control.
    ''' </summary>
    Private Sub toolTip()
        'Provede nastavení Tooltipů pro ovládací prvky programmu
        ToolTiped.AutoPopDelay = 5000
        ToolTiped.InitialDelay = 1000
        ToolTiped.ReshowDelay = 500
        ' ShowAlways shows the tips even when the form is not active.
        ToolTiped.ShowAlways = True
        ToolTiped.SetToolTip(DataGrid, "Kliknutím na název sloupce můžete slovíčka v tabulce řadit vzestupně nebo sestupně podle zvoleného sloupce")
        ToolTiped.SetToolTip(ButtonSmazat, "Smazat označené slovíčko")
        ToolTiped.SetToolTip(ButtonHledej, "Hledání slovíčka z aktualní lekce")
        ToolTiped.SetToolTip(ButtonNovaLekce, "Vytvoření nové lekce")
        ToolTiped.SetToolTip(ButtonPrejmenuj, "Přejmenování vybrané lekce")
        ToolTiped.SetToolTip(ButtonSmazLekci, "Smazání vybrané lekce")
        ToolTiped.SetToolTip(ButtonNovLek, "Organizace slovíček")
        ToolTiped.SetToolTip(ButtonPridej, "Přidání nového slovíčka do tabulky (musí být zadáno slovíčko i jeho překlad)")
        ToolTiped.SetToolTip(ButtonVse, "Označení všech slovíček do režimu zkoušení")
        ToolTiped.SetToolTip(CheckBoxCesKom, "Vypnutí zadávání komentáře českého slovíčka")
        ToolTiped.SetToolTip(CheckBoxVypnoutKomen, "Vypnutí zadávání komentáře cizího slovíčka")
        ToolTiped.SetToolTip(TextAng, "Zadání slovíčka cizího jazyka")
        ToolTiped.SetToolTip(TextCes, "Zadání českého překladu slovíčka")
        ToolTiped.SetToolTip(TextAngKom, "Komentář k cizímu slovíčku (např. výslovnost, význam slovíčka, ...)")
        ToolTiped.SetToolTip(TextCesKom, "Komentář k českému slovíčku")
        ToolTiped.SetToolTip(ButtonHelp, "Nápověda")
        ToolTiped.SetToolTip(ButtonKonec, "Konec")
        ToolTiped.SetToolTip(ButtonMenu, "Návrat na hlavní menu")
        ' All the tips are switched on or off together by zobrazovatNapovedu.
        ToolTiped.Active = zobrazovatNapovedu
    End Sub

    ''' <summary>
    ''' Marks the selected lesson and its words as deleted by setting smazat = 1 in both tables,
    ''' asking first if the lesson has words. It then reloads both tables and rebuilds the combo on
    ''' the all-words entry.
    ''' </summary>
    Private Sub ButtonSmazLekci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSmazLekci.Click
        Dim lekce As String
        Dim SQL As String

        Dim SelectOLE As OleDbCommand
        ' Starts at vbYes, so a lesson with no words is deleted without asking;
        ' only a non-empty lesson shows the Yes/No question.
        Dim zvoleno As Integer = vbYes
        Dim i As Integer
        lekce = CStr(ComboBoxLekce.SelectedItem)
        ' The all-words entry has nothing to delete, and lessons numbered 499 or lower are
        ' refused.
        If lekce.Substring(0, 3) = "Zob" Then
            Exit Sub
        ElseIf CDbl(lekce.Substring(0, 3)) <= 499 Then
            MsgBox("Lekce od RENNELOR nemůžete smazat", MsgBoxStyle.Information, "www.rennelor.cz")
            Exit Sub
        End If
        If ComboBoxLekce.SelectedIndex <> 0 Then
            ' Mono's DataGrid stops following clicks once the table it shows is cleared and filled while bound.
            dv = DataGrid.DataSource
            DataGrid.DataSource = Nothing
            DataSetSlovicka.Clear()
            ' Loads only this lesson's undeleted words; their count decides whether to ask.
            SQL = "SELECT  * from slovicka where smazat='0' and cislekce = '" & lekce.Substring(0, 3) & "'"
            SelectOLE = New OleDbCommand(SQL, Connection)
            AdapterSlovicka.SelectCommand = SelectOLE
            AdapterSlovicka.Fill(DataSetSlovicka)
            DataGrid.DataSource = dv

            If DataSetSlovicka.Tables("slovicka").Rows.Count <> 0 Then
                zvoleno = MsgBox("Lekce obsahuje slovíčka. Skutečně ji chcete smazat?", MsgBoxStyle.YesNo, "www.rennelor.cz")
            End If
            If zvoleno = vbYes Then
                DataGrid.DataSource = Nothing
                DataSetLekce.Clear() ' Clear all rows from the dataset.
                Dim SQL2 As String = "SELECT * from lekce where cislekce= '" & lekce.Substring(0, 3) & "'"
                Dim SelectOLE2 As New OleDbCommand(SQL2, Connection)
                AdapterLekce.SelectCommand = SelectOLE2
                AdapterLekce.Fill(DataSetLekce) ' Refill the dataset with the information from the table.
                ' Rows(0) is the single lesson row loaded for that number. The row stays in the
                ' table with smazat = 1, and ButtonNovaLekce still counts it when choosing a new
                ' number.
                DataSetLekce.Tables("lekce").Rows(0).Item("smazat") = 1
                AdapterLekce.Update(DataSetLekce) ' Update the database with any changes in the table.

                ' The words loaded above are only flagged, so unlike ButtonSmazat their rows stay
                ' in the table.
                For i = 0 To DataSetSlovicka.Tables("slovicka").Rows.Count - 1
                    DataSetSlovicka.Tables("slovicka").Rows(i).Item("smazat") = 1
                Next

                AdapterSlovicka.Update(DataSetSlovicka)
                DataSetSlovicka.AcceptChanges()
                DataSetSlovicka.Clear()
                DataSetLekce.Clear()

                SQL = "SELECT  * from slovicka where smazat='0'"
                SelectOLE = New OleDbCommand(SQL, Connection)
                AdapterSlovicka.SelectCommand = SelectOLE
                AdapterSlovicka.Fill(DataSetSlovicka)

                SQL2 = "SELECT * from lekce where smazat='0'"
                SelectOLE2 = New OleDbCommand(SQL2, Connection)
                AdapterLekce.SelectCommand = SelectOLE2
                AdapterLekce.Fill(DataSetLekce)

                ' The combo is rebuilt from the reloaded lessons and set back to index 0, the
                ' all-words entry.
                ComboBoxLekce.Items.Clear()
                NaplneniCombo() 'naplnění comba
                ComboBoxLekce.SelectedIndex = 0
            Else
                ' On No, the full undeleted word list is loaded into DataSetSlovicka, which still
                ' holds this lesson's words from the check above.
                Dim SelectSQL As New OleDbCommand("SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')", Connection)
                SelectSQL.CommandTimeout = 30
                AdapterSlovicka.SelectCommand = SelectSQL
                AdapterSlovicka.Fill(DataSetSlovicka)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lesson filter that hledej passes to DataView in mode 3.
    ''' </summary>
    Public Property hledejLekce() As String
        Get
            Return mHledejLekce
        End Get
        Set(ByVal value As String)
            mHledejLekce = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign word that hledej looks for in grid column 0.
    ''' </summary>
    Public Property hledejAng() As String
        Get
            Return mHledejAng
        End Get
        Set(ByVal value As String)
            mHledejAng = value
        End Set
    End Property

    ''' <summary>
    ''' Closes the connection if it is open, disposes the tooltip component and ends the
    ''' application.
    ''' </summary>
    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If

        ToolTiped.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Moves the current cell to column 0 of the row found by hledej.
    ''' </summary>
    Private Sub oznac()
        DataGrid.CurrentCell = New DataGridCell(ZkouseniPomalu.indexHledaneho, 0)
    End Sub

    ''' <summary>
    ''' Selects the found row only once after a search: the flag is cleared, so later activations do
    ''' not move the cell again.
    ''' </summary>
    Private Sub FormEditace_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If ZkouseniPomalu.indexUkazal = True Then
            oznac()
            ZkouseniPomalu.indexUkazal = False
            ButtonHledej.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Marks every shown word for testing by setting column 6 to True. It then applies a table
    ''' style by lesson kind, rebinds the grid and saves with Uloz.
    ''' </summary>
    Private Sub ButtonVse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVse.Click
        Dim serad As String
        Dim sorted_view As System.Data.DataView
        Dim pocet As Integer
        Dim i As Integer
        serad = CStr(ComboBoxLekce.SelectedItem)
        If ComboBoxLekce.SelectedIndex = 0 Then 'Zobrazit vše
            ' The loop bound comes from a new view with the same sort and filter as the grid, so
            ' its count matches the grid rows.
            sorted_view = DataView(getSort, "Zob", 1)
            pocet = sorted_view.Count
            For i = 0 To pocet - 1
                ' CurrentCell is moved to each row before that row's column 6 is written.
                If DataGrid.Item(i, 6) = False Then
                    DataGrid.CurrentCell = New DataGridCell(i, 1)
                    DataGrid.Item(i, 6) = True
                End If
            Next
            ' The all-words view gets ts2 and povolitPridavani(False).
            DataGrid.DataSource = DataView(getSort, "Zob", 1)
            povolitPridavani(False)
            DataGrid.TableStyles.Clear()
            DataGrid.TableStyles.Add(ts2)
        Else
            ' Lessons below 500 get ts2 and povolitPridavani(False), while lessons from 500 up get
            ' ts1 and povolitPridavani(True).
            If CDbl(serad.Substring(0, 3)) < 500 Then
                sorted_view = DataView(getSort, serad.Substring(0, 3), 2)
                pocet = sorted_view.Count
                For i = 0 To pocet - 1
                    If DataGrid.Item(i, 6) = False Then
                        DataGrid.CurrentCell = New DataGridCell(i, 1)
                        DataGrid.Item(i, 6) = True
                    End If
                Next
                DataGrid.TableStyles.Clear()
                DataGrid.TableStyles.Add(ts2)
                povolitPridavani(False)

            Else
                sorted_view = DataView(getSort, serad.Substring(0, 3), 2)
                pocet = sorted_view.Count
                For i = 0 To pocet - 1
                    If DataGrid.Item(i, 6) = False Then
                        DataGrid.CurrentCell = New DataGridCell(i, 1)
                        DataGrid.Item(i, 6) = True
                    End If
                Next
                DataGrid.TableStyles.Clear()
                DataGrid.TableStyles.Add(ts1)
                povolitPridavani(True)
            End If
            DataGrid.DataSource = DataView(getSort, serad.Substring(0, 3), 2)
        End If
        Uloz()
    End Sub

    ''' <summary>
    ''' For lessons from 500 up, checking the box hides and disables the foreign-comment box and its
    ''' label, and unchecking shows them again. The all-words entry and lessons below 500 leave them
    ''' as they are.
    ''' </summary>
    Private Sub CheckBoxVypnoutKomen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxVypnoutKomen.Click
        ''''''''''''''''zatrhávátko u komentáře cizího jazyka - jestliže jej NErozkliknu, komentář se zapíná (uživatel je může vyplňovat).
        'V opačném případě je možné komentáře vypnout
        Dim lekce As String
        lekce = ComboBoxLekce.SelectedItem.ToString
        If lekce.Substring(0, 3) = "Zob" Then
            Exit Sub
        ElseIf CDbl(lekce.Substring(0, 3)) < 500 Then
            Exit Sub
        End If

        If (CheckBoxVypnoutKomen.Checked) Then
            TextAngKom.Enabled = False
            TextAngKom.Visible = False
            LabelAngKom.Visible = False
        Else
            TextAngKom.Enabled = True
            TextAngKom.Visible = True
            LabelAngKom.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule as CheckBoxVypnoutKomen_Click to the Czech comment box and its label.
    ''' </summary>
    Private Sub CheckBoxCesKom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCesKom.Click
        Dim lekce As String
        lekce = ComboBoxLekce.SelectedItem.ToString
        If lekce.Substring(0, 3) = "Zob" Then
            Exit Sub
        ElseIf CDbl(lekce.Substring(0, 3)) < 500 Then
            Exit Sub
        End If
        If (CheckBoxCesKom.Checked) Then
            TextCesKom.Enabled = False
            TextCesKom.Visible = False
            LabelCesKom.Visible = False
        Else
            TextCesKom.Enabled = True
            TextCesKom.Visible = True
            LabelCesKom.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Image 0 is the normal state, 1 the hovered state and 2 the pressed state; StretchImage
    ''' scales each image to the control.
    ''' </summary>
    Private Sub ButtonSmazat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSmazat.MouseEnter
        ButtonSmazat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSmazat.Image = ImageListSmaz.Images(1)
    End Sub

    ''' <summary>
    ''' The control returns to image 0 when the pointer leaves.
    ''' </summary>
    Private Sub ButtonSmazat_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSmazat.MouseLeave
        ButtonSmazat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSmazat.Image = ImageListSmaz.Images(0)
    End Sub

    Private Sub ButtonSmazat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSmazat.MouseDown
        ButtonSmazat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonSmazat.Image = ImageListSmaz.Images(2)
    End Sub

    ''' <summary>
    ''' The search control uses the same three image states, taken from ImageListHledej.
    ''' </summary>
    Private Sub ButtonHledej_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHledej.MouseEnter
        ButtonHledej.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHledej.Image = ImageListHledej.Images(1)
    End Sub

    Private Sub ButtonHledej_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHledej.MouseLeave
        ButtonHledej.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHledej.Image = ImageListHledej.Images(0)
    End Sub

    Private Sub ButtonHledej_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHledej.MouseDown
        ButtonHledej.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHledej.Image = ImageListHledej.Images(2)
    End Sub

    ''' <summary>
    ''' Shows the hovered image from ImageListNova on the new-lesson control.
    ''' </summary>
    Private Sub ButtonNovaLekce_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNovaLekce.MouseEnter
        ButtonNovaLekce.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonNovaLekce.Image = ImageListNova.Images(1)
    End Sub

End Class
