' Lets the user browse and edit the words of the slovicka table in a DataGrid, one lesson at a
' time or all together, and add words to or rename lessons from lekce. Load fills both data sets
' over one OLE DB connection, lists the lessons in ComboBoxLekce and builds the two grid styles.
' Each later lesson choice picks a style, binds a filtered, sorted view and saves pending edits
' through Uloz. Lessons numbered 500 and above get editable text columns and the inputs for adding
' words, while lower ones show their text read-only and cannot be renamed. ButtonPridej clears and
' refills the shared DataSetSlovicka several times, so it binds the grid anew once its reloads are
' done. Option Strict Off lets the lesson prefix strings be compared with numbers and lets an
' index be held in a String.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices


Partial Public Class FormEditace
    Inherits System.Windows.Forms.Form

#Region "Deklarace proměnných"
#End Region

    ''' <summary>
    ''' Closing this form ends the whole application, not just the form, so any other open forms
    ''' close with it.
    ''' </summary>
    Private Sub FormEditace_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed
        Application.Exit()
    End Sub
    Private Sub FormEditace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string comes from ZkouseniPomalu and must be set before Open below.
        Connection.ConnectionString = ZkouseniPomalu.conStr
        toolTip()
        Dim SQL As String
        Try
            ' Only words not marked deleted (smazat '0') are loaded, with every lesson's words in
            ' one table; the views built later filter them in memory by lesson.
            Dim SQLSorPrikazSlovicka As New OleDbCommand("SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')", Connection)
            SQL = "SELECT cislekce, id, nazevlekce, smazat, datum FROM lekce where smazat='0' ORDER BY lekce.cislekce ASC "
            Dim SQLSorPrikazLekce As New OleDbCommand(SQL, Connection)
            SQLSorPrikazSlovicka.CommandTimeout = 30
            SQLSorPrikazLekce.CommandTimeout = 30
            ' Opened once here and left open; an adapter given an open connection leaves it open,
            ' so later commands built on Connection find it open.
            Connection.Open()
            AdapterSlovicka.SelectCommand = SQLSorPrikazSlovicka
            AdapterSlovicka.Fill(DataSetSlovicka)
            AdapterLekce.SelectCommand = SQLSorPrikazLekce
            AdapterLekce.Fill(DataSetLekce)
            ' The combo is filled after the lesson fill, because its entries come from those rows.
            NaplneniCombo()
            GetCustomDataTableStyle()
            ' The read-only style ts2 is shown until a lesson selection swaps styles.
            DataGrid.TableStyles.Add(ts2)
            Try
                ' Checking a sort option runs its change handler before any lesson is chosen; an
                ' OLE DB error from it is reported here without ending the load.
                RadioRadAng.Checked = True
            Catch OleDbExceptionex As OleDbException
                MsgBox(OleDbExceptionex.Message, MsgBoxStyle.Information)
            End Try
        Catch ex As OleDbException
            ' A database that cannot be read is reported. Other errors stay unshown: the sort
            ' order's handler, run above before any lesson is selected, fails on the empty choice.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Catch ex As Exception
        Finally
        End Try
        ' Stays disabled until a lesson selection enables it, so with an empty combo it remains
        ' off.
        ButtonPrejmenuj.Enabled = False
        ' Setting the index fires SelectedIndexChanged, which binds the grid and enables
        ' ButtonPrejmenuj again. It therefore has to come after the fills and table styles above.
        ' A load that failed before the combo was filled leaves it empty, with nothing to select.
        If ComboBoxLekce.Items.Count <> 0 Then ComboBoxLekce.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Combo entry 0 is the show-all item and entry i from 1 on is lekce row i - 1, shown as
    ''' "cislekce - nazevlekce"; the selection handler and ButtonPrejmenuj depend on this layout and
    ''' take the first three characters as the lesson number.
    ''' </summary>
    Private Sub NaplneniCombo()
        Dim i As Integer
        DataGrid.Refresh()
        ComboBoxLekce.Items.Add("Zobraz všechno")
        ' pocetLekci is kept for ButtonPrejmenuj, which rebuilds the list with the same count.
        pocetLekci = DataSetLekce.Tables("lekce").Rows.Count()
        For i = 0 To pocetLekci - 1
            ComboBoxLekce.Items.Add(DataSetLekce.Tables("lekce").Rows(i).Item("cislekce") & " - " & DataSetLekce.Tables("lekce").Rows(i).Item("nazevlekce"))
            ' Here nazvyLekci receives only the lesson number.
            nazvyLekci.Add(DataSetLekce.Tables("lekce").Rows(i).Item("cislekce"))
        Next
    End Sub


    ''' <summary>
    ''' Maps the checked sort option to a slovicka column name. The checks run in order, so a later
    ''' checked button overrides an earlier one, and with none checked the result is Nothing. The
    ''' function is untyped, so callers receive an Object holding the string.
    ''' </summary>
    Function getSort()
        DataGrid.Refresh()
        If RadioRadAng.Checked() = True Then
            getSort = "ang"
        End If
        If RadioRadCes.Checked() = True Then
            getSort = "ces"
        End If
        If RadioRadAngK.Checked() = True Then
            getSort = "angkomentar"
        End If
        If RadioRadCesK.Checked() = True Then
            getSort = "ceskomentar"
        End If
        Return getSort
    End Function


    ''' <summary>
    ''' Runs on every change of the lesson choice, including the ones set from code in Load and
    ''' ButtonPrejmenuj.
    ''' </summary>
    Private Sub ComboBoxLekce_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ComboBoxLekce.SelectedIndexChanged
        Dim pomocny As String
        ' The item converts to a String under Option Strict Off. Example: "501 - ..." gives the
        ' lesson number "501" from its first three characters.
        pomocny = ComboBoxLekce.SelectedItem
        ButtonPrejmenuj.Enabled = True
        LabelDatum.Text = ""
        ' Entry 0 shows every loaded word read-only, with the add inputs hidden.
        If ComboBoxLekce.SelectedIndex = 0 Then
            DataGrid.DataSource = DataView(getSort(), "Zob", 1)
            povolitPridavani(False)
            ' Styles are cleared before adding because ts1 and ts2 share the mapping name
            ' slovicka, and the grid's style collection refuses a second style with a name it
            ' already holds.
            DataGrid.TableStyles.Clear()
            DataGrid.TableStyles.Add(ts2)
        Else
            ' The prefix is converted to a number for this comparison, and a non-numeric prefix
            ' throws. Example: "120" is below 500, so the lesson gets ts2 and no add inputs, while
            ' "501" goes to the editable branch.
            If pomocny.Substring(0, 3) < 500 Then
                DataGrid.TableStyles.Clear()
                DataGrid.TableStyles.Add(ts2)
                povolitPridavani(False)
                Dim pohledLekce As DataView
                pohledLekce = Me.DataSetLekce.Tables.Item("Lekce").DefaultView()
                ' The lesson number is quoted as a string literal, and the filter stays on the
                ' lesson table's DefaultView after the handler returns. Item(0) below expects at
                ' least one matching row.
                pohledLekce.RowFilter = "cislekce = '" & pomocny.Substring(0, 3) & "'"
                Dim hodnota As DataRowView

                hodnota = pohledLekce.Item(0)
                LabelDatum.Text = hodnota.Item("datum")

            Else
                DataGrid.TableStyles.Clear()
                DataGrid.TableStyles.Add(ts1)
                ' Shows the add inputs, still honouring the two comment check boxes.
                povolitPridavani(True)
                Dim pohledLekce As DataView
                pohledLekce = Me.DataSetLekce.Tables.Item("Lekce").DefaultView()
                pohledLekce.RowFilter = "cislekce = '" & pomocny.Substring(0, 3) & "'"
                Dim hodnota As DataRowView
                hodnota = pohledLekce.Item(0)

                LabelDatum.Text = hodnota.Item("datum")


            End If
            ' Both lesson branches bind the same lesson view and differ only in style and add
            ' inputs.
            DataGrid.DataSource = DataView(getSort(), pomocny.Substring(0, 3), 2)
        End If
        ' Saves every pending change in DataSetSlovicka, so edits made under the previous lesson
        ' are written as soon as another is chosen.
        Uloz()
        ' dv keeps the bound view, and its Count is the number of rows passing the filter.
        dv = DataGrid.DataSource()
        LabelPocet.Text = dv.Count
    End Sub

    Function overeniDualismu(ByRef MyDSSlovicka As DataSet) As Boolean

    End Function
    ''' <summary>
    ''' Shows or hides the inputs for adding a word. When showing, a checked CheckBoxCesKom hides
    ''' the Czech comment field and a checked CheckBoxVypnoutKomen hides the foreign-language one.
    ''' </summary>
    Private Sub povolitPridavani(ByRef povolit As Boolean)
        If povolit = True Then
            TextCes.Visible = True
            TextAng.Visible = True
            TextCesKom.Visible = True
            TextAngKom.Visible = True
            ButtonPridej.Visible = True
            LabelAng.Visible = True
            LabelAngKom.Visible = True
            LabelCes.Visible = True
            LabelCesKom.Visible = True
            CheckBoxCesKom.Visible = True
            CheckBoxVypnoutKomen.Visible = True
            If CheckBoxCesKom.Checked = True Then
                LabelCesKom.Visible = False
                TextCesKom.Visible = False
            End If
            If CheckBoxVypnoutKomen.Checked = True Then
                LabelAngKom.Visible = False
                TextAngKom.Visible = False
            End If
        Else
            TextCes.Visible = False
            TextAng.Visible = False
            TextCesKom.Visible = False
            TextAngKom.Visible = False
            ButtonPridej.Visible = False
            LabelAng.Visible = False
            LabelAngKom.Visible = False
            LabelCes.Visible = False
            LabelAng.Visible = False
            LabelCesKom.Visible = False
            CheckBoxCesKom.Visible = False
            CheckBoxVypnoutKomen.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Walks every row of slovicka. A modified row whose nahranoang holds the status literal tested
    ''' below gets ang, ces and both comments set back to their Original values, while edits to
    ''' other columns stay. The rows remain Modified, so the following Update writes the old text
    ''' back. One message is shown however many rows were reset.
    ''' </summary>
    Private Sub overeniEditace(ByRef MyDSSlovicka As DataSet)
        Dim pomocIF As Boolean = False
        Dim i As Integer
        For i = 0 To MyDSSlovicka.Tables("slovicka").Rows.Count - 1 Step 1
            If MyDSSlovicka.Tables("slovicka").Rows(i).RowState() = DataRowState.Modified Then
                If MyDSSlovicka.Tables("slovicka").Rows(i).Item("nahranoang") = "Nahrává se" Then
                    MyDSSlovicka.Tables("slovicka").Rows(i).Item("ang") = MyDSSlovicka.Tables("slovicka").Rows(i).Item("ang", DataRowVersion.Original).ToString
                    MyDSSlovicka.Tables("slovicka").Rows(i).Item("ces") = MyDSSlovicka.Tables("slovicka").Rows(i).Item("ces", DataRowVersion.Original).ToString
                    MyDSSlovicka.Tables("slovicka").Rows(i).Item("angkomentar") = MyDSSlovicka.Tables("slovicka").Rows(i).Item("angkomentar", DataRowVersion.Original).ToString
                    MyDSSlovicka.Tables("slovicka").Rows(i).Item("ceskomentar") = MyDSSlovicka.Tables("slovicka").Rows(i).Item("ceskomentar", DataRowVersion.Original).ToString
                    pomocIF = True
                End If
            End If
        Next
        If pomocIF = True Then
            MsgBox("Nemůžete editovat slovíčka,která jste si obědnal na ozvučeni.Jejich hodnoty budou nastaveny zpět na vychozí hodnoty", MsgBoxStyle.Critical, "www.rennelor.cz")
        End If
    End Sub


    ''' <summary>
    ''' Writes every pending change of DataSetSlovicka through AdapterSlovicka after overeniEditace
    ''' has undone text edits on the locked rows. A failed update is only reported:
    ''' DataAdapter.Update stops at the failing row, and rows not written keep their pending state
    ''' for the next call.
    ''' </summary>
    Private Sub Uloz()
        ' A value the code writes into the grid (ButtonVse) stays proposed under Mono until its row
        ' is left; ending the edits first lets it count as a change.
        For Each radek As DataRow In DataSetSlovicka.Tables("slovicka").Rows
            radek.EndEdit()
        Next
        overeniEditace(DataSetSlovicka)
        Try
            AdapterSlovicka.Update(DataSetSlovicka)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the two grid styles and is called once, from Load, before ts2 is first shown. ts1 lets
    ''' the word texts and comments be edited and ts2 makes them read-only. In both styles the two
    ''' recording-status columns are read-only and the zkouset check box stays editable.
    ''' </summary>
    Public Sub GetCustomDataTableStyle()
        With ts1
            .MappingName = "slovicka"
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.MediumSlateBlue
            .HeaderBackColor = Color.MediumSlateBlue
            .HeaderForeColor = Color.Black
            .AlternatingBackColor = Color.LightGray
            .SelectionBackColor = Color.FromArgb(5, 15, 10)
            .RowHeaderWidth = 10
        End With


        Dim col1 As DataGridTextBoxColumn
        col1 = New DataGridTextBoxColumn()
        col1.MappingName = "ang"
        col1.HeaderText = "Cizí jazyk"
        col1.Width = 182
        ts1.GridColumnStyles.Add(col1)
        Dim col2 As DataGridTextBoxColumn
        col2 = New DataGridTextBoxColumn()
        col2.MappingName = "ces"
        col2.HeaderText = "Česky"
        col2.Width = 182
        ts1.GridColumnStyles.Add(col2)
        Dim col3 As DataGridTextBoxColumn
        col3 = New DataGridTextBoxColumn()
        col3.MappingName = "angkomentar"
        col3.HeaderText = "Komentář/CJ/"
        col3.Width = 92
        ts1.GridColumnStyles.Add(col3)
        Dim col4 As DataGridTextBoxColumn
        col4 = New DataGridTextBoxColumn()
        col4.MappingName = "ceskomentar"
        col4.HeaderText = "Komentář/Č/"
        col4.Width = 92
        ts1.GridColumnStyles.Add(col4)
        Dim col5 As DataGridTextBoxColumn
        col5 = New DataGridTextBoxColumn()
        col5.MappingName = "nahranoang"
        col5.HeaderText = "Ozvučeno/CJ/"
        col5.Width = 100
        col5.ReadOnly = True
        ts1.GridColumnStyles.Add(col5)
        Dim col6 As DataGridTextBoxColumn
        col6 = New DataGridTextBoxColumn()
        col6.MappingName = "nahranoces"
        col6.HeaderText = "Ozvučeno/Č/"
        col6.Width = 100
        col6.ReadOnly = True
        ts1.GridColumnStyles.Add(col6)
        Dim col7 As DataGridBoolColumn
        col7 = New DataGridBoolColumn()
        col7.MappingName = "zkouset"
        col7.HeaderText = "Zkoušet"
        col7.Width = 60
        ' With AllowNull False the check box has only two states, True and False, and no empty
        ' state.
        col7.TrueValue = True
        col7.FalseValue = False
        col7.AllowNull = False
        ts1.GridColumnStyles.Add(col7)

        ' ts2 differs from ts1 only by its header colour and its read-only text columns.
        With ts2
            .MappingName = "slovicka"
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.MediumSlateBlue
            .HeaderBackColor = Color.FromArgb(218, 180, 171)
            .HeaderForeColor = Color.Black
            .AlternatingBackColor = Color.LightGray
            .SelectionBackColor = Color.FromArgb(5, 15, 10)
            .RowHeaderWidth = 10
        End With

        Dim vcol1 As DataGridTextBoxColumn
        vcol1 = New DataGridTextBoxColumn()
        vcol1.MappingName = "ang"
        vcol1.HeaderText = "Cizí jazyk"
        vcol1.Width = 182
        vcol1.ReadOnly = True
        vcol1.Format = "c"
        ts2.GridColumnStyles.Add(vcol1)

        Dim vcol2 As DataGridTextBoxColumn
        vcol2 = New DataGridTextBoxColumn()
        vcol2.MappingName = "ces"
        vcol2.HeaderText = "Česky"
        vcol2.Width = 182
        vcol2.ReadOnly = True
        ts2.GridColumnStyles.Add(vcol2)
        Dim vcol3 As DataGridTextBoxColumn
        vcol3 = New DataGridTextBoxColumn()
        vcol3.MappingName = "angkomentar"
        vcol3.HeaderText = "Komentář/CJ/"
        vcol3.Width = 92
        vcol3.ReadOnly = True
        ts2.GridColumnStyles.Add(vcol3)
        Dim vcol4 As DataGridTextBoxColumn
        vcol4 = New DataGridTextBoxColumn()
        vcol4.MappingName = "ceskomentar"
        vcol4.HeaderText = "Komentář/Č/"
        vcol4.Width = 92
        vcol4.ReadOnly = True
        ts2.GridColumnStyles.Add(vcol4)
        Dim vcol5 As DataGridTextBoxColumn
        vcol5 = New DataGridTextBoxColumn()
        vcol5.MappingName = "nahranoang"
        vcol5.HeaderText = "Ozvučeno/CJ/"
        vcol5.Width = 100
        vcol5.ReadOnly = True
        vcol5.ReadOnly = True
        ts2.GridColumnStyles.Add(vcol5)
        Dim vcol6 As DataGridTextBoxColumn
        vcol6 = New DataGridTextBoxColumn()
        vcol6.MappingName = "nahranoces"
        vcol6.HeaderText = "Ozvučeno/Č/"
        vcol6.Width = 100
        vcol6.ReadOnly = True
        vcol6.ReadOnly = True
        ts2.GridColumnStyles.Add(vcol6)
        Dim vcol7 As DataGridBoolColumn
        vcol7 = New DataGridBoolColumn()
        vcol7.MappingName = "zkouset"
        vcol7.HeaderText = "Zkoušet"
        vcol7.Width = 60
        vcol7.TrueValue = True
        vcol7.FalseValue = False
        vcol7.AllowNull = False
        ts2.GridColumnStyles.Add(vcol7)
    End Sub
    ''' <summary>
    ''' Builds a view over the slovicka table for the grid, with coRadit choosing the filter. 1
    ''' shows all loaded rows and 2 shows lesson cisloLekce without deleted words. 3 uses the lesson
    ''' held in hledejLekce and ignores cisloLekce, and 4 takes cisloLekce as a whole filter
    ''' expression, always sorted by ang. Any other value returns a view with no table. radit must
    ''' name a slovicka column.
    ''' </summary>
    Function DataView(ByVal radit As String, ByVal cisloLekce As String, ByVal coRadit As Integer) As DataView
        Dim pohled As New DataView

        Select Case coRadit
            Case 1
                With pohled
                    .Table = Me.DataSetSlovicka.slovicka

                    ' The grid may edit rows but not add or delete them; new words come through
                    ' ButtonPridej.
                    .AllowDelete = False
                    .AllowEdit = True
                    .AllowNew = False
                    .Sort = (radit + " ASC")
                End With
            Case 2
                With pohled
                    .Table = Me.DataSetSlovicka.slovicka

                    .AllowDelete = False
                    .AllowEdit = True
                    .AllowNew = False
                    ' Example: radit "ang" and cisloLekce "501" keep that lesson's non-deleted
                    ' words ordered by ang, ascending.
                    .RowFilter = ("cislekce = " + cisloLekce & "and smazat=0")
                    .Sort = (radit + " ASC")
                End With

            Case 3
                With pohled
                    .AllowNew = False
                    .AllowEdit = True
                    .AllowDelete = False
                    .Table = Me.DataSetSlovicka.slovicka
                    .Sort = (radit + " ASC")
                    .RowFilter = ("cislekce = " + hledejLekce)
                End With
            ' Unlike the other cases, this one leaves AllowEdit at its default.
            Case 4
                With pohled
                    .AllowDelete = False
                    .AllowNew = False
                    .Table = Me.DataSetSlovicka.slovicka
                    .Sort = ("ang ASC")
                    .RowFilter = cisloLekce
                End With
        End Select
        Return pohled
    End Function


    ''' <summary>
    ''' Adds a word to the selected lesson after three checks: both texts are present, neither is
    ''' over 250 characters, and the lesson has no word with the same pair, deleted words included.
    ''' After this handler DataSetSlovicka again holds every non-deleted word, as after Load.
    ''' </summary>
    Private Sub ButtonPridej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPridej.Click
        If TextAng.TextLength = 0 Or TextCes.TextLength = 0 Then
            MsgBox("Musíte zadat slovíčko v cizím jazyce i jeho český překlad", MsgBoxStyle.Information, "www.rennelor.cz")
            TextAng.Focus()
            Exit Sub
        End If
        If TextAng.TextLength > 250 Or TextCes.TextLength > 250 Then
            MsgBox("Není možné zadav více jak 250 znaků pro cizí jazyk nebo český překlad", MsgBoxStyle.Information, "www.rennelor.cz")
            TextAng.Focus()
            Exit Sub
        End If

        ' Pending edits are saved first, because the Clear below would discard them.
        Uloz()
        Dim SQL As String
        Dim pomocny As String = ComboBoxLekce.SelectedItem
        ' Mono's DataGrid stops following clicks once the table it shows is cleared and filled while bound.
        DataGrid.DataSource = Nothing
        DataSetSlovicka.Clear()
        ' smazat is not filtered here, so deleted words count both for the duplicate check and for
        ' the numbering below. OLE DB matches ? by position, so the parameter name is ignored.
        SQL = "SELECT  * from slovicka where cislekce=?"
        Dim SQLmojeSlovickaPrikaz As OleDbCommand
        SQLmojeSlovickaPrikaz = New OleDbCommand(SQL, Connection)
        SQLmojeSlovickaPrikaz.Parameters.AddWithValue("cislekce", pomocny.Substring(0, 3))
        AdapterSlovicka.SelectCommand = SQLmojeSlovickaPrikaz
        AdapterSlovicka.Fill(DataSetSlovicka)


        Dim pomocPromenna As Integer
        If overeniZdaSlovickoUzExistuje(DataSetSlovicka, TextAng.Text, TextCes.Text) = True Then
            DataSetSlovicka.Clear()
            SQL = "SELECT  * from slovicka where smazat='0'"
            SQLmojeSlovickaPrikaz = New OleDbCommand(SQL, Connection)
            AdapterSlovicka.SelectCommand = SQLmojeSlovickaPrikaz
            AdapterSlovicka.Fill(DataSetSlovicka)
            ' The lesson is shown sorted by id rather than by the chosen sort option.
            DataGrid.DataSource = DataView("id", pomocny.Substring(0, 3), 2)
            MsgBox("Slovíčko už v této lekci existuje nebo existovalo. Zadejte ho do jiné lekce nebo jinak např. s mezerou na konci.", MsgBoxStyle.Critical, "www.rennelor.cz")
        Else
            Dim noveSlovicko As DataRow
            noveSlovicko = DataSetSlovicka.Tables("slovicka").NewRow
            noveSlovicko("cislekce") = pomocny.Substring(0, 3)
            noveSlovicko("ang") = TextAng.Text
            noveSlovicko("ces") = TextCes.Text
            noveSlovicko("angkomentar") = TextAngKom.Text
            noveSlovicko("ceskomentar") = TextCesKom.Text
            ' + binds tighter than &, so the count is incremented before the lesson number is
            ' prefixed. Example: lesson "501" with 12 rows loaded gives 13 and poradi "50113";
            ' zvukang gets the same value and zvukces gets "50113c".
            noveSlovicko("poradi") = pomocny.Substring(0, 3) & DataSetSlovicka.Tables("slovicka").Rows.Count() + 1
            noveSlovicko("spatne") = 0
            noveSlovicko("kolikratspatne") = 0
            noveSlovicko("frekvenceopakovani") = 0
            noveSlovicko("smazat") = 0
            noveSlovicko("zvukang") = pomocny.Substring(0, 3) & DataSetSlovicka.Tables("slovicka").Rows.Count() + 1
            noveSlovicko("zvukces") = pomocny.Substring(0, 3) & DataSetSlovicka.Tables("slovicka").Rows.Count() + 1 & "c"
            noveSlovicko("nahranoang") = "Nenahráno"
            noveSlovicko("nahranoces") = "Nenahráno"
            noveSlovicko("zkouset") = True
            DataSetSlovicka.Tables("slovicka").Rows.Add(noveSlovicko)
            ' Inserts the new row through the adapter, and the Clear calls that follow drop the
            ' local copy.
            AdapterSlovicka.Update(DataSetSlovicka)
            DataSetSlovicka.AcceptChanges()
            DataSetSlovicka.Clear()
            SQL = "SELECT  * from slovicka where smazat='0' and cislekce=?"
            SQLmojeSlovickaPrikaz = New OleDbCommand(SQL, Connection)
            SQLmojeSlovickaPrikaz.Parameters.AddWithValue("cislekce", pomocny.Substring(0, 3))
            AdapterSlovicka.SelectCommand = SQLmojeSlovickaPrikaz
            AdapterSlovicka.Fill(DataSetSlovicka)
            ' Counts the lesson's non-deleted words to find the last position, which in the
            ' id-ordered view below holds the row with the largest id.
            pomocPromenna = DataSetSlovicka.Tables("slovicka").Rows.Count - 1
            DataSetSlovicka.Clear()
            SQL = "SELECT  * from slovicka where smazat='0'"
            SQLmojeSlovickaPrikaz = New OleDbCommand(SQL, Connection)
            AdapterSlovicka.SelectCommand = SQLmojeSlovickaPrikaz
            AdapterSlovicka.Fill(DataSetSlovicka)
            DataGrid.DataSource = DataView("id", pomocny.Substring(0, 3), 2)
            ' Moves the grid's cursor to that last position.
            DataGrid.CurrentRowIndex = pomocPromenna
        End If


        dv = DataGrid.DataSource()
        LabelPocet.Text = dv.Count
        ' Runs after either outcome, so the inputs are emptied after a rejected duplicate too.
        nastaveniPridej()

    End Sub
    ''' <summary>
    ''' Returns True when any row of the given set has exactly these ang and ces values. The loop
    ''' body runs only if Select returned a row: an empty array has upper bound -1, so the loop is
    ''' skipped and False results.
    ''' </summary>
    Function overeniZdaSlovickoUzExistuje(ByVal MyDSSlovicka As DataSet, ByVal anglicky As String, ByVal cesky As String) As Boolean
        Dim filtr As String
        ' Apostrophes are doubled, as a quoted literal in a filter asks, so the input cannot end
        ' it and a word typed with "'" is compared as it is stored. Example: O'Neil becomes O''Neil.
        filtr = "ang = '" & anglicky.Replace("'", "''") & "' and ces ='" & cesky.Replace("'", "''") & "'"
        Dim slovicka() As DataRow
        slovicka = MyDSSlovicka.Tables("slovicka").Select(filtr)
        Dim pomocFor As Integer
        For pomocFor = 0 To slovicka.GetUpperBound(0)
            Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Empties the four add fields and puts the cursor in TextAng for the next word.
    ''' </summary>
    Private Sub nastaveniPridej()
        TextAng.Focus()
        TextAng.Text = ""
        TextCes.Text = ""
        TextAngKom.Text = ""
        TextCesKom.Text = ""
    End Sub
    ''' <summary>
    ''' Renames the selected lesson if its number is 500 or higher, writes the new name through
    ''' AdapterLekce and rebuilds the combo, then selects the same entry again.
    ''' </summary>
    Private Sub ButtonPrejmenuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrejmenuj.Click
        Dim pomocny As String
        ' The index is held as a String and converts back to a number in the comparisons and
        ' arithmetic below.
        pomocny = ComboBoxLekce.SelectedIndex
        Dim i As Integer
        Dim pomocPromenna2 As String
        Try
            ' The show-all entry fails the number conversion because "Zob" is not numeric, so it
            ' lands in the Catch and gets the same refusal as a lesson below 500. An empty
            ' selection ends there too.
            If CStr(ComboBoxLekce.SelectedItem).Substring(0, 3) < 500 Then
                MsgBox("Lekce od RENNELOR nejdou přejmenovat", MsgBoxStyle.Information, "www.rennelor.cz")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Lekce od RENNELOR nejdou přejmenovat", MsgBoxStyle.Information, "www.rennelor.cz")
            Exit Sub
        End Try

        ' Combo entry n maps to lekce row n - 1, since entry 0 is the show-all item; for example,
        ' entry 3 is row 2.
        If pomocny <> 0 Then
            pomocPromenna2 = DataSetLekce.Tables("lekce").Rows(pomocny - 1).Item("nazevlekce")
            Dim nove As String
            nove = InputBox("Zadejne nový název lekce", "www.rennelor.cz", pomocPromenna2)
            ' InputBox also returns an empty string on Cancel, so either way the name stays
            ' unchanged.
            If nove = "" Then
                Exit Sub
            End If
            Try
                DataSetLekce.Tables("lekce").Rows(pomocny - 1).Item("nazevlekce") = nove
                AdapterLekce.Update(DataSetLekce)
                ComboBoxLekce.Items.Clear()
                ' The upper bound is read once before the loop, so Remove(1) runs as many times as
                ' there were entries at the start.
                For i = 1 To nazvyLekci.Count()
                    nazvyLekci.Remove(1)
                Next
                ComboBoxLekce.Items.Add("Zobraz vše")
                For i = 0 To pocetLekci - 1
                    ComboBoxLekce.Items.Add(DataSetLekce.Tables("lekce").Rows(i).Item("cislekce") & " - " & DataSetLekce.Tables("lekce").Rows(i).Item("nazevlekce"))
                    ' Here the list receives the full combo text, not only the lesson number as in
                    ' NaplneniCombo.
                    nazvyLekci.Add(DataSetLekce.Tables("lekce").Rows(i).Item("cislekce") & " - " & DataSetLekce.Tables("lekce").Rows(i).Item("nazevlekce"))
                Next
                ' Reselecting the index reruns ComboBoxLekce_SelectedIndexChanged, which rebinds
                ' the grid, shows the lesson date and saves pending edits.
                ComboBoxLekce.SelectedIndex() = pomocny
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        End If
    End Sub

End Class
