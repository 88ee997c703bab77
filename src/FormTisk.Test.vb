' Writes vocabulary sheets as pairs of HTML files, using words from table slovicka for the Číslo
' lekce values ticked in grid table dt. The first file gets one column as a prompt next to a
' dotted blank, and the second file, named with "Reseni", gets both columns. tiskTest pools the
' chosen values into one query and one table whose length TBPocet sets, with one or two pairs per
' row. tiskRozhodit writes a heading and table for each value, with the words of each ang entry
' scrambled by rozlozitVetu. Both fill DSSlovicka through AdapterSlovicka on Connection, reorder
' it with zamichat when nahodne is set, and finish by copying each file to an .html name.
Option Strict Off
Option Explicit On
Partial Public Class FormTisk
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designeru"

#End Region
	
    ''' <summary>
    ''' Writes the pooled sheet: gathers the ticked values, runs one parameterised query over all of
    ''' them, optionally shuffles, caps the count and writes the rows into both files at once.
    ''' Choosing Cancel in the dialog leaves without touching any file.
    ''' </summary>
    Private Sub tiskTest()
        Dim sel As String = ""
        Dim nazev As String = SaveFileDialog.FileName
        Dim pole As New Collection
        SaveFileDialog.Filter = "Text files (*.rtf)|*.rtf|All files (*.*)|*.*"
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            ' Repaints the form after the dialog closes, so it does not show a dialog-shaped hole
            ' during the file and database work that follows.
            Me.Refresh()
            nazev = SaveFileDialog.FileName
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' Option Strict Off lets the Object cell be compared with True directly, so a
                ' DBNull cell raises a conversion error here, before the Try.
                If dt.Rows(i).Item("Výbrat") = True Then
                    pole.Add(dt.Rows(i).Item("Číslo lekce"))
                End If
            Next i
            Dim sw As System.IO.StreamWriter = Nothing
            Dim sw2 As System.IO.StreamWriter = Nothing
            Try
                ' Deleting first is what lets the CreateNew mode on the next line succeed, because
                ' CreateNew throws when the file already exists.
                If System.IO.File.Exists(nazev) = True Then
                    System.IO.File.Delete(nazev)
                End If
                Dim fic As New System.IO.FileStream(nazev, IO.FileMode.CreateNew, IO.FileAccess.Write)
                ' Encoding.Unicode writes UTF-16 with a byte order mark. This matches the
                ' charset=unicode in the meta tag written below.
                sw = New System.IO.StreamWriter(fic, System.Text.Encoding.Unicode)

                ' The last four characters are dropped whatever they are. For "C:\t\test.rtf" this
                ' gives "C:\t\testReseni.rtf", which FileMode.Create below overwrites if it is
                ' already there.
                Dim nazev2 = nazev.Substring(0, nazev.Length - 4) & "Reseni.rtf"
                Dim fic2 As New System.IO.FileStream(nazev2, IO.FileMode.Create, IO.FileAccess.Write)
                sw2 = New System.IO.StreamWriter(fic2, System.Text.Encoding.Unicode)

                sw.WriteLine("<html>")
                sw.WriteLine("<head>")
                sw.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                sw.WriteLine(" </head>")
                sw.WriteLine(" <BODY>")
                sw2.WriteLine("<html>")
                sw2.WriteLine("<head>")
                sw2.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                sw2.WriteLine(" </head>")
                sw2.WriteLine(" <BODY>")
                'zahlavi
                sw.WriteLine("<h4> Test </h4>")
                sw.WriteLine("<table width=100% cellpadding=5 border=0>")
                sw2.WriteLine("<h4> Test </h4>")
                sw2.WriteLine("<table width=100% cellpadding=5 border=0>")

                Dim j As Integer
                ' RadioVse picks rows with zkouset=true. Otherwise it picks rows with spatne=1.
                ' Both keep only rows whose smazat is '0'.
                If RadioVse.Checked = True Then
                    sel = "SELECT  * from slovicka where smazat='0' and zkouset=true and ("
                Else
                    sel = "SELECT  * from slovicka where smazat='0' and spatne=1 and ("
                End If
                ' Builds one placeholder per ticked value and then trims the trailing "or ". With
                ' two values the text ends "and (cislekce=? or cislekce=? )".
                For j = 0 To pole.Count - 1
                    sel = sel & "cislekce=? or "
                Next
                sel = sel.Substring(0, sel.Length - 3)
                sel = sel & ")"
                Dim cmd As New System.Data.OleDb.OleDbCommand(sel, Connection)
                ' OleDb binds "?" placeholders by position, so the parameters must be added in the
                ' same order as the placeholders. Collection indexes start at 1, hence j + 1.
                For j = 0 To pole.Count - 1
                    cmd.Parameters.AddWithValue("?", Convert.ToString(pole(j + 1)))
                Next
                ' Clearing first stops rows from an earlier print from staying in the DataSet
                ' alongside the new ones.
                DSSlovicka.Clear()
                AdapterSlovicka.SelectCommand = cmd
                AdapterSlovicka.Fill(DSSlovicka)
                ' Reordering happens only when nahodne is set and, here, before the count is
                ' taken.
                If nahodne = True Then
                    zamichat(DSSlovicka)
                End If

                ' Caps the count at the number of rows fetched. With 10 rows, a TBPocet of 15
                ' gives 14 >= 10, so it becomes 10. A TBPocet of 10 gives 9 >= 10, so it stays.
                If CInt(TBPocet.Text) - 1 >= DSSlovicka.Tables("slovicka").Rows.Count Then
                    TBPocet.Text = DSSlovicka.Tables("slovicka").Rows.Count
                End If

                Dim kk As Integer
                ' The end value is read once when the loop starts. The two-pair branches below
                ' also advance kk themselves.
                For kk = 0 To CInt(TBPocet.Text) - 1

                    ' With RadioButtonAc checked, the ang column is the prompt and ces is the
                    ' answer. The Else branch swaps the two columns.
                    If RadioButtonAc.Checked = True Then
                        ' pocetSloupcuTestu = 1 gives one pair per table row at 50% widths. Any other value
                        ' gives two pairs per row at 25% widths.
                        If pocetSloupcuTestu = 1 Then
                            ' The first file gets the prompt and a dotted line to write on. The
                            ' second file gets the prompt and its answer in the same layout.
                            sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw.WriteLine("</dt>")
                            sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>.................................................................</p>")
                            sw.WriteLine("</dt></tr>")
                            sw2.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            sw2.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw2.WriteLine("</dt></tr>")
                        Else
                            sw.WriteLine("<tr> <td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw.WriteLine("</dt>")
                            sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>................................</p>")
                            sw.WriteLine("</dt>")
                            sw2.WriteLine("<tr> <td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            ' Guards the second pair of a row when the count is odd, so no word past
                            ' the count, which is capped at the row count above, is printed.
                            If kk < CInt(TBPocet.Text) - 1 Then
                                sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ang") & "</p></li>")
                                sw.WriteLine("</dt>")
                                sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>................................</p>")
                                sw.WriteLine("</dt>")
                                sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ang") & "</p></li>")
                                sw2.WriteLine("</dt>")
                                sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ces") & "</p></li>")
                                sw2.WriteLine("</dt>")
                            End If
                            ' This extra step plus the loop's own step uses two rows per table
                            ' row. With a count of 5, kk takes 0, 2 and 4, and at 4 the guard
                            ' above skips row 5.
                            kk = kk + 1
                        End If
                    Else
                        ' Mirrors the ang-prompt branch above with ces as the prompt and ang as
                        ' the answer, including the odd-count guard and the extra step.
                        If pocetSloupcuTestu = 1 Then
                            sw.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw.WriteLine("</dt>")
                            sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>.................................................................</p>")
                            sw.WriteLine("</dt></tr>")
                            sw2.WriteLine("<tr> <td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            sw2.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw2.WriteLine("</dt></tr>")
                        Else
                            sw.WriteLine("<tr> <td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw.WriteLine("</dt>")
                            sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>................................</p>")
                            sw.WriteLine("</dt>")
                            sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ces") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk).Item("ang") & "</p></li>")
                            sw2.WriteLine("</dt>")
                            If kk < CInt(TBPocet.Text) - 1 Then
                                sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ces") & "</p></li>")
                                sw.WriteLine("</dt>")
                                sw.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>................................</p>")

                                sw.WriteLine("</dt></tr>")
                                sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ces") & "</p></li>")
                                sw2.WriteLine("</dt>")
                                sw2.WriteLine("<td width=25% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(kk + 1).Item("ang") & "</p></li>")

                                sw2.WriteLine("</dt></tr>")
                            End If
                            kk = kk + 1

                        End If
                    End If
                Next
                ' Each file's table and document are closed only after every row is written. Each
                ' writer is flushed and closed before its stream, so nothing stays buffered.
                sw.WriteLine("</table>")
                sw.WriteLine("</BODY> </HTML>")
                sw.Flush()
                sw.Close()
                fic.Close()

                sw2.WriteLine("</table>")
                sw2.WriteLine("</BODY> </HTML>")
                sw2.Flush()
                sw2.Close()
                fic2.Close()


                ' LastIndexOfAny treats the string "\/" as a set of two separator characters, so
                ' paths using either separator are split at the last one.
                Dim adresar As String = nazev.Substring(0, nazev.LastIndexOfAny("\/"))
                Dim posledniTecka As Integer = nazev.LastIndexOf(".")
                ' jmeno keeps the leading separator (\ or /) because the substring starts at that
                ' separator. For "C:\t\test.rtf", adresar is "C:\t", posledniTecka is 9 and jmeno is "\test",
                ' so the copy goes to "C:\t\test.html" and overwrites any existing file.
                Dim jmeno As String = nazev.Substring(adresar.Length, posledniTecka - adresar.Length)
                System.IO.File.Copy(nazev, adresar & jmeno & ".html", True)
                ' The second file gets the same treatment: "C:\t\testReseni.rtf" is copied to
                ' "C:\t\testReseni.html", overwriting any file of that name.
                Dim cesta As String = nazev2.Substring(0, nazev2.LastIndexOfAny("\/"))
                Dim tecka As Integer = nazev2.LastIndexOf(".")
                Dim zacatekJm As String = nazev2.Substring(cesta.Length, tecka - cesta.Length)
                System.IO.File.Copy(nazev2, cesta & zacatekJm & ".html", True)

            Catch ex As Exception
                ' Closing the writers releases the files so they can be written again. Whatever
                ' was already written stays on disk, and the error text is shown in a message box.
                If sw IsNot Nothing Then sw.Close()
                If sw2 IsNot Nothing Then sw2.Close()
                MsgBox(ex.Message)
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes one heading and table per ticked value. The prompt cell shows ces in small type above
    ''' the ang words in scrambled order, and the second file shows both columns in plain order.
    ''' </summary>
    Private Sub tiskRozhodit()
        Dim sel As String = ""
        Dim nazev As String = SaveFileDialog.FileName
        Dim pole As New Collection
        SaveFileDialog.Filter = "Text files (*.rtf)|*.rtf|All files (*.*)|*.*"
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            Me.Refresh()
            nazev = SaveFileDialog.FileName
            Dim i As Integer

            ' Same gathering of ticked Číslo lekce values as in tiskTest, with the same Option
            ' Strict Off comparison.
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("Výbrat") = True Then
                    pole.Add(dt.Rows(i).Item("Číslo lekce"))
                End If
            Next i
            Dim sw As System.IO.StreamWriter = Nothing
            Dim sw2 As System.IO.StreamWriter = Nothing
            Try
                If System.IO.File.Exists(nazev) = True Then
                    System.IO.File.Delete(nazev)
                End If
                Dim fic As New System.IO.FileStream(nazev, IO.FileMode.CreateNew, IO.FileAccess.Write)
                sw = New System.IO.StreamWriter(fic, System.Text.Encoding.Unicode)

                ' Same "Reseni" naming as in tiskTest, dropping the last four characters of the
                ' chosen name.
                Dim nazev2 = nazev.Substring(0, nazev.Length - 4) & "Reseni.rtf"
                Dim fic2 As New System.IO.FileStream(nazev2, IO.FileMode.Create, IO.FileAccess.Write)
                sw2 = New System.IO.StreamWriter(fic2, System.Text.Encoding.Unicode)


                sw.WriteLine("<html>")
                sw.WriteLine("<head>")
                sw.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                sw.WriteLine(" </head>")
                sw.WriteLine(" <BODY>")
                sw2.WriteLine("<html>")
                sw2.WriteLine("<head>")
                sw2.WriteLine("<meta http-equiv=Content-Type content=text/html; charset=unicode>")
                sw2.WriteLine(" </head>")
                sw2.WriteLine(" <BODY>")
                'zahlavi

                Dim j As Integer
                For j = 0 To pole.Count - 1

                    ' The filter quotes the value as a string literal. dv.Item(0) takes the first
                    ' matching lekce row, and a value with no match raises an error that the Catch
                    ' below reports.
                    Dim dv As New DataView(DSLekce.Tables("lekce"))
                    dv.RowFilter = "cislekce ='" & pole(j + 1) & "'"
                    Dim dr As DataRowView = dv.Item(0)
                    ' Both files carry the nazevlekce heading, so the two sheets line up section
                    ' by section.
                    sw.WriteLine("<h4>" & dr("nazevlekce") & "</h4>")
                    sw.WriteLine("<table width=100% cellpadding=5 border=0>")
                    sw2.WriteLine("<h4>" & dr("nazevlekce") & "</h4>")
                    sw2.WriteLine("<table width=100% cellpadding=5 border=0>")

                    If RadioVse.Checked = True Then
                        ' order by id fixes the base order. It is changed afterwards only when
                        ' nahodne is set.
                        sel = "SELECT  * from slovicka where smazat='0' and zkouset=true and cislekce=? order by id"
                    Else
                        sel = "SELECT  * from slovicka where smazat='0' and spatne=1 and cislekce=? order by id"
                    End If
                    ' Only one placeholder is needed here, because each query covers a single
                    ' cislekce value.
                    Dim cmd As New System.Data.OleDb.OleDbCommand(sel, Connection)
                    cmd.Parameters.AddWithValue("?", Convert.ToString(pole(j + 1)))
                    ' Cleared on every pass, so each section holds only its own rows.
                    DSSlovicka.Clear()
                    AdapterSlovicka.SelectCommand = cmd
                    AdapterSlovicka.Fill(DSSlovicka)
                    If nahodne = True Then
                        zamichat(DSSlovicka)
                    End If
                    Dim k As Integer
                    ' Every fetched row is printed. TBPocet plays no part here.
                    For k = 0 To DSSlovicka.Tables("slovicka").Rows.Count - 1
                        'zápis do souboru
                        sw.WriteLine("<tr><td width=50% valign=top>  <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 8pt;'>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ces") & "</p>")
                        sw.WriteLine("<p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & rozlozitVetu(DSSlovicka.Tables("slovicka").Rows(k).Item("ang")) & "</p></li>")

                        sw.WriteLine("</dt>")
                        ' The &nbsp paragraph fills the line beside the hint, so the dotted line
                        ' sits level with the scrambled words.
                        sw.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>&nbsp</p>")
                        sw.WriteLine("<p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'>...................................................................</p>")
                        sw.WriteLine("</dt>")
                        ' The second file keeps the ang text unscrambled, paired with ces, so it
                        ' can serve to check the first.
                        sw2.WriteLine("<tr><td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ces") & "</p></li>")
                        sw2.WriteLine("</dt>")
                        sw2.WriteLine("<td width=50% valign=top> <p style='FONT-FAMILY: Times New Roman; FONT-SIZE: 12pt;'><li>" & DSSlovicka.Tables("slovicka").Rows(k).Item("ang") & "</p></li>")
                       
                        sw2.WriteLine("</dt></tr>")
                    Next
                    ' Each section's table is closed inside the loop, while the body and html end
                    ' tags are written once after the last section.
                    sw.WriteLine("</table>")
                    sw2.WriteLine("</table>")
                Next
                sw.WriteLine("</BODY> </HTML>")
                sw.Flush()
                ' Closing a StreamWriter also closes the FileStream it wraps, so fic and fic2 are
                ' released here.
                sw.Close()

                sw2.WriteLine("</BODY> </HTML>")
                sw2.Flush()
                sw2.Close()

                ' Same .html copying as in tiskTest, for both files.
                Dim adresar As String = nazev.Substring(0, nazev.LastIndexOfAny("\/"))
                Dim posledniTecka As Integer = nazev.LastIndexOf(".")
                Dim jmeno As String = nazev.Substring(adresar.Length, posledniTecka - adresar.Length)
                System.IO.File.Copy(nazev, adresar & jmeno & ".html", True)
                Dim cesta As String = nazev2.Substring(0, nazev2.LastIndexOfAny("\/"))
                Dim tecka As Integer = nazev2.LastIndexOf(".")
                Dim zacatekJm As String = nazev2.Substring(cesta.Length, tecka - cesta.Length)
                System.IO.File.Copy(nazev2, cesta & zacatekJm & ".html", True)

            Catch ex As Exception
                If sw IsNot Nothing Then sw.Close()
                If sw2 IsNot Nothing Then sw2.Close()
                MsgBox(ex.Message)
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Puts the rows of table "slovicka" into the random order that ZamichaniZaznamu gives.
    ''' </summary>
    Private Sub zamichat(ByVal ds As DataSet)
        ' Works on ds.Tables("slovicka"), the same table both print methods read after Fill.
        Dim tabulka As DataTable = ds.Tables("slovicka")
        ' The copy keeps the rows readable after Clear empties the live table, which keeps its
        ' columns.
        Dim puvodni As DataTable = tabulka.Copy()
        Dim poradi As New Collection
        ' The row count goes in, and poradi comes back filled with the order to use.
        ZkouseniPomalu.ZamichaniZaznamu(puvodni.Rows.Count, poradi)
        tabulka.Clear()
        For Each p As Integer In poradi
            ' Each p is read as a 1-based row number, hence p - 1. If the order is 3, 1, 2, the
            ' old third row comes first.
            tabulka.ImportRow(puvodni.Rows(p - 1))
        Next
    End Sub

    ''' <summary>
    ''' Returns the sentence with its words in random order, separated by " / ".
    ''' </summary>
    Private Function rozlozitVetu(ByVal veta As String) As String
        ' Splits on spaces and drops empty pieces, so "I  am here" with a double space gives three
        ' words, not four.
        Dim slova() As String = veta.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim poradi As New Collection
        ' Same ordering helper as zamichat, with the word count in place of the row count.
        ZkouseniPomalu.ZamichaniZaznamu(slova.Length, poradi)
        Dim rozhozene As String = ""
        For Each p As Integer In poradi
            If rozhozene <> "" Then
                rozhozene = rozhozene & " / "
            End If
            rozhozene = rozhozene & slova(p - 1)
        Next
        Return rozhozene
    End Function


End Class
