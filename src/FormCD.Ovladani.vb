Partial Public Class FormCD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Z každé vybrané lekce vytvoří jeden zvukový soubor ve zvoleném adresáři.
    ''' </summary>
    Private Sub ButtonVytvorCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVytvorCD.Click
        ' Any error from moving the cell is dropped without a message, so the click always goes on
        ' to read the selection.
        Try
            'přesun kurzoru ze sloupce Vybrat, aby se uložilo poslední zaškrtnutí (prázdná tabulka nemá kam)
            DataGrid.CurrentCell = New DataGridCell(DataGrid.CurrentCell.RowNumber, 0)
        Catch ex As Exception
        End Try
        ' getLekce rebuilds lekce from the ticked rows of dt. With RadioVybrane on, a ticked
        ' lesson with no problematic words is left out, so lekce can be empty even when something
        ' is ticked.
        getLekce()
        If lekce.Count = 0 Then
            MsgBox("Není vybrána žádná lekce. Lekce, ze kterých se mají vytvořit zvukové soubory, označte ve sloupci Vybrat.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cancelling the dialog ends the click before any file is written, and adrKdeChceUloz
        ' keeps its previous value.
        If FolderBrowserDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        ' The backslash is needed because prevodDoWav joins the output name straight onto this
        ' path. For a drive root such as "D:\", SelectedPath already ends with a separator, so the
        ' result is "D:\\".
        adrKdeChceUloz = FolderBrowserDialog.SelectedPath & "\"

        ' Both windows stay visible while the lessons are converted. prevodDoWav writes its word
        ' counters into their labels.
        okzob.Show()
        okkon.Show()
        Dim i As Integer
        ' lekce is a 1-based Collection. Each pass refills DSSlovicka with one lesson before the
        ' conversion reads it. RadioVse.Checked reaches getSlovicka as the string "True" or
        ' "False", which it turns back into a Boolean with CBool.
        For i = 1 To lekce.Count
            ' RadioVse: všechna slovíčka, jinak jen problémová
            getSlovicka(lekce(i), RadioVse.Checked)
            ' Radio121 switches to prevodDoWav121. Every other direction option goes through
            ' prevodDoWav, which writes one WAV per lesson into adrKdeChceUloz.
            If Radio121.Checked Then
                prevodDoWav121()
            Else
                prevodDoWav()
            End If
        Next
        okzob.Hide()
        okkon.Hide()
        ' The message shows SelectedPath, without the backslash added for adrKdeChceUloz.
        MsgBox("Zvukové soubory vybraných lekcí jsou uloženy v adresáři " & FolderBrowserDialog.SelectedPath, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Delays are in milliseconds: a tip appears after 1 s, stays for 5 s, and moving to another
    ''' control takes 0.5 s. The tips are always registered, and zobrazovatNapovedu only switches
    ''' them on or off.
    ''' </summary>
    Private Sub toolTipCD()
        'Provede nastavení Tooltipů pro ovládací prvky
        ToolTip.AutoPopDelay = 5000
        ToolTip.InitialDelay = 1000
        ToolTip.ReshowDelay = 500
        ToolTip.ShowAlways = True
        ToolTip.SetToolTip(DataGrid, "Ve sloupci Vybrat označte lekce, ze kterých se mají vytvořit zvukové soubory")
        ToolTip.SetToolTip(ButtonVytvorCD, "Vytvoření zvukových souborů vybraných lekcí")
        ToolTip.SetToolTip(ComboAnglicky, "Kolikrát zopakovat cizí slovíčko (1x, 2x, 3x)")
        ToolTip.SetToolTip(ComboCesky, "Kolikrát zopakovat české slovíčko (1x, 2x, 3x)")
        ToolTip.SetToolTip(TrackBarMeziSLovicky, "Pauza mezi slovíčky")
        ToolTip.SetToolTip(TrackBarMeziDvojici, "Pauza mezi dvojicemi slovíček")
        ToolTip.SetToolTip(ButtonHelp, "Nápověda")
        ToolTip.SetToolTip(ButtonKonec, "Konec")
        ToolTip.SetToolTip(ButtonMenu, "Návrat na hlavní menu")
        ToolTip.Active = zobrazovatNapovedu
    End Sub

    ''' <summary>
    ''' This uses the same half-second scale as pocNastav. prevodDoWav has pause files only for 0.5
    ''' to 5 s, so a trackbar value of 7 gives 3.5 s and pauza35, while 11 gives 5.5 s and falls
    ''' back to pauza2.
    ''' </summary>
    Private Sub TrackBarMeziSLovicky_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziSLovicky.Scroll
        mezeraMeziSlovicky = TrackBarMeziSLovicky.Value * 0.5
        LabelMeziSlovicky.Text = mezeraMeziSlovicky & " s"
    End Sub

    ''' <summary>
    ''' The pause between pairs follows the same scale and the same file choice as the pause between
    ''' words.
    ''' </summary>
    Private Sub TrackBarMeziDvojici_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziDvojici.Scroll
        mezeraDvojiciSlovicek = TrackBarMeziDvojici.Value * 0.5
        LabelMeziDvojici.Text = mezeraDvojiciSlovicek & " s"
    End Sub

    ''' <summary>
    ''' Počet opakování cizího slovíčka 1 → 2 → 3 → 1, obrázky 0, 2, 4.
    ''' </summary>
    Private Sub ComboAnglicky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAnglicky.Click
        ' Case Else catches 3 and any value outside 1 to 2, so after a click opakovatAnglicky is
        ' always 1, 2 or 3. prevodDoWav reads it as the number of English repetitions.
        Select Case opakovatAnglicky
            Case 1
                opakovatAnglicky = opakovatAnglicky + 1
                ComboAnglicky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboAnglicky.Image = ImageListOpakovat.Images.Item(2)
            Case 2
                opakovatAnglicky = opakovatAnglicky + 1
                ComboAnglicky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboAnglicky.Image = ImageListOpakovat.Images.Item(4)
            Case Else
                opakovatAnglicky = 1
                ComboAnglicky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboAnglicky.Image = ImageListOpakovat.Images.Item(0)
        End Select
    End Sub

    Private Sub ComboAnglicky_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAnglicky.MouseEnter
        ComboAnglicky.SizeMode = PictureBoxSizeMode.StretchImage
        ' The hover picture sits at the odd index right after the count's normal picture. A count
        ' of 3 gives index 5, so ImageListOpakovat needs six images and the count must be 1 to 3.
        ComboAnglicky.Image = ImageListOpakovat.Images(opakovatAnglicky * 2 - 1)
    End Sub

    Private Sub ComboAnglicky_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAnglicky.MouseLeave
        ComboAnglicky.SizeMode = PictureBoxSizeMode.StretchImage
        ' This restores the even index 2n-2, the same picture Click sets. For example, a count of
        ' 2 gives index 2.
        ComboAnglicky.Image = ImageListOpakovat.Images(opakovatAnglicky * 2 - 2)
    End Sub

    ''' <summary>
    ''' Stejně jako ComboAnglicky_Click pro české slovíčko.
    ''' </summary>
    Private Sub ComboCesky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCesky.Click
        ' This mirrors ComboAnglicky_Click but drives opakovatCesky, the number of Czech
        ' repetitions.
        Select Case opakovatCesky
            Case 1
                opakovatCesky = opakovatCesky + 1
                ComboCesky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboCesky.Image = ImageListOpakovat.Images.Item(2)
            Case 2
                opakovatCesky = opakovatCesky + 1
                ComboCesky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboCesky.Image = ImageListOpakovat.Images.Item(4)
            Case Else
                opakovatCesky = 1
                ComboCesky.SizeMode = PictureBoxSizeMode.StretchImage
                ComboCesky.Image = ImageListOpakovat.Images.Item(0)
        End Select
    End Sub

    ''' <summary>
    ''' This uses the same odd-index hover picture as ComboAnglicky_MouseEnter.
    ''' </summary>
    Private Sub ComboCesky_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ComboCesky.MouseEnter
        ComboCesky.SizeMode = PictureBoxSizeMode.StretchImage
        ComboCesky.Image = ImageListOpakovat.Images(opakovatCesky * 2 - 1)
    End Sub

    Private Sub ComboCesky_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ComboCesky.MouseLeave
        ComboCesky.SizeMode = PictureBoxSizeMode.StretchImage
        ComboCesky.Image = ImageListOpakovat.Images(opakovatCesky * 2 - 2)
    End Sub

    ''' <summary>
    ''' The shared connection is closed before the menu opens. The form is only hidden, not closed,
    ''' so the FormClosed handler, which exits the application, does not run.
    ''' </summary>
    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        Dim menuForm As FormMenu
        menuForm = New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If
        menuForm.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The connection is closed before Application.Exit so no open database handle is left behind.
    ''' </summary>
    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If
        ToolTip.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The argument reads " -i  60 " followed by the quoted help file path. The quotes keep a path
    ''' that contains spaces together as one argument.
    ''' </summary>
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim varCisloHelp As Integer = 60
        Dim varStrHelp As String = " -i  " & varCisloHelp & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
        Process.Start("winhlp32.exe", varStrHelp)
    End Sub

    ''' <summary>
    ''' F1 on the form goes to the same help call. The HelpEventArgs is passed as plain EventArgs
    ''' and never read.
    ''' </summary>
    Private Sub FormCD_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ButtonHelp_Click(sender, hlpevent)
    End Sub

    ''' <summary>
    ''' This runs on every close, so the connection is released even when the window's close box is
    ''' used instead of ButtonKonec.
    ''' </summary>
    Private Sub FormCD_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If Connection.State = ConnectionState.Open Then
            Connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' The four image buttons share one scheme: index 0 normal, 1 hover, 2 pressed. There is no
    ''' MouseUp handler, so the pressed picture stays until the pointer leaves.
    ''' </summary>
    Private Sub ButtonVytvorCD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVytvorCD.MouseEnter
        Me.ButtonVytvorCD.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVytvorCD.Image = Me.ImageListSpust.Images.Item(1)
    End Sub

    Private Sub ButtonVytvorCD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonVytvorCD.MouseDown
        Me.ButtonVytvorCD.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVytvorCD.Image = Me.ImageListSpust.Images.Item(2)
    End Sub

    Private Sub ButtonVytvorCD_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVytvorCD.MouseLeave
        Me.ButtonVytvorCD.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVytvorCD.Image = Me.ImageListSpust.Images.Item(0)
    End Sub

    ''' <summary>
    ''' This is the same hover picture scheme, using ImageListMenu.
    ''' </summary>
    Private Sub ButtonMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(1)
    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(2)
    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(0)
    End Sub

    ''' <summary>
    ''' This is the same hover picture scheme, using ImageListKonec.
    ''' </summary>
    Private Sub ButtonKonec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(1)
    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(2)
    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(0)
    End Sub

    ''' <summary>
    ''' This is the same hover picture scheme, using ImageListHelp.
    ''' </summary>
    Private Sub ButtonHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseEnter
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(1)
    End Sub

    Private Sub ButtonHelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHelp.MouseDown
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(2)
    End Sub

    Private Sub ButtonHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.MouseLeave
        Me.ButtonHelp.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(0)
    End Sub

End Class
