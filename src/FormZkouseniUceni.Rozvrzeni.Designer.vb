Partial Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents ComboBoxOdpoved As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxZkrytKomCes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytKomAng As System.Windows.Forms.CheckBox
    Friend WithEvents LabelOtazka As System.Windows.Forms.Label
    Friend WithEvents LabelOdpoved As System.Windows.Forms.Label
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label

    Friend WithEvents ImageListRec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRecPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSpust As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPrvni As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZpet As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVpred As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPosledni As System.Windows.Forms.ImageList
    Friend WithEvents ImageListOpakovat As System.Windows.Forms.ImageList
    Friend WithEvents ImageListTlampac As System.Windows.Forms.ImageList
    Friend WithEvents ImageListOko As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim okno As System.Drawing.Bitmap = Global.rennelor.My.Resources.Resources.okno
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterZkouseni = New System.Data.OleDb.OleDbDataAdapter
        Me.AdapterSaveUceni = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand
        Me.TimerPrehrat = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPorad = New System.Windows.Forms.Timer(Me.components)
        Me.TimerNahrano = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUkoncit = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipUc = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPredchoziMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListOko = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListTlampac = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListOpakovat = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPrvni = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListZpet = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListSpust = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListVpred = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPosledni = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPlay = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListRec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListRecPlay = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonHlavniMenu = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.CheckBoxOtazkaText = New System.Windows.Forms.PictureBox
        Me.CheckBoxOtazkaZvuk = New System.Windows.Forms.PictureBox
        Me.ComboBoxOtazka = New System.Windows.Forms.PictureBox
        Me.CheckBoxOdpovedText = New System.Windows.Forms.PictureBox
        Me.CheckBoxOdpovedZvuk = New System.Windows.Forms.PictureBox
        Me.ComboBoxOdpoved = New System.Windows.Forms.PictureBox
        Me.ButtonPrvni = New System.Windows.Forms.PictureBox
        Me.ButtonZpet = New System.Windows.Forms.PictureBox
        Me.ButtonSpustit = New System.Windows.Forms.PictureBox
        Me.ButtonVpred = New System.Windows.Forms.PictureBox
        Me.ButtonPosledni = New System.Windows.Forms.PictureBox
        Me.ButtonPrehrat = New System.Windows.Forms.PictureBox
        Me.ButtonRec = New System.Windows.Forms.PictureBox
        Me.ButtonRecPlay = New System.Windows.Forms.PictureBox
        Me.LabelPocet = New System.Windows.Forms.Label
        Me.LabelOtazka = New System.Windows.Forms.Label
        Me.LabelKomen = New System.Windows.Forms.Label
        Me.LabelOdpoved = New System.Windows.Forms.Label
        Me.LabelCesKom = New System.Windows.Forms.Label
        Me.LabelKonec = New System.Windows.Forms.Label
        Me.LabelMeziSlovicky = New System.Windows.Forms.Label
        Me.LabelMeziDvojici = New System.Windows.Forms.Label
        Me.CheckBoxZkrytKomAng = New System.Windows.Forms.CheckBox
        Me.CheckBoxZkrytKomCes = New System.Windows.Forms.CheckBox
        Me.TrackBarMeziSlovicky = New System.Windows.Forms.TrackBar
        Me.TrackBarMeziDvojici = New System.Windows.Forms.TrackBar
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdapterSaveUceni
        '
        Me.AdapterSaveUceni.TableMappings.Add("Table", "saveuceni")
        Me.AdapterSaveUceni.InsertCommand = Me.OleDbInsertCommand2
        Me.AdapterSaveUceni.DeleteCommand = Me.OleDbDeleteCommand2
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO saveuceni (id) VALUES (?)"
        Me.OleDbInsertCommand2.Connection = Me.Connection
        Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer, 0, "id"))
        Me.OleDbDeleteCommand2.CommandText = "DELETE FROM saveuceni WHERE (id = ?)"
        Me.OleDbDeleteCommand2.Connection = Me.Connection
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'ImageLists: blank placeholders for every index the code reads
        '
        Me.ImageListMenu.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListPredchoziMenu.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListHelp.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListKonec.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListOko.Images.AddRange(New System.Drawing.Image() {okno, okno, okno, okno})
        Me.ImageListTlampac.Images.AddRange(New System.Drawing.Image() {okno, okno, okno, okno})
        Me.ImageListOpakovat.Images.AddRange(New System.Drawing.Image() {okno, okno, okno, okno, okno, okno})
        Me.ImageListPrvni.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListZpet.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListSpust.Images.AddRange(New System.Drawing.Image() {okno, okno, okno, okno})
        Me.ImageListVpred.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListPosledni.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListPlay.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListRec.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListRecPlay.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        '
        'ButtonHlavniMenu
        '
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images(0)
        Me.ButtonHlavniMenu.Location = New System.Drawing.Point(10, 10)
        Me.ButtonHlavniMenu.Name = "ButtonHlavniMenu"
        Me.ButtonHlavniMenu.Size = New System.Drawing.Size(60, 40)
        Me.ButtonHlavniMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonMenu
        '
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(0)
        Me.ButtonMenu.Location = New System.Drawing.Point(80, 10)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonMenu.Size = New System.Drawing.Size(60, 40)
        Me.ButtonMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Image = Me.ImageListHelp.Images(0)
        Me.ButtonHelp.Location = New System.Drawing.Point(750, 10)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(60, 40)
        Me.ButtonHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonKonec
        '
        Me.ButtonKonec.Image = Me.ImageListKonec.Images(0)
        Me.ButtonKonec.Location = New System.Drawing.Point(820, 10)
        Me.ButtonKonec.Name = "ButtonKonec"
        Me.ButtonKonec.Size = New System.Drawing.Size(60, 40)
        Me.ButtonKonec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CheckBoxOtazkaText
        '
        Me.CheckBoxOtazkaText.Image = Me.ImageListOko.Images(0)
        Me.CheckBoxOtazkaText.Location = New System.Drawing.Point(20, 70)
        Me.CheckBoxOtazkaText.Name = "CheckBoxOtazkaText"
        Me.CheckBoxOtazkaText.Size = New System.Drawing.Size(60, 40)
        Me.CheckBoxOtazkaText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CheckBoxOtazkaZvuk
        '
        Me.CheckBoxOtazkaZvuk.Image = Me.ImageListTlampac.Images(0)
        Me.CheckBoxOtazkaZvuk.Location = New System.Drawing.Point(90, 70)
        Me.CheckBoxOtazkaZvuk.Name = "CheckBoxOtazkaZvuk"
        Me.CheckBoxOtazkaZvuk.Size = New System.Drawing.Size(60, 40)
        Me.CheckBoxOtazkaZvuk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ComboBoxOtazka
        '
        Me.ComboBoxOtazka.Image = Me.ImageListOpakovat.Images(0)
        Me.ComboBoxOtazka.Location = New System.Drawing.Point(160, 70)
        Me.ComboBoxOtazka.Name = "ComboBoxOtazka"
        Me.ComboBoxOtazka.Size = New System.Drawing.Size(60, 40)
        Me.ComboBoxOtazka.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CheckBoxOdpovedText
        '
        Me.CheckBoxOdpovedText.Image = Me.ImageListOko.Images(0)
        Me.CheckBoxOdpovedText.Location = New System.Drawing.Point(20, 170)
        Me.CheckBoxOdpovedText.Name = "CheckBoxOdpovedText"
        Me.CheckBoxOdpovedText.Size = New System.Drawing.Size(60, 40)
        Me.CheckBoxOdpovedText.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CheckBoxOdpovedZvuk
        '
        Me.CheckBoxOdpovedZvuk.Image = Me.ImageListTlampac.Images(0)
        Me.CheckBoxOdpovedZvuk.Location = New System.Drawing.Point(90, 170)
        Me.CheckBoxOdpovedZvuk.Name = "CheckBoxOdpovedZvuk"
        Me.CheckBoxOdpovedZvuk.Size = New System.Drawing.Size(60, 40)
        Me.CheckBoxOdpovedZvuk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ComboBoxOdpoved
        '
        Me.ComboBoxOdpoved.Image = Me.ImageListOpakovat.Images(0)
        Me.ComboBoxOdpoved.Location = New System.Drawing.Point(160, 170)
        Me.ComboBoxOdpoved.Name = "ComboBoxOdpoved"
        Me.ComboBoxOdpoved.Size = New System.Drawing.Size(60, 40)
        Me.ComboBoxOdpoved.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPrvni
        '
        Me.ButtonPrvni.Image = Me.ImageListPrvni.Images(0)
        Me.ButtonPrvni.Location = New System.Drawing.Point(20, 280)
        Me.ButtonPrvni.Name = "ButtonPrvni"
        Me.ButtonPrvni.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPrvni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonZpet
        '
        Me.ButtonZpet.Image = Me.ImageListZpet.Images(0)
        Me.ButtonZpet.Location = New System.Drawing.Point(90, 280)
        Me.ButtonZpet.Name = "ButtonZpet"
        Me.ButtonZpet.Size = New System.Drawing.Size(60, 40)
        Me.ButtonZpet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonSpustit
        '
        Me.ButtonSpustit.Image = Me.ImageListSpust.Images(0)
        Me.ButtonSpustit.Location = New System.Drawing.Point(160, 280)
        Me.ButtonSpustit.Name = "ButtonSpustit"
        Me.ButtonSpustit.Size = New System.Drawing.Size(60, 40)
        Me.ButtonSpustit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonVpred
        '
        Me.ButtonVpred.Image = Me.ImageListVpred.Images(0)
        Me.ButtonVpred.Location = New System.Drawing.Point(230, 280)
        Me.ButtonVpred.Name = "ButtonVpred"
        Me.ButtonVpred.Size = New System.Drawing.Size(60, 40)
        Me.ButtonVpred.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPosledni
        '
        Me.ButtonPosledni.Image = Me.ImageListPosledni.Images(0)
        Me.ButtonPosledni.Location = New System.Drawing.Point(300, 280)
        Me.ButtonPosledni.Name = "ButtonPosledni"
        Me.ButtonPosledni.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPosledni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPrehrat
        '
        Me.ButtonPrehrat.Image = Me.ImageListPlay.Images(0)
        Me.ButtonPrehrat.Location = New System.Drawing.Point(400, 280)
        Me.ButtonPrehrat.Name = "ButtonPrehrat"
        Me.ButtonPrehrat.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPrehrat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonRec
        '
        Me.ButtonRec.Image = Me.ImageListRec.Images(0)
        Me.ButtonRec.Location = New System.Drawing.Point(470, 280)
        Me.ButtonRec.Name = "ButtonRec"
        Me.ButtonRec.Size = New System.Drawing.Size(60, 40)
        Me.ButtonRec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonRecPlay
        '
        Me.ButtonRecPlay.Image = Me.ImageListRecPlay.Images(0)
        Me.ButtonRecPlay.Location = New System.Drawing.Point(540, 280)
        Me.ButtonRecPlay.Name = "ButtonRecPlay"
        Me.ButtonRecPlay.Size = New System.Drawing.Size(60, 40)
        Me.ButtonRecPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelPocet
        '
        Me.LabelPocet.Location = New System.Drawing.Point(400, 20)
        Me.LabelPocet.Name = "LabelPocet"
        Me.LabelPocet.Size = New System.Drawing.Size(100, 20)
        '
        'LabelOtazka
        '
        Me.LabelOtazka.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.LabelOtazka.Location = New System.Drawing.Point(230, 70)
        Me.LabelOtazka.Name = "LabelOtazka"
        Me.LabelOtazka.Size = New System.Drawing.Size(650, 50)
        '
        'LabelKomen
        '
        Me.LabelKomen.Location = New System.Drawing.Point(230, 125)
        Me.LabelKomen.Name = "LabelKomen"
        Me.LabelKomen.Size = New System.Drawing.Size(650, 20)
        '
        'LabelOdpoved
        '
        Me.LabelOdpoved.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.LabelOdpoved.Location = New System.Drawing.Point(230, 170)
        Me.LabelOdpoved.Name = "LabelOdpoved"
        Me.LabelOdpoved.Size = New System.Drawing.Size(650, 50)
        '
        'LabelCesKom
        '
        Me.LabelCesKom.Location = New System.Drawing.Point(230, 225)
        Me.LabelCesKom.Name = "LabelCesKom"
        Me.LabelCesKom.Size = New System.Drawing.Size(650, 20)
        '
        'LabelKonec
        '
        Me.LabelKonec.Location = New System.Drawing.Point(620, 290)
        Me.LabelKonec.Name = "LabelKonec"
        Me.LabelKonec.Size = New System.Drawing.Size(200, 20)
        Me.LabelKonec.Text = "Konec lekce"
        Me.LabelKonec.Visible = False
        '
        'LabelMeziSlovicky
        '
        Me.LabelMeziSlovicky.Location = New System.Drawing.Point(230, 360)
        Me.LabelMeziSlovicky.Name = "LabelMeziSlovicky"
        Me.LabelMeziSlovicky.Size = New System.Drawing.Size(60, 20)
        '
        'LabelMeziDvojici
        '
        Me.LabelMeziDvojici.Location = New System.Drawing.Point(530, 360)
        Me.LabelMeziDvojici.Name = "LabelMeziDvojici"
        Me.LabelMeziDvojici.Size = New System.Drawing.Size(60, 20)
        '
        'CheckBoxZkrytKomAng
        '
        Me.CheckBoxZkrytKomAng.Location = New System.Drawing.Point(20, 122)
        Me.CheckBoxZkrytKomAng.Name = "CheckBoxZkrytKomAng"
        Me.CheckBoxZkrytKomAng.Size = New System.Drawing.Size(200, 24)
        Me.CheckBoxZkrytKomAng.Text = "Skrýt komentář otázky"
        '
        'CheckBoxZkrytKomCes
        '
        Me.CheckBoxZkrytKomCes.Location = New System.Drawing.Point(20, 222)
        Me.CheckBoxZkrytKomCes.Name = "CheckBoxZkrytKomCes"
        Me.CheckBoxZkrytKomCes.Size = New System.Drawing.Size(200, 24)
        Me.CheckBoxZkrytKomCes.Text = "Skrýt komentář odpovědi"
        '
        'TrackBarMeziSlovicky
        '
        Me.TrackBarMeziSlovicky.Location = New System.Drawing.Point(20, 350)
        Me.TrackBarMeziSlovicky.Name = "TrackBarMeziSlovicky"
        Me.TrackBarMeziSlovicky.Size = New System.Drawing.Size(200, 45)
        '
        'TrackBarMeziDvojici
        '
        Me.TrackBarMeziDvojici.Location = New System.Drawing.Point(320, 350)
        Me.TrackBarMeziDvojici.Name = "TrackBarMeziDvojici"
        Me.TrackBarMeziDvojici.Size = New System.Drawing.Size(200, 45)
        '
        'FormZkouseniUceni
        '
        Me.ClientSize = New System.Drawing.Size(900, 630)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonHlavniMenu, Me.ButtonMenu, Me.ButtonHelp, Me.ButtonKonec, Me.CheckBoxOtazkaText, Me.CheckBoxOtazkaZvuk, Me.ComboBoxOtazka, Me.CheckBoxOdpovedText, Me.CheckBoxOdpovedZvuk, Me.ComboBoxOdpoved, Me.ButtonPrvni, Me.ButtonZpet, Me.ButtonSpustit, Me.ButtonVpred, Me.ButtonPosledni, Me.ButtonPrehrat, Me.ButtonRec, Me.ButtonRecPlay, Me.LabelPocet, Me.LabelOtazka, Me.LabelKomen, Me.LabelOdpoved, Me.LabelCesKom, Me.LabelKonec, Me.LabelMeziSlovicky, Me.LabelMeziDvojici, Me.CheckBoxZkrytKomAng, Me.CheckBoxZkrytKomCes, Me.TrackBarMeziSlovicky, Me.TrackBarMeziDvojici})
        Me.Name = "FormZkouseniUceni"
        Me.Text = "Učení"
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
