' Lets the user pick vocabulary lessons in a grid and export their words to files. Load fills the
' lesson and word datasets through one shared OleDb connection. creatDT and fillDT then build the
' summary table dt, with one row per lesson that has testable words, its word and problem counts,
' and a tick column, and a sorted view of it is bound to the grid. The print button collects the
' ticked lessons, asks whether to shuffle (nahodne) and runs the routine for each checked output
' mode. The connection stays open from Load until the form is closed or left.
Imports System.Runtime.CompilerServices
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports licence

Partial Public Class FormTisk
    Inherits System.Windows.Forms.Form

#Region "FORM"

    ''' <summary>
    ''' Closing this form ends the whole application, which is why the menu button hides the form
    ''' instead of closing it.
    ''' </summary>
    Private Sub FormTisk_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    Private Sub FormTisk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Connection.ConnectionString = ZkouseniPomalu.conStr
        Try
            Dim cmd As OleDb.OleDbCommand = _
      New OleDb.OleDbCommand( _
      "SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')", Connection)

            Dim cmd1 As OleDb.OleDbCommand = _
      New OleDb.OleDbCommand( _
      "SELECT cislekce, id, nazevlekce, smazat FROM lekce where smazat='0'", Connection)


            cmd.CommandTimeout = 30
            cmd1.CommandTimeout = 30

            ' Opened once here and left open, so the adapters here, in fillDT and in the output
            ' routines reuse it rather than opening and closing it for each Fill; the menu, exit
            ' and Closed handlers close it.
            Connection.Open()

            AdapterSlovicka.SelectCommand = cmd
            ' These first fills are replaced: fillDT creates new DSLekce and DSSlovicka instances
            ' and fills them again.
            AdapterSlovicka.Fill(DSSlovicka)

            AdapterLekce.SelectCommand = cmd1
            AdapterLekce.Fill(DSLekce)

        Catch ex As SystemException
            ' A load failure only shows its message, and Load carries on with the rest of its
            ' steps.
            MsgBox(ex.Message, MsgBoxStyle.Information, "www.rennelor.example")
        End Try

        ' Defaults are all words rather than only problem ones, comments included, and the plain
        ' word list as the output mode; checking RadioTiskA also enables the column switch through
        ' its CheckedChanged handler.
        RadioVse.Checked = True
        RadioAno.Checked = True
        RadioTiskA.Checked = True

        ' Order matters: dt must exist before fillDT adds rows to it and before getDataGridStyl
        ' maps the table style to its name.
        creatDT()
        fillDT()
        getDataGridStyl()

        Dim dvvse As DataView

        dvvse = dt.DefaultView

        ' Locks the table's default view against adding or deleting rows.
        dvvse.AllowDelete = False
        dvvse.AllowNew = False

        Dim dvs As New DataView(dt)
        ' The lesson number column is text. Lesson numbers have three digits ("001"), so this text
        ' order is their numeric order.
        dvs.Sort = "Číslo lekce asc"
        ' The grid gets its own view with the same locks, so it offers no new-row line and no
        ' deletion; with the first four columns read-only, only the tick column can change.
        dvs.AllowDelete = False
        dvs.AllowNew = False

        DataGrid.DataSource = dvs


        toolTipTisk()
        nastav()
    End Sub

#End Region

