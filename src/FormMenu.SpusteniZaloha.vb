' Runs the main menu. On load it finds the install folder in the registry and derives the lesson,
' database and graphics paths and the drive name, which the other methods share. It then checks
' the database, runs the licence check and window sizing once, and loads settings. Navigation
' buttons open another form and hide the menu. Import and restore unpack a zip into the staging
' folder smaztree\tree on the install drive after a free-space check; import hands the folder to
' word loading, restore hands it to moveFile, and backup zips the lesson folder with the database.
' Long tasks show a progress window on its own thread, which is ended with Abort.
Imports System.IO
Imports System.Runtime.InteropServices

Imports ChilkatZip2Lib

Imports Microsoft.Win32
Imports System.Management
Imports System.Data.OleDb

Partial Public Class FormMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each navigation handler disposes the menu's tooltip component, shows the target form
    ''' modelessly and only hides the menu, so the menu instance stays alive behind the new form.
    ''' </summary>
    Private Sub ButtonTisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTisk.Click

        Me.ToolTip1.Dispose()
        Dim tisk As New FormTisk
        tisk.Show()
        Me.Hide()

    End Sub

    Private Sub ButtonStres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStres.Click
        Me.ToolTip1.Dispose()
        Dim stres As New FormNastavZkouseniStres
        ' The zkousetNeznal flag is cleared before the form is shown, so the form opened here
        ' starts with it False.
        zkousetNeznal = False
        stres.Show()
        Me.Hide()

    End Sub

    Private Sub ButtonEditace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditace.Click

        Me.ToolTip1.Dispose()
        Dim edit As New FormEditace
        edit.Show()
        Me.Hide()

    End Sub

    Private Sub ButtonCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCD.Click
        Me.ToolTip1.Dispose()
        Dim cd As New FormCD
        cd.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Import of a lesson package that unZip has already staged. An empty path after unZip means
    ''' there is nothing to import, and the form is only re-enabled.
    ''' </summary>
    Private Sub ButtonObednat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonObednat.Click

        ' The menu stays disabled through the whole import, so buttons cannot start a second
        ' import or a restore against the same staging folder.
        Me.Enabled = False

        unZip(path)

        If path <> "" Then
            ' Dir returns the name of the first plain file in the extracted tree folder, or an
            ' empty string if there is none; that name is kept in nazevImportu for the later
            ' steps.
            nazevImportu = Dir(path + "\tree\", FileAttribute.Normal)

            ' The progress window runs on its own thread because the import below blocks the UI
            ' thread. Every exit path after this point aborts the thread so the window goes away.
            Dim zobrazit As New System.Threading.Thread(AddressOf ThreadZobraz)
            zobrazit.Priority = Threading.ThreadPriority.BelowNormal
            zobrazit.Start()

            ' If the words cannot be read, only the tree subfolder is deleted. Any smaztree folder
            ' left behind is removed at the start of the next extraction.
            If Not (nacteniSlovicek(myDSetLekce, myDSetSlovicka, path)) Then

                MsgBox("Import nelze provést. Importovaný soubor je poškozen, nebo není určen pro import", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")
                System.IO.Directory.Delete(path + "\tree", True)
                zobrazit.Abort()
                Me.Enabled = True
                Exit Sub

            End If

            ' Files are moved into the install folder before naplneniSlovicky runs. The staging
            ' root is deleted whether naplneniSlovicky succeeds or not; only success shows a
            ' message.
            moveFileImport(path + "\tree\", appPath + "\")

            If (naplneniSlovicky()) Then
                System.IO.Directory.Delete(diskName + "\" + "smaztree", True)
                zobrazit.Abort()
                MsgBox("Import dat proběhl v pořádku", MsgBoxStyle.Information, "www.vocabulary-trainer.example")
            Else

                System.IO.Directory.Delete(diskName + "\" + "smaztree", True)
                zobrazit.Abort()

            End If


        Else

        End If

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' ShowDialog blocks this worker thread for as long as the progress form is open. The form
    ''' closes only when the caller aborts the thread.
    ''' </summary>
    Private Sub ThreadZobraz()

        Dim okno As New FormStavZpracovani
        okno.TopMost = True
        okno.ShowDialog()
    End Sub

    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Imports a lesson zip passed by path, repeating the setup from FormMenu_Load because it can
    ''' run without that handler having filled the path fields. A missing file returns without any
    ''' message.
    ''' </summary>
    Public Sub instalackaKopirujeLekce(ByVal path As String)

        If Not (File.Exists(path)) Then

            Exit Sub

        Else

            Try

                Dim regKeyTawr As RegistryKey = Registry.LocalMachine.OpenSubKey(cestaRegistry)
                ' TargetDir is read with a trailing separator and its last character is dropped,
                ' e.g. "C:\App\" becomes "C:\App". A missing key makes GetValue throw on Nothing,
                ' and the Catch reports it.
                appPath = regKeyTawr.GetValue("TargetDir")
                appPath = appPath.Substring(0, appPath.Length - 1)
            Catch ex As Exception
                MessageBox.Show("Chyba v registrech!", "www.vocabulary-trainer.example", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            lekcePath = appPath + "\lekce\"
            dbPath = appPath + "\slovnik.mdb"
            conStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbPath + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
            grafikaPath = appPath + "\grafika\"
            ' The drive name is the first character plus a colon, e.g. "C:", which matches the
            ' Win32_LogicalDisk DeviceID values compared below.
            diskName = appPath.Substring(0, 1) + ":"

            overeniDB()

            Me.Enabled = False
            Dim unZip1 As New ChilkatZip2Class
            Dim colPath_sloz As New Collection
            Dim vP_zip As Boolean

            Me.Refresh()

            Dim odkazNaDisk As New ManagementClass("Win32_LogicalDisk")
            Dim disky As ManagementObjectCollection = odkazNaDisk.GetInstances()

            ' Only the disk whose DeviceID equals the install drive is checked. If none matches,
            ' the loop ends without any check and the import goes on.
            For Each disk As ManagementObject In disky
                If (disk("deviceid").ToString() = diskName) Then
                    ' The need is the zip size in MB times 1.2, and twice that must be free. A 50
                    ' MB zip gives an estimate of 60, so 120 MB must be free; with 100 MB free the
                    ' message asks for 2*60-100+10 = 30 MB.
                    Dim freeSpceEstimate As Double = (Math.Round(FileLen(path) / 1024.0 / 1024.0, 2)) * 1.2
                    Dim freeSpace As Double = (Math.Round(CType(disk("FreeSpace"), Double) / 1024.0 / 1024.0, 2))
                    If (freeSpace < 2 * freeSpceEstimate) Then
                        ' Clearing path only affects this ByVal copy; the caller's string is
                        ' unchanged.
                        path = ""
                        MsgBox("Import nelze provést. Na disku C chybí " + CStr(2 * freeSpceEstimate - freeSpace + 10) + " MB volného místa. Uvolněte místo na disku C a zkuste provést import znovu.", MsgBoxStyle.Information)
                        Me.Enabled = True
                        Exit Sub

                    Else
                        Exit For
                    End If
                End If
            Next

            vP_zip = unZip1.UnlockComponent("CHILKAT_UNLOCK_CODE")

            If Not (vP_zip) Then

                MsgBox(unZip1.LastErrorText)
                Me.Enabled = True

            Else
                unZip1.OpenZip(path)

                ' Any staging folder left from an earlier run is deleted first, so the extraction
                ' starts from an empty tree folder.
                If Directory.Exists(diskName + "\" + "smaztree") Then

                    System.IO.Directory.Delete(diskName + "\" + "smaztree", True)
                End If

                If Not Directory.Exists(diskName + "\" + "smaztree" + "\tree") Then

                    Directory.CreateDirectory(diskName + "\" + "smaztree" + "\tree")
                End If

                ' Unzip returns -1 on failure. On success the files sit under smaztree\tree, and
                ' path is re-pointed to the staging root, which the later steps expect.
                Dim i = (unZip1.Unzip(diskName + "\" + "smaztree" + "\tree"))

                If i = -1 Then

                    MsgBox(unZip1.LastErrorText)
                    Me.Enabled = True
                    Exit Sub

                Else
                End If

                path = diskName + "\" + "smaztree"

                ' colPath_sloz was just created and is empty, so this loop has no items to remove.
                For j As Integer = 1 To colPath_sloz.Count
                    colPath_sloz.Remove(1)
                Next

                nazevImportu = Dir(path + "\tree\", FileAttribute.Normal)

                ' From here on the steps match ButtonObednat_Click without the progress thread:
                ' read the words, move the files, fill the words, and delete the staging folder.
                If Not (nacteniSlovicek(myDSetLekce, myDSetSlovicka, path)) Then

                    MsgBox("Import nelze provést. Importovaný soubor je poškozen, nebo není určen pro import", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")
                    System.IO.Directory.Delete(path + "\tree", True)
                    Me.Enabled = True
                    Exit Sub

                End If

                moveFileImport(path + "\tree\", appPath + "\")

                If (naplneniSlovicky()) Then

                    System.IO.Directory.Delete(diskName + "\" + "smaztree", True)
                    MsgBox("Import dat proběhl v pořádku", MsgBoxStyle.Information, "www.vocabulary-trainer.example")
                Else

                    System.IO.Directory.Delete(diskName + "\" + "smaztree", True)

                End If

                Me.Enabled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' The registry path is tried first under the native key and then under Wow6432Node, which
    ''' 64-bit Windows uses for 32-bit installs. If both are missing, regKeyTawr stays Nothing,
    ''' GetValue throws, and the Catch closes the application.
    ''' </summary>
    Private Sub FormMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cestaRegistry = "SOFTWARE\RENNELOR\euroword_francouzstina"

        Try
            Dim regKeyTawr As RegistryKey = Registry.LocalMachine.OpenSubKey(cestaRegistry)
            If (regKeyTawr Is Nothing) Then
                cestaRegistry = "SOFTWARE\Wow6432Node\RENNELOR\euroword_francouzstina"
                regKeyTawr = Registry.LocalMachine.OpenSubKey(cestaRegistry)
            End If
            appPath = regKeyTawr.GetValue("TargetDir")
            appPath = appPath.Substring(0, appPath.Length - 1)
        Catch ex As Exception
            MessageBox.Show("Chyba v registrech!", "www.vocabulary-trainer.example", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub
        End Try

        lekcePath = appPath + "\lekce\"
        dbPath = appPath + "\slovnik.mdb"
        conStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbPath + ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
        grafikaPath = appPath + "\grafika\"
        diskName = appPath.Substring(0, 1) + ":"

        overeniDB()

        ' The licence check and window sizing run only while spustil is False. Once it is set,
        ' later loads of the menu skip both.
        If Not (spustil) Then

            licenceRun()
            resolution()

            spustil = True

        End If
        nacistNastaveni(appPath)
        zobrazovaniNapovedy()

        If (registrovano) Then

            Me.Registrace.Visible = False

        End If

        ' Application.Exit does not end this handler, so the size capture and nacetl below still
        ' run when licence.dll is missing.
        If Not (File.Exists(appPath + "\licence.dll")) Then

            System.Windows.Forms.MessageBox.Show("Program je poškozen. Prosím přeinstalujte ho.", "www.vocabulary-trainer.example", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

            Application.Exit()

        End If

        ' Me_Width and Me_Height take the size after resolution may have changed it.
        Me_Width = Me.Width
        Me_Height = Me.Height

        nacetl = True

    End Sub

    ''' <summary>
    ''' Restores the saved window size from okno.txt, which holds width and height on its first two
    ''' lines in UTF-16. Values below 915 by 670 are ignored.
    ''' </summary>
    Private Sub resolution()
        Dim data As String

        Dim stream As FileStream
        Dim reader As StreamReader
        If (File.Exists(appPath + "\okno.txt")) Then
            ' Attributes are reset to Normal, clearing flags such as read-only, before the file is
            ' opened.
            File.SetAttributes(appPath + "\okno.txt", FileAttributes.Normal)

        End If

        data = appPath + "\okno.txt"

        Dim Width As String
        Dim Height As String

        Try

            If File.Exists(data) Then

                stream = New FileStream(data, FileMode.Open, FileAccess.Read)
                reader = New StreamReader(stream, System.Text.Encoding.Unicode) ' vytvoření čtečky

                Width = reader.ReadLine()
                Height = reader.ReadLine()

                reader.Close()
                stream.Close()

                Me_Width = 915
                Me_Height = 670

                ' The string is compared as a number under late binding: "1024" sets a width of
                ' 1024, while "800" keeps 915. Text that is not a number throws, and the Catch
                ' applies the defaults.
                If (Width >= 915) Then

                    Me.Width = Width
                    Me_Width = Width

                End If

                If (Height >= 670) Then

                    Me.Height = Height
                    Me_Height = Height

                End If

            Else
                ' If the file is missing, an empty one is created, so the next start takes the
                ' read branch.
                stream = New FileStream(data, FileMode.CreateNew, FileAccess.Write)
                stream.Close()
            End If


        Catch ex As Exception
            ' If opening or reading throws, the reader and stream may still be Nothing, hence the
            ' checks before closing. The window is then forced to 915 by 670.
            If reader IsNot Nothing Then reader.Close()
            If stream IsNot Nothing Then stream.Close()
            Me_Width = 915
            Me_Height = 670

            Me.Width = Me_Width
            Me.Height = Me_Height

        End Try

    End Sub

    ''' <summary>
    ''' All eight feature buttons start disabled and are enabled again only when either licence
    ''' check passes.
    ''' </summary>
    Private Sub licenceRun()

        Me.ButtonObednat.Enabled = False
        Me.ButtonCD.Enabled = False
        Me.ButtonTisk.Enabled = False
        Me.ButtonObnovit.Enabled = False
        Me.ButtonEditace.Enabled = False
        Me.ButtonStres.Enabled = False
        Me.ButtonStresNeznal.Enabled = False
        Me.ButtonZalohovat.Enabled = False

        licence = New Global.licence.Licence("http://www.vocabulary-trainer.example/licence/internet.php", cestaRegistry)

        If (licence.registeringUser()) Then
            Me.ButtonObednat.Enabled = True
            Me.ButtonCD.Enabled = True
            Me.ButtonTisk.Enabled = True
            Me.ButtonObnovit.Enabled = True
            Me.ButtonEditace.Enabled = True
            Me.ButtonStres.Enabled = True
            Me.ButtonStresNeznal.Enabled = True
            Me.ButtonZalohovat.Enabled = True
            registrovano = True
            Me.Registrace.Visible = False

            Dim regKeyTawr As RegistryKey = Registry.LocalMachine.OpenSubKey(cestaRegistry)
            ' A registered install puts the UserName value from the program's registry key into
            ' the title bar.
            Dim uzivatel As String = CType(regKeyTawr.GetValue("UserName"), String)
            Me.Text = "EuroWord Francouzština - Oprávněný uživatel: " + uzivatel
        Else
            ' On failure the buttons stay disabled and only the menu remains usable.
            If Not (licence.verificationRun("PCFWE")) Then

                MessageBox.Show("Produkt musí být zaregistrován, pro další jeho užívání.", "www.vocabulary-trainer.example", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Else
                Me.ButtonObednat.Enabled = True
                Me.ButtonCD.Enabled = True
                Me.ButtonTisk.Enabled = True
                Me.ButtonObnovit.Enabled = True
                Me.ButtonEditace.Enabled = True
                Me.ButtonStres.Enabled = True
                Me.ButtonStresNeznal.Enabled = True
                Me.ButtonZalohovat.Enabled = True

                Dim regKeyTawr As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Bramezo")
                ' The launch count is read from a separate HKLM key and subtracted from 15; a
                ' stored value of "3" reports 12 launches left.
                Dim pocetspusteni As String = CType(regKeyTawr.GetValue("PCFWE"), String)


                MessageBox.Show("Zbývá Vám počet spuštění " + CStr(15 - CType(pocetspusteni, Double)) + ". Prosím zaregistrujte si produkt", "www.vocabulary-trainer.example", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Probes the database with the shared Connection: it runs a select of non-deleted words into a
    ''' throwaway DataSet. Any error, such as a missing file or a wrong password, shows the message
    ''' and closes the application.
    ''' </summary>
    Private Sub overeniDB()

        Dim msqlAdapt As New OleDbDataAdapter
        Dim datSet As New DataSet
        Dim qr As New OleDbCommand("SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')", Connection)

        Try
            Connection.ConnectionString = conStr
            Connection.Open()
            msqlAdapt.SelectCommand = qr
            msqlAdapt.Fill(datSet)
            Connection.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            MsgBox("Program bude ukončen, doporučujeme uzavřít všechny aplikace následně restartovat počítač", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Disables six feature buttons; ButtonObnovit and ButtonStresNeznal are left as they are.
    ''' </summary>
    Private Sub zamceni()
        Me.ButtonCD.Enabled = False
        Me.ButtonEditace.Enabled = False
        Me.ButtonStres.Enabled = False
        Me.ButtonTisk.Enabled = False
        Me.ButtonZalohovat.Enabled = False
        Me.ButtonObednat.Enabled = False

    End Sub

    ''' <summary>
    ''' Writes a backup zip to the path chosen in the save dialog. Cancelling only re-enables the
    ''' form.
    ''' </summary>
    Private Sub ButtonObnovit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonObnovit.Click
        Dim odkaz As String = Me.SaveFileDialog.FileName
        Me.Enabled = False
        Dim uspech As Boolean

        Me.SaveFileDialog.Filter = "zip (*.zip)|*.zip|All files (*.*)|*.*"

        If (Me.SaveFileDialog.ShowDialog() = DialogResult.OK) Then
            Me.Refresh()

            Dim zobrazit As New System.Threading.Thread(AddressOf ThreadZobraz)
            zobrazit.Priority = Threading.ThreadPriority.BelowNormal
            zobrazit.Start()

            odkaz = Me.SaveFileDialog.FileName

            Dim zip As New ChilkatZip2Class

            zip.UnlockComponent("CHILKAT_UNLOCK_CODE")

            zip.NewZip(odkaz)

            ' The lesson folder's contents are added recursively (-1), so its subfolders are kept
            ' at the root of the zip.
            zip.AppendFromDir = lekcePath

            uspech = (zip.AppendFiles("*", -1))

            If Not (uspech) Then

                zobrazit.Abort()

                MsgBox(zip.LastErrorText)

            Else

                ' The zip is written once with the lessons, and then slovnik.mdb from the install
                ' folder is added before the final write and close. Only the result of that last
                ' write decides which message is shown.
                uspech = (zip.WriteZip())
                zip.AppendFromDir = appPath
                uspech = (zip.AppendFiles("\slovnik.mdb", -1))

                If Not (uspech) Then

                    zobrazit.Abort()

                    MsgBox(zip.LastErrorText)

                    Me.Enabled = True

                    Exit Sub

                Else

                    uspech = (zip.WriteZipAndClose())

                End If

                zobrazit.Abort()

                If Not (uspech) Then

                    MsgBox("Nepodařilo se vytvořit zálohu. Zkuste restartovat systém a vytvořit zálohu znovu.", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")

                Else
                    MsgBox("Záloha byla úspěšně provedena", MsgBoxStyle.Information, "www.vocabulary-trainer.example")

                End If

            End If

        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Restores from a backup zip: it checks space, extracts into the staging folder and lets
    ''' moveFile replace the lessons and database. Unlike import, it leaves the form enabled
    ''' throughout.
    ''' </summary>
    Private Sub ButtonZalohovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZalohovat.Click
        Me.Enabled = True
        Dim unZip1 As New ChilkatZip2Class()
        Dim odkaz As String = Me.OpenFileDialog.FileName

        Me.OpenFileDialog.Filter = "zip (*.zip)|*.zip|All files (*.*)|*.*"

        If (Me.OpenFileDialog.ShowDialog() = DialogResult.OK) Then

            odkaz = OpenFileDialog.FileName

            Me.Refresh()


            Dim zobrazit As New System.Threading.Thread(AddressOf ThreadZobraz)
            zobrazit.Priority = Threading.ThreadPriority.BelowNormal
            zobrazit.Start()

            Dim vP_zip As Boolean = (unZip1.UnlockComponent("CHILKAT_UNLOCK_CODE"))

            If Not (vP_zip) Then

                zobrazit.Abort()
                MsgBox(unZip1.LastErrorText)

                Exit Sub
            End If

            'otevře .zip
            unZip1.OpenZip(odkaz)

            'kontrola místa
            Dim odkazNaDisk As New ManagementClass("Win32_LogicalDisk")
            Dim disky As ManagementObjectCollection = odkazNaDisk.GetInstances()

            For Each disk As ManagementObject In disky

                ' The free-space rule matches instalackaKopirujeLekce: the zip size in MB times
                ' 1.2 must fit twice into the free space of the install drive.
                If (disk("deviceid").ToString() = diskName) Then

                    Dim velikostSlozky As Double = (Math.Round(FileLen(odkaz) / 1024.0 / 1024.0, 2)) * 1.2

                    Dim volnyProstor As Double = (Math.Round(CType(disk("FreeSpace"), Double) / 1024.0 / 1024.0, 2))

                    If (volnyProstor < 2 * velikostSlozky) Then

                        odkaz = ""
                        MsgBox("Import nelze provést. Na disku" + diskName + "  chybí " + CStr(2 * velikostSlozky - volnyProstor + 10) + " MB volného místa. Uvolněte místo na disku C a zkuste provést import znovu.", MsgBoxStyle.Information)
                        zobrazit.Abort()

                        Exit Sub
                    Else
                        Exit For
                    End If

                End If

            Next

            ' Extraction uses the same staging folder as the import, and like the import it first
            ' removes one left from an earlier run.
            If Directory.Exists(diskName + "\" + "smaztree") Then
                System.IO.Directory.Delete(diskName + "\" + "smaztree", True)
            End If
            If Not Directory.Exists(diskName + "\" + "smaztree" + "\tree") Then

                Directory.CreateDirectory(diskName + "\" + "smaztree" + "\tree")

            End If

            Dim i = (unZip1.Unzip(diskName + "\" + "smaztree" + "\tree"))
            ' odkaz is reused to hold the staging root. moveFile receives the tree subfolder with
            ' a trailing separator, because moveFile joins names straight onto it.
            odkaz = diskName + "\" + "smaztree"

            If i = -1 Then

                MsgBox(unZip1.LastErrorText)
                zobrazit.Abort()

                MsgBox("Soubor je poškozen, nebo není určen pro obnovu", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")

                Me.Enabled = True

                Exit Sub
            End If

            If (moveFile(odkaz + "\tree\", appPath)) Then

                zobrazit.Abort()

                MsgBox("Slovník je úspěšně obnoven", MsgBoxStyle.Information, "www.vocabulary-trainer.example")

            Else
                zobrazit.Abort()

                MsgBox("Soubor je poškozen, nebo není určen pro obnovu", MsgBoxStyle.Critical, "www.vocabulary-trainer.example")

            End If

            ' moveFile already deleted the tree folder, so this removes the staging root. Errors
            ' here are ignored, so a failed cleanup cannot change the result already reported.
            Try

                System.IO.Directory.Delete(diskName + "\" + "smaztree", True)

            Catch ex As Exception

            End Try

        End If

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Restores from an extracted folder that must contain slovnik.mdb at its root; without it the
    ''' folder is deleted and False is returned. The current lesson folder (if any) and database are
    ''' replaced; an error while doing so returns False.
    ''' </summary>
    Public Function moveFile(ByVal zipPath As String, ByVal appPath As String) As Boolean

        ' zipPath must end in a separator, since file names are joined straight onto it.
        If Not (File.Exists(zipPath + "slovnik.mdb")) Then

            Directory.Delete(zipPath, True)

            Return False
        End If

        Dim path_sloz As New Collection
        Dim path As String
        Dim sloz As String

        Try
            ' The old lessons and database are removed before the backup's database is copied in.
            ' If a step fails here, False is returned with the install only partly replaced.
            If Directory.Exists(appPath + "\lekce\") Then Directory.Delete(appPath + "\lekce\", True)
            File.Delete(appPath + "\slovnik.mdb")
            File.Copy(zipPath + "slovnik.mdb", appPath + "\slovnik.mdb")
            Directory.CreateDirectory(appPath + "\lekce\")

        Catch ex As Exception
            Return False
        End Try

        path = zipPath
        ' The subfolder names are collected first because Dir keeps a single enumeration. Calling
        ' Dir for a subfolder inside this loop would reset the outer listing.
        sloz = Dir(path, FileAttribute.Directory)
        While sloz <> ""
            If ((GetAttr(path & sloz) And FileAttribute.Directory) = FileAttribute.Directory) Then

                path_sloz.Add(sloz)
                Directory.CreateDirectory(appPath + "\lekce\" + sloz)
            End If
            sloz = Dir()
        End While

        ' Each backed-up subfolder is copied one level deep: its files go into the lesson folder
        ' of the same name, and deeper folders are not recreated.
        For i As Integer = 1 To path_sloz.Count
            sloz = Dir(path & path_sloz(i) & "\", FileAttribute.Normal)

            While sloz <> ""

                ' FileAttribute.Normal is zero, so the masked value is always zero and every entry
                ' Dir returns for the Normal filter is copied.
                If ((GetAttr(path & path_sloz(i) & "\" & sloz) And FileAttribute.Normal) = 0) Then
                    Debug.WriteLine(sloz)
                    File.Copy(path & path_sloz(i) & "\" & sloz, appPath + "\lekce\" & path_sloz(i) & "\" & sloz)
                End If

                sloz = Dir()

            End While

        Next

        ' Only the extracted tree folder is removed here; the caller deletes the staging root
        ' above it.
        Directory.Delete(zipPath, True)

        Return True

    End Function

End Class
