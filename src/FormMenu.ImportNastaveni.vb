' Implements the menu form's import of a zipped lesson package, its help-tips setting and the
' image swapping of its picture buttons. An import passes through four steps. unZip checks free
' space and unpacks the chosen archive under a smaztree folder on diskName. moveFileImport copies
' each lesson folder's files under appPath's lekce folder and records the folder names in
' adresareLekci and the first plain file in nazevImportu. nacteniSlovicek then reads and checks
' that database file, and naplneniSlovicky adds the lessons and words the main database lacks;
' these steps hand results on through form-level state, so each depends on the one before. The
' help-tips choice is kept as one line of text in napoveda.txt, read by nacistNastaveni and
' rewritten on every change of the checkbox.
Imports System.Threading
Imports System.Management
Imports System.IO
Imports ChilkatZip2Lib
Imports System.Text
Imports System.Data.OleDb
Imports Microsoft.Win32
Partial Public Class FormMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the zkousetNeznal flag before showing the test settings form and disposes the menu's
    ''' tooltips. The menu is only hidden, so it stays in memory and can be shown again.
    ''' </summary>
    Private Sub ButtonStresNeznal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStresNeznal.Click
        Dim NastavZkouseniStres As New FormNastavZkouseniStres
        ToolTip1.Dispose()
        zkousetNeznal = True
        NastavZkouseniStres.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Lets the user pick a zip archive and unpacks it into diskName\smaztree\tree. path is passed
    ''' back by reference as diskName\smaztree on success, and as an empty string on cancel or on
    ''' any reported failure, which callers can test. Once a file is chosen, a second thread running
    ''' ThreadZobraz starts at below-normal priority and is aborted before each return after that.
    ''' </summary>
    Private Sub unZip(ByRef path As String)
        Dim zip As ChilkatZip2 = New ChilkatZip2Class
        Dim coll As New Collection

        OpenFileDialog.Filter = "zip (*.zip)|*.zip|All files (*.*)|*.*"
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            Dim vlakno As New Thread(AddressOf ThreadZobraz)
            vlakno.Priority = ThreadPriority.BelowNormal
            vlakno.Start()
            path = OpenFileDialog.FileName
            Me.Refresh()

            'Kontrola prostoru
            Dim objpDriveList As New ManagementClass("Win32_LogicalDisk")
            ' WMI lists every logical disk, and only the one whose DeviceID equals diskName is
            ' checked; when none matches, the space check is skipped and unpacking goes ahead.
            Dim objpDrivelistInstances As ManagementObjectCollection = objpDriveList.GetInstances()
            For Each objpdrive As ManagementObject In objpDrivelistInstances
                If objpdrive("deviceid").ToString() = diskName Then
                    Dim velZip As Double
                    Dim freeZip As Double
                    ' The archive size in MB is rounded to two decimals and raised by 20 percent,
                    ' and twice that must be free. Example: a 50 MB archive gives velZip 60, so
                    ' 120 MB must be free; with 100 MB free the message reports 2*60-100+10 = 30
                    ' MB missing, including a 10 MB margin.
                    velZip = (Math.Round(Convert.ToDouble(FileLen(path)) / CDbl(1024 * 1024), 2)) * 1.2
                    freeZip = Math.Round(Convert.ToDouble(objpdrive("FreeSpace")) / CDbl(1024 * 1024), 2)
                    If freeZip < 2 * velZip Then
                        path = ""
                        MsgBox("Import nelze provést. Na disku C chybí " & (2 * velZip - freeZip + 10) & " MB volného místa. Uvolněte místo na disku C a zkuste provést import znovu.", MsgBoxStyle.Information)
                        vlakno.Abort()
                        Exit Sub
                    End If
                    Exit For
                End If

            Next

            ' The zip component must be unlocked before OpenZip and Unzip; a failed unlock shows
            ' its error text and passes back an empty path.
            Dim ok As Boolean = zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If Not ok Then
                MsgBox(zip.LastErrorText)
                path = ""
                vlakno.Abort()
                Exit Sub
            End If

            zip.OpenZip(path)

            ' Any earlier smaztree folder is removed with all its contents first, so files left by
            ' a previous import cannot mix with this archive's files.
            If Directory.Exists(diskName & "\smaztree") Then
                Directory.Delete(diskName & "\smaztree", True)
            End If
            If Not Directory.Exists(diskName & "\smaztree\tree") Then
                Directory.CreateDirectory(diskName & "\smaztree\tree")
            End If
            Dim success As Integer
            success = zip.Unzip(diskName & "\smaztree\tree")
            ' Unzip reports failure as -1; any other value is taken as success.
            If success = -1 Then
                MsgBox(zip.LastErrorText)
                vlakno.Abort()
                path = ""
                Exit Sub
            Else

            End If
            ' The returned path is the smaztree folder, one level above the unpacked files;
            ' nacteniSlovicek adds \tree\ back when it builds the database path.
            path = diskName & "\smaztree"

            For i As Integer = 1 To coll.Count
                coll.Remove(1)
            Next
            vlakno.Abort()
        Else
            path = ""
        End If
    End Sub
    ''' <summary>
    ''' Opens the unpacked database path\tree\nazevImportu with Jet OLE DB and fills the caller's
    ''' two datasets, cleared first, with every row of the lekce and slovicka tables. Returns False
    ''' on an OleDbException while reading, when lekce has no rows, when it lacks exactly three
    ''' columns, or when its second column is not named cislekce; True only when all pass.
    ''' nazevImportu must already be set, which moveFileImport does.
    ''' </summary>
    Private Function nacteniSlovicek(ByRef myDSetLekce As System.Data.DataSet, ByRef myDSetSlovicka As System.Data.DataSet, ByRef path As String) As Boolean
        Dim myConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
          "Data Source=" & path & "\tree\" & nazevImportu & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Mode=ReadWrite"
        myDSetLekce.Clear()
        myDSetSlovicka.Clear()

        Dim myCon As OleDbConnection = New OleDbConnection(myConStr)

        Dim selectCommand As New OleDbCommand("SELECT * from lekce", myCon)
        Dim selectCommandSlovicka As New OleDbCommand("SELECT * from slovicka", myCon)

        selectCommandSlovicka.CommandTimeout = 30

        selectCommand.CommandTimeout = 30


        Dim dataAdapterLekce As New OleDbDataAdapter

        Dim dataAdapterSlovicka As New OleDbDataAdapter

        dataAdapterLekce.SelectCommand = selectCommand
        dataAdapterSlovicka.SelectCommand = selectCommandSlovicka

        Try
            myCon.Open()
            dataAdapterLekce.Fill(myDSetLekce, "lekce")
            dataAdapterSlovicka.Fill(myDSetSlovicka, "slovicka")

            myCon.Close()

        Catch ex As OleDbException
            myCon.Close()
            Return (False)
        End Try
        Try
            ' The shape checks sit in their own Try, so a missing lekce table or column makes the
            ' function return False instead of throwing.
            If myDSetLekce.Tables("lekce").Rows.Count = 0 Then
                Return (False)
            End If
            If Not myDSetLekce.Tables("lekce").Columns.Count = 3 Then
                Return (False)
            End If
            If Not myDSetLekce.Tables("lekce").Columns(1).ColumnName = ("cislekce") Then

                Return (False)
            End If

        Catch ex As Exception
            Return (False)
        End Try
        Return (True)
    End Function

    ''' <summary>
    ''' Reloads DSLekce and DSSlovicka from the main database at conStr, then copies into it each
    ''' imported lesson from myDSetLekce, with its words from myDSetSlovicka, that passes the checks
    ''' below. Those two datasets must already hold the import. Returns False with a message if
    ''' loading or any copy step throws; lessons saved before a failure stay in the database,
    ''' because each lesson is written by its own Update calls.
    ''' </summary>
    Function naplneniSlovicky() As Boolean
        Dim tdate As DateTime
        tdate = Date.Today

        ' The shared Connection may still be open from earlier work; it is closed so that its
        ' connection string can be set.
        If Connection.State = ConnectionState.Open Then Connection.Close()

        Dim ok As Boolean

        Try

            Connection.ConnectionString = conStr
            Connection.Open()

            ' Only words whose smazat column is '0' are loaded, so rows marked for deletion stay
            ' out of DSSlovicka.
            Dim selectCommandSlovicka As New OleDbCommand("SELECT ang, angkomentar, ces, ceskomentar, cislekce, " & _
            "frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, " & _
            "spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres " & _
                "FROM slovicka WHERE (smazat = '0')", Connection)
            Dim selectCommand As New OleDbCommand("SELECT cislekce, id, nazevlekce, datum FROM lekce", Connection)

            DSLekce = New DataSetLekce
            selectCommand.CommandTimeout = 30
            AdapterLekce.SelectCommand = selectCommand
            AdapterLekce.Fill(DSLekce, "lekce")

            DSSlovicka = New DataSetSlovicka
            selectCommandSlovicka.CommandTimeout = 30
            AdapterSlovicka.SelectCommand = selectCommandSlovicka
            AdapterSlovicka.Fill(DSSlovicka, "slovicka")
            ' chystaneSlovo gets the number of words already in the database, counted before any
            ' imported word is added.
            chystaneSlovo = DSSlovicka.Tables("slovicka").Rows.Count

            Connection.Close()
        Catch ex As Exception
            Connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try

        'nahrani slovicek
        Dim lekceSeUzNachazi As Boolean = False
        Dim row As DataRow
        Try

            ' A lesson is imported only when its cislekce is absent from DSLekce and equals the
            ' name of one of the folders moveFileImport stored in adresareLekci. Example: imported
            ' lessons 1, 2 and 3, a database holding 2 and folders 1 and 3 give imports of 1 and
            ' 3; without folder 3, lesson 3 is skipped as well.
            For i As Integer = 0 To myDSetLekce.Tables("lekce").Rows.Count - 1
                lekceSeUzNachazi = False
                'Kontrola, zda v databázi dané lekce existuje
                Dim cislo As String = myDSetLekce.Tables("lekce").Rows(i).Item("cislekce")
                For n As Integer = 0 To DSLekce.Tables("lekce").Rows.Count - 1
                    If DSLekce.Tables("lekce").Rows(n).Item("cislekce") = cislo Then
                        lekceSeUzNachazi = True
                    End If
                Next
                If lekceSeUzNachazi = False Then
                    lekceSeUzNachazi = True
                    For Z As Integer = 1 To adresareLekci.Count
                        If cislo = adresareLekci(Z) Then
                            lekceSeUzNachazi = False
                        End If
                    Next
                End If

                If lekceSeUzNachazi = False Then
                    ' The new lesson takes only cislekce and nazevlekce from the import, with
                    ' today's date; id is not set here. Update saves the lesson at once, before
                    ' its words are added.
                    row = DSLekce.Tables("lekce").NewRow()
                    row.Item("cislekce") = myDSetLekce.Tables("lekce").Rows(i).Item("cislekce")
                    row.Item("nazevlekce") = myDSetLekce.Tables("lekce").Rows(i).Item("nazevlekce")
                    row.Item("datum") = tdate.Date
                    DSLekce.Tables("lekce").Rows.Add(row)
                    AdapterLekce.Update(DSLekce)
                End If
                Dim view As DataView
                view = New DataView(myDSetSlovicka.Tables("slovicka"))
                ' The view selects the imported words whose cislekce equals this lesson's number.
                view.RowFilter = "cislekce=" & myDSetLekce.Tables("lekce").Rows(i).Item("cislekce")
                If lekceSeUzNachazi = False Then
                    For Z As Integer = 0 To view.Count - 1
                        ' Each word keeps its text, order and sound names from the import.
                        ' Comments are emptied, the error and repetition counters and the delete
                        ' mark are set to 0, both recorded flags to 'Nahráno' and zkouset to True,
                        ' so the word starts as new. A lesson's words are saved together by the
                        ' Update after the loop.
                        row = DSSlovicka.Tables("slovicka").NewRow()
                        row.Item("cislekce") = view.Item(Z).Item("cislekce")
                        row.Item("ang") = view.Item(Z).Item("ang")
                        row.Item("ces") = view.Item(Z).Item("ces")
                        row.Item("angkomentar") = ""
                        row.Item("ceskomentar") = ""
                        row.Item("poradi") = view.Item(Z).Item("poradi")
                        row.Item("spatne") = 0
                        row.Item("kolikratspatne") = 0
                        row.Item("frekvenceopakovani") = 0
                        row.Item("smazat") = 0
                        row.Item("zvukang") = view.Item(Z).Item("zvukang")
                        row.Item("zvukces") = view.Item(Z).Item("zvukces")
                        row.Item("nahranoang") = "Nahráno"
                        row.Item("nahranoces") = "Nahráno"
                        row.Item("zkouset") = True
                        DSSlovicka.Tables("slovicka").Rows.Add(row)


                    Next
                    AdapterSlovicka.Update(DSSlovicka)
                End If

            Next
            ok = True

        Catch ex As Exception

            MsgBox("Import dat se nezdařil", MsgBoxStyle.Information, "www.rennelor.example")
            MsgBox(ex.Message, MsgBoxStyle.Information)
            ok = False
        End Try
        Return ok

    End Function

    ''' <summary>
    ''' Copies the unpacked lesson folders into the lekce folder under appPath and records what it
    ''' found. adresareLekci gets each folder name, zvukyExistuji each file name not copied because
    ''' a file of that name was already there, and nazevImportu the first plain file directly in
    ''' zipPath. zipPath and the appPath parameter, which hides the form's field of that name, must
    ''' end with a path separator, since names are appended to them directly.
    ''' </summary>
    Sub moveFileImport(ByVal zipPath As String, ByVal appPath As String)
        Dim zvukyExistujiTmp As New Collection
        ' Removing item 1 Count times empties a 1-based Collection, as each removal shifts the
        ' rest down; the loop bound is read once, before the first removal.
        For i As Integer = 1 To zvukyExistuji.Count
            zvukyExistuji.Remove(1)
        Next
        For i As Integer = 1 To adresareLekci.Count
            adresareLekci.Remove(1)
        Next

        Dim polozka As String
        Dim currentImportFolder As String = zipPath

        ' Dir with the Directory attribute returns plain files as well as folders, so GetAttr
        ' keeps only the folders.
        polozka = Dir(currentImportFolder, FileAttribute.Directory)

        Do Until polozka = ""

            If (GetAttr(currentImportFolder & polozka) And FileAttribute.Directory) = FileAttribute.Directory Then
                adresareLekci.Add(polozka)
                If Not Directory.Exists(appPath & "lekce\" & polozka) Then
                    Directory.CreateDirectory(appPath & "lekce\" & polozka)
                End If
            End If

            polozka = Dir()
        Loop

        ' Folders are all gathered before this loop because each bare Dir() call continues the
        ' most recent Dir search; starting a new search inside the first loop would cut the folder
        ' listing short.
        For i As Integer = 1 To adresareLekci.Count
            polozka = Dir(currentImportFolder & adresareLekci.Item(i) _
                 & "\", FileAttribute.Normal)
            Do Until polozka = ""
                If (GetAttr(currentImportFolder & adresareLekci.Item(i) _
                & "\" & polozka) And FileAttribute.Normal) = 0 Then

                    Debug.WriteLine(polozka)
                    ' A file already present in the target is not overwritten; its name is
                    ' recorded instead, and every other file is copied.
                    If File.Exists(appPath & "lekce\" & adresareLekci.Item(i) & "\" & polozka) Then
                        zvukyExistujiTmp.Add(polozka)
                    Else
                        File.Copy(currentImportFolder & adresareLekci.Item(i) & "\" & polozka, appPath & "lekce\" & adresareLekci.Item(i) & "\" & polozka, True)
                    End If
                End If
                polozka = Dir()
            Loop

        Next
        ' Dir with the Normal attribute returns the first plain file directly in zipPath, or an
        ' empty string when there is none; nacteniSlovicek opens that name as the database.
        nazevImportu = Dir(currentImportFolder, FileAttribute.Normal)

        ' Keeps every name of a sound file that was already there.
        For k As Integer = 1 To zvukyExistujiTmp.Count

            zvukyExistuji.Add(zvukyExistujiTmp.Item(k))
        Next
        For j As Integer = 1 To zvukyExistujiTmp.Count
            zvukyExistujiTmp.Remove(1)
        Next

    End Sub

    ''' <summary>
    ''' Starts winhlp32 on euroword.hlp in the application folder with -i and topic 10; the path is
    ''' wrapped in quotes so spaces in appPath do not split the argument.
    ''' </summary>
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim topic As Integer = 10

        Dim prikazovy_radek As String = " -i  " & topic & " """ & appPath & "\euroword.hlp"""

        System.Diagnostics.Process.Start("winhlp32.exe", prikazovy_radek)
    End Sub

    ''' <summary>
    ''' Reads the help-tips setting from the first line of napoveda.txt under cesta as UTF-16 text
    ''' and applies it to CheckNapoveda and fOtevrena. When the file is missing, an empty one is
    ''' created and the checkbox keeps its state. Any exception is swallowed after the open reader
    ''' or stream is closed.
    ''' </summary>
    Private Sub nacistNastaveni(ByVal cesta As String)

        cesta = cesta & "\napoveda.txt"

        Dim odstavec As String

        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            If (File.Exists(cesta)) Then
                fs = New FileStream(cesta, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(fs, Encoding.Unicode)


                ' The line holds the text of a Boolean, as written by ulozitNastaveni. The file is
                ' closed before the checkbox is set, because its change event writes the file anew.
                odstavec = sr.ReadLine()
                sr.Close()
                fs.Close()
                ' Setting Checked raises CheckedChanged only when the value actually changes, and
                ' that handler also updates the tooltips.
                CheckNapoveda.Checked = odstavec
                fOtevrena = CheckNapoveda.Checked 'a do fOtevrena
            Else
                fs = New FileStream(cesta, FileMode.CreateNew, FileAccess.Write)
                fs.Close()
            End If

        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            If fs IsNot Nothing Then fs.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces napoveda.txt under cesta with one UTF-16 line holding CheckNapoveda.Checked as True
    ''' or False, the text nacistNastaveni converts back. The old file is deleted first because
    ''' CreateNew fails on an existing file. Errors are shown in a message box after the writer and
    ''' stream are closed.
    ''' </summary>
    Private Sub ulozitNastaveni(ByVal cesta As String)
        cesta = cesta & "\napoveda.txt"
        Dim fs As FileStream = Nothing
        Dim sw As StreamWriter = Nothing

        Try

            If (File.Exists(cesta)) Then
                File.Delete(cesta)
            End If

            fs = New FileStream(cesta, FileMode.CreateNew, FileAccess.Write)
            sw = New StreamWriter(fs, Encoding.Unicode)

            sw.WriteLine(CheckNapoveda.Checked)
            sw.Flush()
            sw.Close()
            fs.Close()

        Catch ex As Exception
            If sw IsNot Nothing Then sw.Close()
            If fs IsNot Nothing Then fs.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Every change of the checkbox, including one made by nacistNastaveni, saves the setting under
    ''' appPath and then applies it to the tooltips.
    ''' </summary>
    Private Sub CheckNapoveda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNapoveda.CheckedChanged
        ulozitNastaveni(appPath)
        zobrazovaniNapovedy()
    End Sub
    ''' <summary>
    ''' Checking sets fOtevrena. Unchecking leaves fOtevrena as it was. The menu's tips follow the flag.
    ''' </summary>
    Private Sub zobrazovaniNapovedy()
        If CheckNapoveda.Checked Then
            zobrazovatNapovedu = True
            fOtevrena = True
        Else
            zobrazovatNapovedu = False

        End If
        ' ToolTip1.Active switches all the tips of this tooltip component on or off at once.
        ToolTip1.Active = zobrazovatNapovedu
    End Sub

    ''' <summary>
    ''' Each picture button shows image 0 of its list at rest, 1 while the pointer is over it and 2
    ''' while a mouse button is pressed on it. With no MouseUp handler, the pressed image stays
    ''' until the pointer leaves.
    ''' </summary>
    Private Sub ButtonTisk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTisk.MouseEnter
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListTisk.Images(1)
    End Sub

    Private Sub ButtonTisk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTisk.MouseLeave
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListTisk.Images(0)
    End Sub

    Private Sub ButtonTisk_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTisk.MouseDown
        ButtonTisk.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonTisk.Image = ImageListTisk.Images(2)
    End Sub

    Private Sub ButtonCD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCD.MouseEnter
        ButtonCD.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonCD.Image = ImageListCD.Images(1)
    End Sub

    Private Sub ButtonCD_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCD.MouseLeave
        ButtonCD.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonCD.Image = ImageListCD.Images(0)
    End Sub

    Private Sub ButtonCD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonCD.MouseDown
        ButtonCD.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonCD.Image = ImageListCD.Images(2)
    End Sub

    Private Sub ButtonEditace_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEditace.MouseEnter
        ButtonEditace.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonEditace.Image = ImageListEditace.Images(1)
    End Sub

    Private Sub ButtonEditace_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEditace.MouseLeave
        ButtonEditace.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonEditace.Image = ImageListEditace.Images(0)
    End Sub

    Private Sub ButtonEditace_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonEditace.MouseDown
        ButtonEditace.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonEditace.Image = ImageListEditace.Images(2)
    End Sub

    Private Sub ButtonObednat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonObednat.MouseEnter
        ButtonObednat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObednat.Image = ImageListImport.Images(1)
    End Sub

    Private Sub ButtonObednat_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonObednat.MouseLeave
        ButtonObednat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObednat.Image = ImageListImport.Images(0)
    End Sub

    Private Sub ButtonObednat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonObednat.MouseDown
        ButtonObednat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObednat.Image = ImageListImport.Images(2)
    End Sub

    Private Sub ButtonObnovit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonObnovit.MouseEnter
        ButtonObnovit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObnovit.Image = ImageListZaloha.Images(1)
    End Sub

    Private Sub ButtonObnovit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonObnovit.MouseLeave
        ButtonObnovit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObnovit.Image = ImageListZaloha.Images(0)
    End Sub

    Private Sub ButtonObnovit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonObnovit.MouseDown
        ButtonObnovit.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonObnovit.Image = ImageListZaloha.Images(2)
    End Sub

    Private Sub ButtonZalohovat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZalohovat.MouseEnter
        ButtonZalohovat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZalohovat.Image = ImageListObnova.Images(1)
    End Sub

    Private Sub ButtonZalohovat_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZalohovat.MouseLeave
        ButtonZalohovat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZalohovat.Image = ImageListObnova.Images(0)
    End Sub

    Private Sub ButtonZalohovat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonZalohovat.MouseDown
        ButtonZalohovat.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonZalohovat.Image = ImageListObnova.Images(2)
    End Sub

    Private Sub ButtonStresNeznal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStresNeznal.MouseEnter
        ButtonStresNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStresNeznal.Image = ImageListNeznal.Images(1)
    End Sub

    Private Sub ButtonStresNeznal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStresNeznal.MouseLeave
        ButtonStresNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStresNeznal.Image = ImageListNeznal.Images(0)
    End Sub

    Private Sub ButtonStresNeznal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonStresNeznal.MouseDown
        ButtonStresNeznal.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStresNeznal.Image = ImageListNeznal.Images(2)
    End Sub

    Private Sub ButtonStres_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStres.MouseEnter
        ButtonStres.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStres.Image = ImageListZkouseni.Images(1)
    End Sub

    Private Sub ButtonStres_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStres.MouseLeave
        ButtonStres.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStres.Image = ImageListZkouseni.Images(0)

    End Sub

    Private Sub ButtonStres_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonStres.MouseDown
        ButtonStres.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonStres.Image = ImageListZkouseni.Images(2)
    End Sub

    Private Sub ButtonTutorial_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.Image = ImageListTutorial.Images(1)
    End Sub

    Private Sub ButtonTutorial_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.Image = ImageListTutorial.Images(2)
    End Sub

    Private Sub ButtonTutorial_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.Image = ImageListTutorial.Images(0)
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
        ' Returns early when the list holds no images, since Images(0) would then throw.
        If ImageListKonec.Images.Count = 0 Then Exit Sub
        ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        ButtonKonec.Image = ImageListKonec.Images(0)
    End Sub

    ''' <summary>
    ''' These handlers serve PictureBox1, whose click opens the help file through ButtonHelp_Click.
    ''' </summary>
    Private Sub ButtonHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.Image = ImageListHelp.Images(1)
    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.Image = ImageListHelp.Images(2)
    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.Image = ImageListHelp.Images(0)
    End Sub
End Class
