' Gives the lesson-editing form its image-button feedback, its help launch and its route for
' adding a lesson. Each picture button swaps between three images in its own ImageList as the
' pointer enters, leaves or presses it. The add-lesson handler asks whether to create a new lesson
' or extend the latest one, shows FormVytvoreniLekce as an owned dialog, and when that dialog
' returns Cancel it resets the connection, refills both datasets, rebuilds the lesson combo and
' the grid style, and selects the first lesson. The connection opened by that reload stays open
' until the form's Closed handler shuts it.
#Region " Imports "

Imports System.Data
Imports System.Data.OleDb

#End Region

Partial Public Class FormEditace
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


    '<UPDATE>

    '<obrázky tlačítek> 
    Private Sub ButtonNovaLekce_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNovaLekce.MouseLeave
        ' Each image button keeps three pictures in its own ImageList: index 0 at rest, 1 while
        ' the pointer is over it, 2 while a mouse button is down on it. StretchImage is set before
        ' every swap so the picture is scaled to the control's size whatever its mode was.
        Me.ButtonNovaLekce.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNovaLekce.Image = Me.ImageListNova.Images.Item(0)
    End Sub

    ''' <summary>
    ''' Pressed look; the picture stays at index 2 until the pointer leaves, since no MouseUp
    ''' handler restores it.
    ''' </summary>
    Private Sub ButtonNovaLekce_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonNovaLekce.MouseDown
        Me.ButtonNovaLekce.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNovaLekce.Image = Me.ImageListNova.Images.Item(2)
    End Sub


    Private Sub ButtonPrejmenuj_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrejmenuj.MouseEnter
        Me.ButtonPrejmenuj.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPrejmenuj.Image = Me.ImageListPrejmenuj.Images.Item(1)
    End Sub

    Private Sub ButtonPrejmenuj_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrejmenuj.MouseLeave
        Me.ButtonPrejmenuj.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPrejmenuj.Image = Me.ImageListPrejmenuj.Images.Item(0)
    End Sub

    Private Sub ButtonPrejmenuj_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPrejmenuj.MouseDown
        Me.ButtonPrejmenuj.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonPrejmenuj.Image = Me.ImageListPrejmenuj.Images.Item(2)
    End Sub


    Private Sub ButtonSmazLekci_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSmazLekci.MouseEnter
        Me.ButtonSmazLekci.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonSmazLekci.Image = Me.ImageListSmazLekci.Images.Item(1)
    End Sub

    Private Sub ButtonSmazLekci_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSmazLekci.MouseLeave
        Me.ButtonSmazLekci.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonSmazLekci.Image = Me.ImageListSmazLekci.Images.Item(0)
    End Sub

    Private Sub ButtonSmazLekci_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSmazLekci.MouseDown
        Me.ButtonSmazLekci.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonSmazLekci.Image = Me.ImageListSmazLekci.Images.Item(2)
    End Sub


    Private Sub ButtonVse_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVse.MouseEnter
        Me.ButtonVse.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVse.Image = Me.ImageListVse.Images.Item(1)
    End Sub

    Private Sub ButtonVse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonVse.MouseLeave
        Me.ButtonVse.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVse.Image = Me.ImageListVse.Images.Item(0)
    End Sub

    Private Sub ButtonVse_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonVse.MouseDown
        Me.ButtonVse.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonVse.Image = Me.ImageListVse.Images.Item(2)
    End Sub


    Private Sub ButtonMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseEnter
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(1)
    End Sub

    Private Sub ButtonMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown
        Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(2)
    End Sub

    Private Sub ButtonMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMenu.MouseLeave
        ' Images.Item(0) on an empty ImageList throws, so the rest picture is set only when the
        ' list holds images.
        If Me.ImageListMenu.Images.Count <> 0 Then
            Me.ButtonMenu.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(0)
        End If
    End Sub


    Private Sub ButtonKonec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseEnter
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(1)
    End Sub

    Private Sub ButtonKonec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonKonec.MouseDown
        Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(2)
    End Sub

    Private Sub ButtonKonec_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonKonec.MouseLeave
        If Me.ImageListMenu.Images.Count <> 0 Then
            Me.ButtonKonec.SizeMode = PictureBoxSizeMode.StretchImage
            Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(0)
        End If
    End Sub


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

    '<tlačítko Přidej>
    Private Sub ButtonPridej_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPridej.MouseEnter
        ' These handlers change only Image and leave SizeMode as the designer set it.
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(1)
    End Sub

    Private Sub ButtonPridej_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPridej.MouseLeave
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(0)
    End Sub

    Private Sub ButtonPridej_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPridej.MouseDown
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(2)
    End Sub

    ''' <summary>
    ''' Keyboard focus mirrors the mouse: gaining focus shows the hover picture, a key press shows
    ''' the pressed one and leaving focus restores the rest picture.
    ''' </summary>
    Private Sub ButtonPridej_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPridej.GotFocus
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(1)
    End Sub

    ''' <summary>
    ''' Any key pressed while the button has focus shows the pressed picture, not only Enter or
    ''' Space.
    ''' </summary>
    Private Sub ButtonPridej_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ButtonPridej.KeyDown
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(2)
    End Sub

    Private Sub ButtonPridej_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPridej.Leave
        Me.ButtonPridej.Image = Me.ImageListPridej.Images.Item(0)
    End Sub

    '</obrázky tlačítek> 
    '</UPDATE>


    Private Sub FormEditace_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The reload in ButtonNovLek_Click opens the connection and the adapters' Fill leaves it
        ' open, so it is closed here; an already closed connection is left alone.
        If Me.Connection.State = ConnectionState.Open Then
            Me.Connection.Close()
        End If
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        '<Help>
        Dim varStrHelp As String
        ' This is the help topic number passed to winhlp32 with -i. The argument becomes " -i  40
        ' " followed by appPath and "\euroword.hlp" in quotes.
        Dim varCisloHelp As Integer = 40
        varStrHelp = " -i  " & varCisloHelp & " """ & appPath & "\euroword.hlp"""
        ' Process.Start returns as soon as winhlp32 is launched; the form does not wait for the
        ' help window.
        Process.Start("winhlp32.exe", varStrHelp)

    End Sub

    Private Sub ButtonNovLek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNovLek.Click
        Dim formVyt As New FormVytvoreniLekce
        ' Yes means a brand-new lesson (pokracovat = False); No means adding words to the latest
        ' existing lesson (pokracovat = True), which is checked first.
        Dim zpetne As Boolean = MsgBox("Přejete si vytvořit novou lekci (ANO), nebo jen přidat slovíčka ke stávající (NE)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        If zpetne = True Then
            formVyt.pokracovat = False
        Else
            ' Selecting the last combo item raises SelectedIndexChanged. With an empty combo the
            ' index becomes -1, SelectedItem is Nothing and the ToString call below throws.
            Me.ComboBoxLekce.SelectedIndex = (Me.ComboBoxLekce.Items.Count - 1)
            ' The first three characters of the item text are converted implicitly to Integer, so
            ' they must be digits; an item text shorter than three characters makes Substring
            ' throw.
            Dim cislo As Integer = Me.ComboBoxLekce.SelectedItem.ToString.Substring(0, 3)
            ' Lesson numbers up to 498 cannot be extended: an item starting "012" gives 12 and the
            ' handler stops with the message, while "500" gives 500 and the dialog opens.
            If cislo < 499 Then
                MessageBox.Show("Nejprve si musíte založit novou lekci. V lekcích Rennelor nelze slovíčka upravovat.", "www.vendor.example", MessageBoxButtons.OK)
                Exit Sub
            End If
            formVyt.pokracovat = True
        End If

        ' Setting Owner keeps the dialog tied to this form.
        formVyt.Owner = Me
        ' The data is reloaded only when the dialog ends with Cancel; any other result leaves the
        ' form's datasets and grid as they were.
        If formVyt.ShowDialog() = DialogResult.Cancel Then


            Try
                ' ConnectionString may only be changed on a closed connection, so the connection
                ' is closed first; any error while resetting it is swallowed and the reload still
                ' tries to open it.
                If Me.Connection.State = ConnectionState.Open Then
                    Me.Connection.Close()
                End If
                Me.Connection.ConnectionString = conStr
            Catch exx As Exception
            End Try


            Try

                ' Fill adds to the rows already present, so both datasets are emptied first to
                ' avoid stale or doubled rows. Mono's DataGrid stops following clicks once the table it
                ' shows is cleared and filled while bound; the combo binds it again below.
                Me.DataGrid.DataSource = Nothing
                Me.DataSetSlovicka.Clear()
                Me.DataSetLekce.Clear()

                ' Only rows with smazat = '0' are read, so rows marked for deletion disappear from
                ' the grid after the reload.
                Dim selectString As String = "SELECT ang, angkomentar, ces, ceskomentar, cislekce, frekvenceopakovani, id, kolikratspatne, nahranoang, nahranoces, poradi, save, savestres, smazat, spatne, zkouset, zvukang, zvukces, saveneznal, saveneznalstres FROM slovicka WHERE (smazat = '0')"
                Dim selectStringLekce As String = "SELECT cislekce, id, nazevlekce, smazat, datum FROM lekce where smazat='0' ORDER BY lekce.cislekce ASC "
                Dim ComSlovicka As New OleDbCommand(selectString, Me.Connection)
                Dim ComLekce As New OleDbCommand(selectStringLekce, Me.Connection)
                ' Each query may run up to 30 seconds before the provider gives up with an error.
                ComSlovicka.CommandTimeout = 30
                ComLekce.CommandTimeout = 30

                ' Opened once before both fills; the adapters then use the open connection and
                ' leave it open for later use.
                Me.Connection.Open()


                ' smazat = false znamená, že tabulka vezme jen hodnoty, které jsou pro ni aktuální


                Me.AdapterSlovicka.SelectCommand = ComSlovicka
                Me.AdapterSlovicka.Fill(Me.DataSetSlovicka)

                Me.AdapterLekce.SelectCommand = ComLekce
                ' Both datasets were cleared above, so these fills hold only the rows just read.
                Me.AdapterLekce.Fill(Me.DataSetLekce)

                ' Cleared at once, as the other reloads do: removing the selected item one by one
                ' raises SelectedIndexChanged with no item selected under Mono.
                ComboBoxLekce.Items.Clear()

                ' The combo is rebuilt only after both fills, from the fresh data, and the grid
                ' style is added after GetCustomDataTableStyle has run.
                NaplneniCombo()
                GetCustomDataTableStyle()
                Me.DataGrid.TableStyles.Add(ts2)

                Try
                    ' Checking the radio button raises its CheckedChanged event; an OleDbException
                    ' coming out of that is shown without ending the reload.
                    RadioRadAng.Checked = True
                Catch exc As OleDbException
                    MsgBox(exc.Message, MsgBoxStyle.Information)
                End Try

            Catch exep As OleDbException
                ' A reload that cannot read the database is reported; other errors stay ignored.
                MsgBox(exep.Message, MsgBoxStyle.Information)
            Catch exep As Exception
            End Try

            ' Renaming is switched off after every reload.
            ButtonPrejmenuj.Enabled = False
            '<br>Pokud nechám 1, neukáží se při vstupu do editace slovní zásoba v datagridu</br>
            ComboBoxLekce.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same three-image pattern as the other buttons, using ImageListNovLek.
    ''' </summary>
    Private Sub ButtonNovLek_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNovLek.MouseEnter
        Me.ButtonNovLek.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNovLek.Image = ImageListNovLek.Images.Item(1)
    End Sub

    Private Sub ButtonNovLek_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNovLek.MouseLeave
        Me.ButtonNovLek.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNovLek.Image = ImageListNovLek.Images.Item(0)
    End Sub

    Private Sub ButtonNovLek_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonNovLek.MouseDown
        Me.ButtonNovLek.SizeMode = PictureBoxSizeMode.StretchImage
        Me.ButtonNovLek.Image = ImageListNovLek.Images.Item(2)
    End Sub
End Class
