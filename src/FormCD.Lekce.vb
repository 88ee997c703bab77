' Lets the user pick lessons from a grid and writes their recorded words into an HTML file. On
' load, fillDT builds the in-memory table dt with one row per lesson that has words recorded in
' both languages, counting all such words and those marked spatne=1. The grid shows dt through a
' sorted view where only the selection checkbox can change. getLekce turns the ticked rows into
' the lesson lists lekce and kapitolyProVypal, and getSlovicka loads one lesson's words into
' DSSlovicka. The print helpers share the Fs and Sw fields, so they must run as tiskHlavicka, then
' tiskObsahu any number of times, then tiskZapati.
Imports System.IO

Partial Public Class FormCD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Closing this form ends the whole application, not just this window.
    ''' </summary>
    Private Sub FormCD_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    Private Sub FormCD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string must be set before fillDT runs its queries.
        Connection.ConnectionString = ZkouseniPomalu.conStr
        pocNastav()
        ' The order matters: creatDT must create dt before fillDT adds rows to it.
        creatDT()
        fillDT()

        ' The grid is rebound from dt to a view over it. The lesson number column is a String, so
        ' the sort is textual, e.g. "10" comes before "2".
        Dim dw As DataView = New DataView(Me.dt)
        dw.Sort = "Číslo lekce asc"
        ' With deleting and adding rows turned off, the user can only change existing rows.
        dw.AllowDelete = False
        dw.AllowNew = False
        Me.DataGrid.DataSource = dw
        getDataGridStyl()

        toolTipCD()

    End Sub

    Private Sub pocNastav()
        ' Each trackbar step is half a second, e.g. value 3 gives 1.5 s.
        mezeraMeziSlovicky = TrackBarMeziSLovicky.Value * 0.5
        mezeraDvojiciSlovicek = TrackBarMeziDvojici.Value * 0.5
        LabelMeziSlovicky.Text = mezeraMeziSlovicky & " s"
        LabelMeziDvojici.Text = mezeraDvojiciSlovicek & " s"
        RadioPostupne.Checked = True
        RadioVse.Checked = True
        RadioAC.Checked = True
    End Sub

    'Vytvoreni tabulky a vyplneni name lekce a nauceno ano/ne
    Sub creatDT()
        dt = New System.Data.DataTable("tisk") 'Vytvori novou tabulku
        Dim column As DataColumn 'do ktere se pridaji sloupce
        ' getLekce reads these columns by index (0 number, 2 total, 3 problem words, 4 selected),
        ' so their order must stay. The counts are stored as String and are compared to 0 through
        ' late-bound conversion.
        column = dt.Columns.Add("Číslo lekce", System.Type.GetType("System.String"))
        column = dt.Columns.Add("Název lekce", System.Type.GetType("System.String"))
        column = dt.Columns.Add("Celkový počet nahranych", System.Type.GetType("System.String"))
        column = dt.Columns.Add("Počet sloviček nahranych (neumim)", System.Type.GetType("System.String"))
        column = dt.Columns.Add("Výbrat", System.Type.GetType("System.Boolean"))
        ' At this point column holds only the last added column, so only Výbrat rejects nulls and
        ' defaults to False; new rows start unticked.
        column.AllowDBNull = False
        column.DefaultValue = False
    End Sub

    Sub fillDT()
        DSLekce = New DataSetLekce
        DSSlovicka = New DataSetSlovicka
        DSSlovickaVypal = New DataSetSlovicka

        Dim pocetLekci As Integer
        'naplneni lekci
        Dim SQL As String = "SELECT  * from slovicka where smazat='0' and nahranoang='Nahráno' and nahranoces='Nahráno'"
        Dim command As New OleDb.OleDbCommand(SQL, Connection)
        AdapterSlovicka.SelectCommand = command
        AdapterSlovicka.Fill(DSSlovickaVypal)

        ' Naplni vsechny lekce
        AdapterLekce.Fill(DSLekce)
        Try
            ' One row is built per lesson, but it is added only if the lesson has at least one
            ' word recorded in both languages.
            pocetLekci = DSLekce.Tables("lekce").Rows.Count
            For i = 0 To pocetLekci - 1
                Dim rows As DataRow = dt.NewRow
                SQL = "SELECT  * from slovicka where smazat='0' and nahranoang='Nahráno' and nahranoces='Nahráno' and cislekce=?"
                command = New OleDb.OleDbCommand(SQL, Connection)
                ' OleDb binds ? placeholders by position, so the order of parameters matters, not
                ' their names.
                command.Parameters.AddWithValue("cislekce", DSLekce.Tables("lekce").Rows(i)("cislekce").ToString())
                AdapterSlovicka.SelectCommand = command
                AdapterSlovicka.Fill(DSSlovicka)

                rows("Číslo lekce") = DSLekce.Tables("lekce").Rows(i)("cislekce")
                rows("Název lekce") = DSLekce.Tables("lekce").Rows(i)("nazevlekce")
                rows("Celkový počet nahranych") = DSSlovicka.Tables("slovicka").Rows.Count
                Dim pocetNahranych As Integer = DSSlovicka.Tables("slovicka").Rows.Count


                ' The filter sees only the current lesson's words because DSSlovicka is cleared at
                ' the end of every pass; e.g. 12 words with 4 marked spatne=1 give the counts 12
                ' and 4.
                Dim defView As DataView = DSSlovicka.Tables("slovicka").DefaultView
                defView.RowFilter = "spatne=1"
                rows("Počet sloviček nahranych (neumim)") = defView.Count

                ' Lessons with no recorded words are skipped, so column 2 in dt is never 0.
                If pocetNahranych = 0 Then
                Else : dt.Rows.Add(rows)
                End If

                ' Without clearing, Fill would append the next lesson's words and the counts would
                ' add up across lessons.
                DSSlovicka.Clear()
            Next
        Catch ex As Exception
            ' An error stops the loop; lessons already added stay in dt.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' Load replaces this binding with the sorted view.
        DataGrid.DataSource = dt
    End Sub

    Private Sub getDataGridStyl()
        With tsVse
            ' The style applies only to a source whose table name matches dt's ("tisk").
            .MappingName = dt.TableName
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.MediumSlateBlue
            .HeaderBackColor = Color.FromArgb(218, 180, 171)
            .HeaderForeColor = Color.Black
            .AlternatingBackColor = Color.LightGray
            .SelectionBackColor = Color.FromArgb(5, 15, 10)
            .RowHeaderWidth = 10
        End With

        Dim poc As New DataGridTextBoxColumn
        poc.MappingName = "Číslo lekce"
        poc.HeaderText = "Číslo lekce"
        poc.Width = 90
        ' Only the checkbox column is left editable.
        poc.ReadOnly = True
        poc.Alignment = HorizontalAlignment.Center
        Me.tsVse.GridColumnStyles.Add(poc)

        Dim nev As New DataGridTextBoxColumn
        nev.MappingName = "Název lekce"
        nev.HeaderText = "Název lekce"
        nev.Width = 215
        nev.ReadOnly = True
        Me.tsVse.GridColumnStyles.Add(nev)

        Dim nahr As New DataGridTextBoxColumn
        nahr.MappingName = "Celkový počet nahranych"
        nahr.HeaderText = "Počet slovíček"
        nahr.Width = 90
        nahr.ReadOnly = True
        nahr.Alignment = HorizontalAlignment.Center
        Me.tsVse.GridColumnStyles.Add(nahr)

        'pocet zaskrtnutych
        Dim nen As New DataGridTextBoxColumn
        nen.MappingName = "Počet sloviček nahranych (neumim)"
        nen.HeaderText = "Počet problémových"
        nen.Width = 125
        nen.ReadOnly = True
        nen.Alignment = HorizontalAlignment.Center
        Me.tsVse.GridColumnStyles.Add(nen)

        Dim checked As New DataGridBoolColumn
        checked.MappingName = "Výbrat"
        checked.HeaderText = "Vybrat"
        checked.Width = 55
        ' No null state with True/False values gives a two-state checkbox, matching the column's
        ' non-null default.
        checked.AllowNull = False
        checked.TrueValue = True
        checked.FalseValue = False
        Me.tsVse.GridColumnStyles.Add(checked)

        Me.DataGrid.TableStyles.Add(tsVse)

    End Sub

    ''' <summary>
    ''' Returns no value; its result is the refilled lekce and kapitolyProVypal, both in dt's row
    ''' order rather than the grid's sorted order.
    ''' </summary>
    Private Function getLekce()
        ' lekce is a 1-based Collection and the loop bound is fixed at the start, so removing item
        ' 1 Count times empties it.
        For i = 1 To lekce.Count
            lekce.Remove(1)
        Next
        Dim o As Integer
        For o = 0 To dt.Rows.Count - 1
            ' A ticked lesson is taken when it has problem words (RadioVybrane) or any words
            ' otherwise; e.g. a ticked row with 5 words and 0 problem ones is taken only when
            ' RadioVybrane is unchecked.
            If RadioVybrane.Checked Then
                If dt.Rows(o)(4) = True And dt.Rows(o)(3) <> 0 Then
                    lekce.Add(dt.Rows(o)(0))
                End If
            Else
                If dt.Rows(o)(4) = True And dt.Rows(o)(2) <> 0 Then
                    lekce.Add(dt.Rows(o)(0))
                End If
            End If
        Next
        '-----------------------------------------------------------------------
        For i = 1 To kapitolyProVypal.Count
            ' kapitolyProVypal is emptied from index 0 and refilled with the same lessons as
            ' strings.
            kapitolyProVypal.RemoveAt(0)
        Next

        Dim m As Integer

        For m = 0 To dt.Rows.Count - 1
            If RadioVybrane.Checked Then
                If dt.Rows(m)(4) = True And dt.Rows(m)(3) <> 0 Then
                    kapitolyProVypal.Add(dt.Rows(m)(0).ToString)
                End If
            Else
                If dt.Rows(m)(4) = True And dt.Rows(m)(2) <> 0 Then
                    kapitolyProVypal.Add(dt.Rows(m)(0).ToString)
                End If
            End If
        Next

    End Function

    Private Function getSlovicka(ByVal cisloLekce As String, ByVal znal As String)
        DSSlovicka.Clear()
        ' The old dataset is cleared and replaced, so after the call DSSlovicka holds only this
        ' lesson's words.
        DSSlovicka = New DataSetSlovicka()
        Try
            Dim SQL As String = "SELECT  * from slovicka where smazat='0' and nahranoang='Nahráno' and nahranoces='Nahráno' and cislekce=?"
            ' znal goes through CBool, so it must be "True", "False" or a number; a false value
            ' limits the query to words marked spatne=1.
            If Not CBool(znal) Then
                SQL = SQL & " and spatne=1"
            End If
            ' Ordering by id fixes the row order, which matters because tiskObsahu addresses rows
            ' by index.
            SQL = SQL & " order by id"
            Dim command As OleDb.OleDbCommand
            command = New OleDb.OleDbCommand(SQL, Connection)
            ' Appending "" turns Nothing into an empty string.
            command.Parameters.AddWithValue("cislekce", cisloLekce & "")
            AdapterSlovicka.SelectCommand = command
            AdapterSlovicka.Fill(DSSlovicka)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    Private Sub tiskHlavicka(ByVal nazevSouboru As String)
        ' tisklaHlavicka is not set here; when it is True nothing is written and the already open
        ' Sw is reused.
        If tisklaHlavicka = True Then  'kdyz bude true nechci tisknout pokazde hlavicku na novou stranku
        Else
            ' Folder and file name are joined as plain text, so adrKdeChceUloz must end with a
            ' path separator.
            Dim nazev As String = adrKdeChceUloz & nazevSouboru
            If File.Exists(nazev) Then
                ' Deleting first is needed because CreateNew fails when the file already exists.
                File.Delete(nazev)
            End If
            Fs = New FileStream(nazev, FileMode.CreateNew, FileAccess.Write)
            ' Encoding.Unicode writes UTF-16 with a byte order mark.
            Sw = New StreamWriter(Fs, System.Text.Encoding.Unicode)
            Sw.WriteLine("<html>")
            Sw.WriteLine("<head>")
            Sw.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
            Sw.WriteLine("</head>")
            Sw.WriteLine("<BODY>")
        End If
    End Sub

    Private Sub tiskObsahu(ByVal ds As DataSet, ByVal rada As Microsoft.VisualBasic.Collection, ByVal nazevLekce As String)
        ' The heading comes from the nazevlekceTisk field, which must be set before this call.
        Sw.WriteLine("<h4>" & Me.nazevlekceTisk & "</h4>")
        Sw.WriteLine("<table width=100% cellpadding=5 border=0>")
        Dim i As Integer
        ' rada is a 1-based Collection of 1-based row numbers giving the print order; e.g. rada =
        ' 3,1,2 prints row index 2 first. It needs at least as many items as ds has rows.
        For i = 0 To ds.Tables("slovicka").Rows.Count - 1
            ' Each checked option writes one table row; AC, Test and 121 put ang left and ces
            ' right, CA swaps them.
            If RadioAC.Checked Then
                Sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ang") & "</p></li></dt>")
                Sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ces") & "</p></li></dt></tr>")
            End If
            If RadioCA.Checked Then
                Sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ces") & "</p></li></dt>")
                Sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ang") & "</p></li></dt></tr>")
            End If
            If RadioTest.Checked Then
                Sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ang") & "</p></li></dt>")
                Sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ces") & "</p></li></dt></tr>")
            End If
            If Radio121.Checked Then
                Sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ang") & "</p></li></dt>")
                Sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & ds.Tables("slovicka").Rows(rada(i + 1) - 1)("ces") & "</p></li></dt></tr>")
            End If
        Next
        Sw.WriteLine("</table>")
    End Sub

    Private Sub tiskZapati()
        Try
            ' Afterwards Sw and Fs are closed, so another file needs tiskHlavicka with
            ' tisklaHlavicka False.
            Sw.WriteLine("</BODY> </HTML>")
            ' The writer is flushed and closed before the stream so buffered text reaches the
            ' file. An error (a full disk) is shown, and the stream is closed all the same.
            Sw.Flush()
            Sw.Close()
            Fs.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Fs.Close()
        End Try
    End Sub



End Class