#Region "FORM INIT"

    ''' <summary>
    ''' Checks appPath\cd_tisk for 1.rtf to 8.rtf and shows radio button RTFn for each file found,
    ''' plus the group box if any file is found. The button names must stay RTF1 to RTF8, because
    ''' RTF_CheckedChanged takes the file number from the name.
    ''' </summary>
    Sub nastav()
        Dim Exists As Boolean = False


        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\1.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            RTF1.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\2.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            RTF2.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\3.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            RTF3.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\4.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            RTF4.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\5.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            ' Only the fifth to eighth options grow the box to 68; with only files 1 to 4 present,
            ' the box keeps its designer height.
            GroupBoxAudioCD.Height = 68
            RTF5.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\6.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            GroupBoxAudioCD.Height = 68
            RTF6.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\7.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            GroupBoxAudioCD.Height = 68
            RTF7.Visible = True
        End If

        Exists = File.Exists(ZkouseniPomalu.appPath & "\cd_tisk\8.rtf")
        If Exists = True Then
            GroupBoxAudioCD.Visible = True
            GroupBoxAudioCD.Height = 68
            RTF8.Visible = True
        End If

    End Sub

    Private Sub toolTipTisk()
        'Provede nastavení Tooltipů pro ovládací prvky formuláře
        ToolTipti.AutoPopDelay = 5000
        ToolTipti.InitialDelay = 1000
        ToolTipti.ReshowDelay = 500
        ToolTipti.ShowAlways = True
        ToolTipti.SetToolTip(DataGrid, "Zaškrtněte ve sloupci Tisknout lekce, které chcete tisknout")
        ToolTipti.SetToolTip(ButtonTisk, "Tisk do souboru (.rtf a .html)")
        ToolTipti.SetToolTip(RadioTiskA, "Seznam slovíček s překladem")
        ToolTipti.SetToolTip(ComboBoxPocet, "Počet sloupců seznamu (1 nebo 2)")
        ToolTipti.SetToolTip(RadioTiskK, "Kartičky: cizí slovíčko a překlad, přeložit podél středu")
        ToolTipti.SetToolTip(RadioButtonTest, "Test s řešením v souboru ...Reseni")
        ToolTipti.SetToolTip(RBRozhodit, "Rozházená slova cizí věty s řešením v souboru ...Reseni")
        ToolTipti.SetToolTip(CBZkPoc, "Počet sloupců testu (1 nebo 2)")
        ToolTipti.SetToolTip(TBPocet, "Počet slovíček v testu")
        ToolTipti.SetToolTip(ButtonHelp, "Nápověda")
        ToolTipti.SetToolTip(ButtonKonec, "Konec")
        ToolTipti.SetToolTip(ButtonMenu, "Návrat na hlavní menu")
        ' Tips only appear when the zobrazovatNapovedu flag is on; the texts are registered either
        ' way.
        ToolTipti.Active = zobrazovatNapovedu
    End Sub

    ''' <summary>
    ''' Builds the grid's summary table dt. Column names act as keys across this class, in the grid
    ''' style mappings, the sort string and reads by name, so renaming one means updating all of
    ''' them. The two counts are stored as strings, and getLekce compares them with 0 numerically.
    ''' </summary>
    Sub creatDT()
        dt = New DataTable("dt")
        Dim column As DataColumn

        column = dt.Columns.Add("Číslo lekce", Type.GetType("System.String"))
        column.ReadOnly = True
        column = dt.Columns.Add("Název lekce", Type.GetType("System.String"))
        column.ReadOnly = True
        column = dt.Columns.Add("Celkový počet slovíček", Type.GetType("System.String"))
        column.ReadOnly = True

        column = dt.Columns.Add("Počet neumim", Type.GetType("System.String"))
        column.ReadOnly = True

        ' Not nullable and defaulting to False, so every row's tick holds a real Boolean and the =
        ' True tests in getLekce, vybralLekci and the output routines never meet DBNull.
        column = dt.Columns.Add("Výbrat", Type.GetType("System.Boolean"))
        column.AllowDBNull = False
        column.DefaultValue = False

    End Sub

    ''' <summary>
    ''' For each non-deleted lesson, loads its testable words (zkouset = true) into DSSlovicka and
    ''' records the word count and the count with spatne = 1. The row is added to dt only if the
    ''' lesson has at least one such word. Example: 12 testable words, 3 of them with spatne = 1,
    ''' give a row with 12 and 3; a lesson with none gets no row and cannot be ticked.
    ''' </summary>
    Sub fillDT()

        ' Fresh datasets discard what Load filled, so the lesson table holds exactly one fill.
        DSLekce = New DataSetLekce
        DSSlovicka = New DataSetSlovicka

        AdapterLekce.Fill(DSLekce)

        For j As Integer = 0 To DSLekce.Tables("lekce").Rows.Count - 1
            Dim row As DataRow
            row = dt.NewRow

            Dim vyber As String = "SELECT  * from slovicka where smazat='0' and zkouset=true and cislekce=?"
            Dim cmd2 As OleDb.OleDbCommand = _
    New OleDb.OleDbCommand(vyber, Connection)
            ' The OleDb ? placeholder is matched by position, so the parameter name is only a
            ' label; the value is this lesson's number.
            cmd2.Parameters.AddWithValue("cislekce", DSLekce.Tables("lekce").Rows(j).Item("cislekce"))

            AdapterSlovicka.SelectCommand = cmd2
            AdapterSlovicka.Fill(DSSlovicka)

            row("Číslo lekce") = DSLekce.Tables("lekce").Rows(j).Item("cislekce")

            row("Název lekce") = DSLekce.Tables("lekce").Rows(j).Item("nazevlekce")

            row("Celkový počet slovíček") = DSSlovicka.Tables("slovicka").Rows.Count
            Dim k As Integer = DSSlovicka.Tables("slovicka").Rows.Count

            Dim dv As DataView = DSSlovicka.Tables("slovicka").DefaultView
            ' The problem count comes from a filtered view, so it counts spatne = 1 only among the
            ' testable rows just loaded. The filter stays on this table's default view, but the
            ' output routines read Rows directly, so it does not narrow them.
            dv.RowFilter = "spatne=1"

            row("Počet neumim") = dv.Count

            row("Výbrat") = False

            If k <> 0 Then
                dt.Rows.Add(row)
            End If
            ' Clearing after each lesson makes the next lesson's counts cover only its own rows;
            ' without it, earlier lessons' rows would stay and be counted again.
            DSSlovicka.Clear()
        Next j

    End Sub

    ''' <summary>
    ''' MappingName ties the table style to dt's name "dt". Each column style's MappingName must
    ''' match a dt column name exactly, or that column is not shown. The tick column is the only
    ''' editable one, and its TrueValue and FalseValue match the Boolean stored in dt.
    ''' </summary>
    Private Sub getDataGridStyl()

        Dim colNazevLekece As DataGridTextBoxColumn
        Dim colCisloLekce As DataGridTextBoxColumn
        Dim colVybrat As DataGridBoolColumn
        Dim colPocetSlovicek As DataGridTextBoxColumn
        Dim colPocetNeumim As DataGridTextBoxColumn


        'datagrid
        With tsVse
            'Specify which dataset to display.
            .MappingName = dt.TableName
            'Defaults to white.
            .BackColor = Color.White
            'Defaults to Windowtext.
            .ForeColor = Color.Black
            'Defaults to gray.
            .GridLineColor = Color.MediumSlateBlue
            'Defaults to control.
            .HeaderBackColor = Color.FromArgb(218, 180, 171)
            'Defaults to Controltext
            .HeaderForeColor = Color.Black

            'Defaults to Window.
            .AlternatingBackColor = Color.LightGray
            'Defaults to Highlight.
            .SelectionBackColor = Color.FromArgb(5, 15, 10)

            'Defaults to 35.
            .RowHeaderWidth = 10
        End With

        'číslo lekce

        colCisloLekce = New DataGridTextBoxColumn
        With colCisloLekce
            .MappingName = "Číslo lekce"
            .HeaderText = "Číslo lekce"
            .Width = 90
            .ReadOnly = True
        End With

        tsVse.GridColumnStyles.Add(colCisloLekce)

        'nazev lekce

        colNazevLekece = New DataGridTextBoxColumn
        With colNazevLekece
            .MappingName = "Název lekce"
            .HeaderText = "Název lekce"
            .Width = 215
            .ReadOnly = True
        End With

        tsVse.GridColumnStyles.Add(colNazevLekece)


        'počet slovíček v lekci

        colPocetSlovicek = New DataGridTextBoxColumn
        With colPocetSlovicek
            .MappingName = "Celkový počet slovíček"
            .HeaderText = "Počet slovíček"
            .Width = 90
            .ReadOnly = True
            .Alignment = HorizontalAlignment.Center
        End With

        tsVse.GridColumnStyles.Add(colPocetSlovicek)

        ' problémové slovíčka v lekci
        colPocetNeumim = New DataGridTextBoxColumn
        With colPocetNeumim
            .MappingName = "Počet neumim"
            .HeaderText = "Počet problémových"
            .Width = 125
            .ReadOnly = True
            .Alignment = HorizontalAlignment.Center
        End With

        tsVse.GridColumnStyles.Add(colPocetNeumim)

        ' Výbrat
        colVybrat = New DataGridBoolColumn
        With colVybrat
            .MappingName = "Výbrat"
            .HeaderText = "Tisknout"
            .Width = 55
            .AllowNull = False
            .TrueValue = True
            .FalseValue = False
        End With

        tsVse.GridColumnStyles.Add(colVybrat)

        'zobrazení datagridu
        DataGrid.TableStyles.Add(tsVse)
    End Sub

#End Region

#Region "BUTTONS"

    '--- Tiskni ---
    ' vraci kolekci s číslama lekcí, které se budou tisknout
    Private Function getLekce()

        ' Empties the shared lekce collection. The loop bound is read once, so the loop runs once
        ' per item, and removing index 1 each time removes them all, since Collection indexes
        ' start at 1.
        For i As Integer = 1 To lekce.Count
            lekce.Remove(1)
        Next i

        ' By position in creatDT, Item(4) is the tick, Item(3) the problem count and Item(2) the
        ' word count; reordering the columns there changes what these tests read.
        For i As Integer = 0 To dt.Rows.Count - 1

            ' With RadioNeznal checked, a ticked lesson counts only if it has problem words;
            ' otherwise it counts if it has any words. Example: a ticked lesson with 12 words and
            ' 0 problems is kept in the second case but not in the first.
            If RadioNeznal.Checked Then

                If (dt.Rows(i).Item(4) = True And dt.Rows(i).Item(3) <> 0) Then

                    lekce.Add(dt.Rows(i).Item(0))

                End If

            Else

                If (dt.Rows(i).Item(4) = True And dt.Rows(i).Item(2) <> 0) Then

                    lekce.Add(dt.Rows(i).Item(0))

                End If

            End If
        Next i
    End Function

    '---btnTisk---
    Private Sub ButtonTisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTisk.Click
        'pokud neni vybraná žadná lekce
        DataGrid.CurrentCell = New DataGridCell(0, 1)

        ' Moving the current cell first ends the edit of a just-clicked tick, so dt holds the
        ' latest ticks when getLekce reads them.
        getLekce()

        ' lekce holds only ticked lessons that pass getLekce's count test, so ticking only lessons
        ' without problem words while RadioNeznal is checked also stops here.
        If lekce.Count < 1 Then

            MsgBox("Nevybral jste žádnou lekci.", MsgBoxStyle.Information, "www.rennelor.example")
            Exit Sub

        End If

        'pokud nebude cselo jen číslo
        If Not IsNumeric(TBPocet.Text) Then

            ' The word-count box is checked before any mode runs, even for modes that may not read
            ' it.
            MsgBox("Nesouhlasí datový typ, vkládejte jen číslo", MsgBoxStyle.Information)
            TBPocet.BackColor = Color.Red
            Exit Sub

        Else

            TBPocet.BackColor = Color.White

        End If

        Dim vysledek As MsgBoxResult

        DataGrid.CurrentCell = New DataGridCell(0, 1)

        ' The answer is kept in nahodne, which the list and card routines read to decide whether
        ' to shuffle each lesson's words before writing them.
        vysledek = MsgBox("Přejete si slovíčka promíchat?", MsgBoxStyle.YesNo)

        If vysledek = MsgBoxResult.Yes Then

            nahodne = True

        Else
            nahodne = False
        End If

        ' The If blocks below are independent: the routine of each checked mode runs, and each
        ' asks for its own file.
        If vybralLekci() Then

            If RadioTiskA.Checked Then
                tiskSoubor()
            End If

            If RadioTiskK.Checked Then
                tiskKarticky()
            End If

            If RadioButtonTest.Checked Then
                tiskTest()
            End If

            If RBRozhodit.Checked Then
                tiskRozhodit()
            End If

        End If

    End Sub

    '---konec btn tisk---

    '---vrací false, pokud lekce nebyla vybraná v datagridu---
    Private Function vybralLekci() As Boolean

        ' Returns True at the first ticked row, and False when none is ticked or dt is empty;
        ' unlike getLekce, it ignores the counts.
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i)("Výbrat") = True Then
                vybralLekci = True
                Exit Function
            End If
        Next i
        vybralLekci = False
    End Function

    'kontrola datového typu
    Private Sub TBPocet_Validating(ByVal sender As Object, _
 ByVal e As System.ComponentModel.CancelEventArgs) Handles TBPocet.Validating

        ' e.Cancel is never set, so focus can still leave the box with bad text; the red
        ' background marks it, and ButtonTisk refuses to print until the text is numeric.
        If Not IsNumeric(TBPocet.Text) Then

            MsgBox("Nesouhlasí datový typ, vkládejte jen číslo", MsgBoxStyle.Information)
            TBPocet.BackColor = Color.Red

        Else

            TBPocet.BackColor = Color.White

        End If
    End Sub

    'tlačítka Menu, Nápověda, Konec
    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        Dim menuForm As New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        ' Closed only if open, since Load may have failed before opening it.
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If

        menuForm.Show()
        ' Hiding rather than closing avoids FormClosed, whose handler ends the application.
        Me.Hide()
        Me.Finalize()
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim varCisloHelp As Integer = 50
        ' Builds winhlp32's arguments: the -i switch, the value 50 and the help file path in
        ' quotes, so a path with spaces stays one argument. Example: appPath C:\App gives  -i  50
        ' "C:\App\euroword.hlp".
        Dim varStrHelp As String = " -i  " & varCisloHelp & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
        Process.Start("winhlp32.exe", varStrHelp)
    End Sub

    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        ' Closes the connection and disposes the tooltip component before ending the application.
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If

        ToolTipti.Dispose()
        Application.Exit()
    End Sub

    Private Sub FormTisk_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Runs on every close path, so the connection is released even when the window is closed
        ' from its title bar.
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If
    End Sub

    'obrázky tlačítek: 0 klid, 1 najetí myší, 2 stisk
    Private Sub ButtonTisk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTisk.MouseEnter
        ' Each handler sets SizeMode together with the image, so every frame is stretched to the
        ' control's size.
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListSpust.Images(1)
    End Sub

    Private Sub ButtonTisk_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTisk.MouseDown
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListSpust.Images(2)
    End Sub

    Private Sub ButtonTisk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTisk.MouseLeave
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListSpust.Images(0)
    End Sub

    Private Sub ButtonMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonMenu.Image = ImageListMenu.Images(1)
    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonMenu.Image = ImageListMenu.Images(2)
    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave
        ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonMenu.Image = ImageListMenu.Images(0)
    End Sub

    Private Sub ButtonHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseEnter
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = ImageListHelp.Images(1)
    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHelp.MouseDown
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = ImageListHelp.Images(2)
    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseLeave
        ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonHelp.Image = ImageListHelp.Images(0)
    End Sub

    Private Sub ButtonKonec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = ImageListKonec.Images(1)
    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = ImageListKonec.Images(2)
    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = ImageListKonec.Images(0)
    End Sub

    ''' <summary>
    ''' Switches the word list between one and two columns (pocetSloupcu 1 → 2 → 1) and shows image
    ''' 0 or 2 for one or two columns; the hover images are 1 and 3.
    ''' </summary>
    Private Sub ComboBoxPocet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPocet.Click
        ' The image handlers expect pocetSloupcu to be 1 or 2; a click toggles between those two
        ' and turns any other value into 1.
        If pocetSloupcu = 1 Then
            pocetSloupcu = 2
        Else
            pocetSloupcu = 1
        End If
        ComboBoxPocet.SizeMode = PictureBoxSizeMode.StretchImage
        ComboBoxPocet.Image = ImageListRepeatS.Images((pocetSloupcu - 1) * 2)
    End Sub

    Private Sub ComboBoxPocet_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPocet.MouseEnter
        ComboBoxPocet.SizeMode = PictureBoxSizeMode.StretchImage
        ComboBoxPocet.Image = ImageListRepeatS.Images((pocetSloupcu - 1) * 2 + 1)
    End Sub

    Private Sub ComboBoxPocet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPocet.MouseLeave
        ComboBoxPocet.SizeMode = PictureBoxSizeMode.StretchImage
        ComboBoxPocet.Image = ImageListRepeatS.Images((pocetSloupcu - 1) * 2)
    End Sub

    ''' <summary>
    ''' Same switch for the test layout (pocetSloupcuTestu 1 → 2 → 1), with ImageListOpakovat.
    ''' </summary>
    Private Sub CBZkPoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBZkPoc.Click
        ' As with the list switch, any value other than 1 becomes 1 on the next click.
        If pocetSloupcuTestu = 1 Then
            pocetSloupcuTestu = 2
        Else
            pocetSloupcuTestu = 1
        End If
        CBZkPoc.SizeMode = PictureBoxSizeMode.StretchImage
        CBZkPoc.Image = ImageListOpakovat.Images((pocetSloupcuTestu - 1) * 2)
    End Sub

    Private Sub CBZkPoc_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBZkPoc.MouseEnter
        CBZkPoc.SizeMode = PictureBoxSizeMode.StretchImage
        CBZkPoc.Image = ImageListOpakovat.Images((pocetSloupcuTestu - 1) * 2 + 1)
    End Sub

    Private Sub CBZkPoc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBZkPoc.MouseLeave
        CBZkPoc.SizeMode = PictureBoxSizeMode.StretchImage
        CBZkPoc.Image = ImageListOpakovat.Images((pocetSloupcuTestu - 1) * 2)
    End Sub

    'volby, které čte jen zvolený druh tisku
    Private Sub RadioTiskA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioTiskA.CheckedChanged
        ' The column switch only affects the word list, so it is enabled only in that mode.
        ComboBoxPocet.Enabled = RadioTiskA.Checked
    End Sub

    ''' <summary>
    ''' Handles changes of both the test and the scrambled-sentence buttons: the test options are
    ''' usable only for the test, and the comment choice only when neither of these modes is
    ''' checked.
    ''' </summary>
    Private Sub RadioButtonTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTest.CheckedChanged, RBRozhodit.CheckedChanged
        GBTest.Enabled = RadioButtonTest.Checked
        GroupBox2.Enabled = RadioButtonTest.Checked
        GroupBoxKomen.Enabled = Not (RadioButtonTest.Checked Or RBRozhodit.Checked)
    End Sub

    'hotové listy k audio CD: appPath\cd_tisk\N.rtf se uloží do zvoleného souboru
    Private Sub RTF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTF1.CheckedChanged, RTF2.CheckedChanged, RTF3.CheckedChanged, RTF4.CheckedChanged, RTF5.CheckedChanged, RTF6.CheckedChanged, RTF7.CheckedChanged, RTF8.CheckedChanged
        ' sender is one of RTF1 to RTF8. CheckedChanged fires for both the button losing the check
        ' and the one gaining it, and only the newly checked one acts.
        Dim volba As RadioButton = sender
        If volba.Checked Then
            SaveFileDialog.Filter = "Text files (*.rtf)|*.rtf|All files (*.*)|*.*"
            If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ' Name.Substring(3) drops the RTF prefix: for RTF5 it gives 5, so
                    ' appPath\cd_tisk\5.rtf is copied over any existing file at the chosen path.
                    File.Copy(ZkouseniPomalu.appPath & "\cd_tisk\" & volba.Name.Substring(3) & ".rtf", SaveFileDialog.FileName, True)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Menu  - file"

#Region "File - print or save menu"

    ''' <summary>
    ''' Writes the word list of every ticked lesson as an HTML page into the chosen file, then
    ''' copies it beside itself with a .html extension. Lessons come from the ticks in dt directly,
    ''' not from getLekce's lekce. Each lesson's words are reloaded, shuffled if nahodne is set, and
    ''' laid out with one or two pairs per table row depending on pocetSloupcu.
    ''' </summary>
    Private Sub tiskSoubor()
        Dim fName As String
        fName = SaveFileDialog.FileName

        Dim cislalekci As New Collection

        SaveFileDialog.Filter = "Text files (*.rtf)|*.rtf|All files (*.*)|*.*"

        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Repaints the form where the dialog covered it before the export starts.
            Refresh()
            fName = SaveFileDialog.FileName

            'sestavení kolekce s vybranými lekcemi
            For i As Integer = 0 To dt.Rows.Count - 1

                If dt.Rows(i)("Výbrat") = True Then
                    cislalekci.Add(dt.Rows(i)("Číslo lekce"))
                End If
            Next

            Dim oInfoFile As StreamWriter = Nothing
            Try

                ' The old file is deleted first because FileMode.CreateNew throws if the file
                ' already exists.
                If File.Exists(fName) Then
                    File.Delete(fName)
                End If

                ' Encoding.Unicode writes UTF-16, and the meta line below names a unicode charset
                ' for the page.
                oInfoFile = New StreamWriter(New FileStream(fName, FileMode.CreateNew, FileAccess.Write), System.Text.Encoding.Unicode)

                'tisk nadpisu lekce
                oInfoFile.WriteLine("<html>")
                oInfoFile.WriteLine("<head>")
                oInfoFile.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                oInfoFile.WriteLine(" </head>")
                oInfoFile.WriteLine(" <BODY>")
                ' cislalekci is a 1-based Collection, so this 0-based loop reads item i + 1.
                For i As Integer = 0 To cislalekci.Count - 1
                    'nadpis lekce
                    Dim dv As DataView
                    dv = New DataView(DSLekce.Tables("lekce"))
                    ' Finds the title by matching the lesson number as text; dv(0) exists because
                    ' every number in dt came from this lesson table.
                    dv.RowFilter = "cislekce ='" & cislalekci(i + 1) & "'"

                    oInfoFile.WriteLine("<h4>" & dv(0).Item("nazevlekce") & "</h4>")
                    oInfoFile.WriteLine("<table width=100% cellpadding=5 border=0>")

                    ' RadioVse loads all testable words; otherwise the query takes words with
                    ' spatne = 1 whether or not they are testable. Clearing first leaves only this
                    ' lesson's rows in the shared dataset.
                    If RadioVse.Checked Then
                        Dim cmd2 As OleDb.OleDbCommand = _
                   New OleDb.OleDbCommand("SELECT  * from slovicka where smazat='0' and zkouset=true and cislekce=? order by id", Connection)
                        cmd2.Parameters.AddWithValue("cislekce", cislalekci(i + 1))

                        DSSlovicka.Clear()
                        AdapterSlovicka.SelectCommand = cmd2
                        AdapterSlovicka.Fill(DSSlovicka)


                    Else
                        Dim cmd2 As OleDb.OleDbCommand = _
                  New OleDb.OleDbCommand("SELECT  * from slovicka where smazat='0' and spatne=1 and cislekce=? order by id", Connection)
                        cmd2.Parameters.AddWithValue("cislekce", cislalekci(i + 1))

                        DSSlovicka.Clear()
                        AdapterSlovicka.SelectCommand = cmd2
                        AdapterSlovicka.Fill(DSSlovicka)

                    End If

                    If nahodne Then
                        zamichat(DSSlovicka)
                    End If


                    ' One pair per row: the word and its optional comment in the left half, the
                    ' translation in the right half.
                    If pocetSloupcu = 1 Then
                        For k As Integer = 0 To DSSlovicka.Tables("slovicka").Rows.Count - 1

                            oInfoFile.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ang") & "</p></li>")
                            If RadioAno.Checked Then
                                'FONT ITALIC pro komentáře
                                oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k).Item("angkomentar") & "</i></td>")
                            Else
                                oInfoFile.WriteLine("</td>")
                            End If

                            oInfoFile.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ces") & "</p>")
                            If RadioAno.Checked Then

                                'FONT ITALIC pro komentáře
                                oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ceskomentar") & "</i></td></tr>")
                            Else
                                oInfoFile.WriteLine("</td></tr>")
                            End If

                        Next k
                    Else
                        ' Two pairs per row, stepping k by 2. Example: 5 words give k = 0, 2, 4
                        ' and rows (0,1), (2,3), (4); the k + 1 test stops the last odd word from
                        ' reading past the end.
                        For k As Integer = 0 To DSSlovicka.Tables("slovicka").Rows.Count - 1 Step 2


                            oInfoFile.WriteLine("<tr> <td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ang") & "</p></li>")
                            If RadioAno.Checked Then
                                'FONT ITALIC pro komentáře
                                oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k).Item("angkomentar") & "</i></td>")
                            Else
                                oInfoFile.WriteLine("</td>")
                            End If

                            oInfoFile.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ces") & "</p>")
                            If RadioAno.Checked Then
                                'FONT ITALIC pro komentáře
                                oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ceskomentar") & "</i></td>")
                            Else
                                oInfoFile.WriteLine("</td>")
                            End If

                            If k < DSSlovicka.Tables("slovicka").Rows.Count - 1 Then
                                oInfoFile.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(k + 1).Item("ang") & "</p></li>")
                                If RadioAno.Checked Then
                                    'FONT ITALIC pro komentáře
                                    oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k + 1).Item("angkomentar") & "</i></td>")
                                Else
                                    oInfoFile.WriteLine("</td>")
                                End If

                                oInfoFile.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>" & DSSlovicka.Tables("slovicka").Rows(k + 1).Item("ces") & "</p>")
                                If RadioAno.Checked Then
                                    'FONT ITALIC pro komentáře
                                    oInfoFile.WriteLine("<i>" & DSSlovicka.Tables("slovicka").Rows(k + 1).Item("ceskomentar") & "</i></td></tr>")
                                Else
                                    oInfoFile.WriteLine("</td></tr> ")
                                End If
                            End If

                        Next k

                    End If

                    oInfoFile.WriteLine("</table>")

                Next i

                oInfoFile.WriteLine("</BODY> </HTML>")


                ' Flush and Close come before the copy, so the copy gets the complete file and the
                ' writer no longer holds it open.
                oInfoFile.Flush()
                oInfoFile.Close()

                Dim adresar As String
                Dim posledniTecka As Integer
                Dim jmeno As String

                ' adresar is the folder without its last separator (\ or /), and jmeno keeps that
                ' separator, so joining them rebuilds the path.
                adresar = fName.Substring(0, fName.LastIndexOfAny("\/"))
                posledniTecka = fName.LastIndexOf(".")
                ' Example: fName "C:\a\list.rtf" gives adresar "C:\a" and posledniTecka 9, so jmeno is
                ' Substring(4, 5) = "\list" and the copy goes to "C:\a\list.html".
                jmeno = fName.Substring(adresar.Length, posledniTecka - adresar.Length)

                ' Overwrites any earlier .html copy; both files hold the same HTML text.
                File.Copy(fName, adresar & jmeno & ".html", True)

            Catch ex As Exception
                ' Closes a writer left open by a failure so the file is released; a partly written
                ' file may remain on disk.
                If oInfoFile IsNot Nothing Then oInfoFile.Close()
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Cards: one table row per word, the foreign word (with its comment if RadioAno) on the left
    ''' and its translation on the right, to be cut out and folded along the middle.
    ''' </summary>
    Private Sub tiskKarticky()
        Dim fName As String
        Dim cislalekci As New Collection

        SaveFileDialog.Filter = "Text files (*.rtf)|*.rtf|All files (*.*)|*.*"

        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Refresh()
            fName = SaveFileDialog.FileName

            'sestavení kolekce s vybranými lekcemi
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Výbrat") = True Then
                    cislalekci.Add(dt.Rows(i)("Číslo lekce"))
                End If
            Next

            Dim oInfoFile As StreamWriter = Nothing
            Try
                If File.Exists(fName) Then
                    File.Delete(fName)
                End If

                oInfoFile = New StreamWriter(New FileStream(fName, FileMode.CreateNew, FileAccess.Write), System.Text.Encoding.Unicode)

                oInfoFile.WriteLine("<html>")
                oInfoFile.WriteLine("<head>")
                oInfoFile.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                oInfoFile.WriteLine(" </head>")
                oInfoFile.WriteLine(" <BODY>")
                ' Unlike tiskSoubor, this loop is 1-based and reads cislalekci(i) directly.
                For i As Integer = 1 To cislalekci.Count
                    'nadpis lekce
                    Dim dv As New DataView(DSLekce.Tables("lekce"))
                    dv.RowFilter = "cislekce ='" & cislalekci(i) & "'"
                    oInfoFile.WriteLine("<h4>" & dv(0).Item("nazevlekce") & "</h4>")
                    ' The visible border outlines each card, and each table row is one card.
                    oInfoFile.WriteLine("<table width=100% cellpadding=10 border=1>")

                    Dim sel As String
                    If RadioVse.Checked Then
                        sel = "SELECT  * from slovicka where smazat='0' and zkouset=true and cislekce=? order by id"
                    Else
                        sel = "SELECT  * from slovicka where smazat='0' and spatne=1 and cislekce=? order by id"
                    End If
                    Dim cmd2 As New OleDb.OleDbCommand(sel, Connection)
                    cmd2.Parameters.AddWithValue("cislekce", cislalekci(i))
                    DSSlovicka.Clear()
                    AdapterSlovicka.SelectCommand = cmd2
                    AdapterSlovicka.Fill(DSSlovicka)

                    If nahodne Then
                        zamichat(DSSlovicka)
                    End If

                    For Each radek As DataRow In DSSlovicka.Tables("slovicka").Rows
                        ' Taller cells (height 80) and 16 pt text give each card more room than
                        ' the 12 pt word list.
                        oInfoFile.WriteLine("<tr> <td width=50% height=80 align=center> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 16pt;'>" & radek("ang") & "</p>")
                        If RadioAno.Checked Then
                            oInfoFile.WriteLine("<i>" & radek("angkomentar") & "</i>")
                        End If
                        oInfoFile.WriteLine("</td> <td width=50% align=center> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 16pt;'>" & radek("ces") & "</p>")
                        If RadioAno.Checked Then
                            oInfoFile.WriteLine("<i>" & radek("ceskomentar") & "</i>")
                        End If
                        oInfoFile.WriteLine("</td></tr>")
                    Next

                    oInfoFile.WriteLine("</table>")
                Next i

                oInfoFile.WriteLine("</BODY> </HTML>")
                oInfoFile.Close()

                ' ChangeExtension gives the same .html path that tiskSoubor builds by hand, for
                ' example C:\a\list.rtf to C:\a\list.html, and overwrites any existing copy.
                File.Copy(fName, Path.ChangeExtension(fName, ".html"), True)

            Catch ex As Exception
                If oInfoFile IsNot Nothing Then oInfoFile.Close()
                MsgBox(ex.Message)
            End Try

        End If

    End Sub


#End Region


#End Region

#Region "Wait -zobrazení"

    ''' <summary>
    ''' Shows the progress form topmost and modally; ShowDialog blocks the calling thread until that
    ''' form is closed.
    ''' </summary>
    Private Sub ThreadZobraz()
        Dim wait As New FormStavZpracovani
        wait.TopMost = True
        wait.ShowDialog()
    End Sub

#End Region

End Class
