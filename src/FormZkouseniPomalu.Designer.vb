Partial Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHlavniMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPredchoziNeznal As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonNevim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonRecord As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPlay As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPlayUzivatel As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxZkrytKomAng As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytTextCes As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBoxZkrytTextAng As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPocet As System.Windows.Forms.Label
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents TimerNahrano As System.Windows.Forms.Timer
    Friend WithEvents TimerUkoncit As System.Windows.Forms.Timer
    Friend WithEvents ToolTipPo As System.Windows.Forms.ToolTip
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents LabelKomen As System.Windows.Forms.Label
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label
    Friend WithEvents ImageListNeznal As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPredchozi As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVim As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRecPlay As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBZvuk As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim okno As System.Drawing.Bitmap = Global.rennelor.My.Resources.Resources.okno
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterZkouseni = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.AdapterSave = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand2 = New System.Data.OleDb.OleDbCommand
        Me.AdapterSaveNeznal = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand3 = New System.Data.OleDb.OleDbCommand
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDialog = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeziDvojici = New System.Windows.Forms.Timer(Me.components)
        Me.TimerNahrano = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUkoncit = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipPo = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPredchoziMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListVim = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListNeznal = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPredchozi = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPlay = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListRec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListRecPlay = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonHlavniMenu = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.LabelPocet = New System.Windows.Forms.Label
        Me.LabelText = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelKomen = New System.Windows.Forms.Label
        Me.LabelCes = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabelCesKom = New System.Windows.Forms.Label
        Me.ButtonVim = New System.Windows.Forms.PictureBox
        Me.ButtonNevim = New System.Windows.Forms.PictureBox
        Me.ButtonPredchoziNeznal = New System.Windows.Forms.PictureBox
        Me.ButtonPlay = New System.Windows.Forms.PictureBox
        Me.ButtonRecord = New System.Windows.Forms.PictureBox
        Me.ButtonPlayUzivatel = New System.Windows.Forms.PictureBox
        Me.CheckBoxZkrytTextAng = New System.Windows.Forms.CheckBox
        Me.CheckBoxZkrytTextCes = New System.Windows.Forms.CheckBox
        Me.CheckBoxZkrytKomAng = New System.Windows.Forms.CheckBox
        Me.CBZvuk = New System.Windows.Forms.CheckBox
        Me.TrackBarMeziDvojici = New System.Windows.Forms.TrackBar
        Me.LabelMeziDvojici = New System.Windows.Forms.Label
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdapterZkouseni
        '
        Me.AdapterZkouseni.TableMappings.Add("Table", "slovicka")
        Me.AdapterZkouseni.UpdateCommand = Me.OleDbUpdateCommand1
        Me.OleDbUpdateCommand1.CommandText = "UPDATE slovicka SET spatne = ?, kolikratspatne = ?, save = ?, saveneznal = ? WHERE (id = ?)"
        Me.OleDbUpdateCommand1.Connection = Me.Connection
        Me.OleDbUpdateCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("spatne", System.Data.OleDb.OleDbType.SmallInt, 0, "spatne"), New System.Data.OleDb.OleDbParameter("kolikratspatne", System.Data.OleDb.OleDbType.SmallInt, 0, "kolikratspatne"), New System.Data.OleDb.OleDbParameter("save", System.Data.OleDb.OleDbType.Integer, 0, "save"), New System.Data.OleDb.OleDbParameter("saveneznal", System.Data.OleDb.OleDbType.Integer, 0, "saveneznal"), New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing)})
        '
        'AdapterSave
        '
        Me.AdapterSave.TableMappings.Add("Table", "save")
        Me.AdapterSave.InsertCommand = Me.OleDbInsertCommand2
        Me.AdapterSave.DeleteCommand = Me.OleDbDeleteCommand2
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO save (id) VALUES (?)"
        Me.OleDbInsertCommand2.Connection = Me.Connection
        Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer, 0, "id"))
        Me.OleDbDeleteCommand2.CommandText = "DELETE FROM save WHERE (id = ?)"
        Me.OleDbDeleteCommand2.Connection = Me.Connection
        Me.OleDbDeleteCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'AdapterSaveNeznal
        '
        Me.AdapterSaveNeznal.TableMappings.Add("Table", "saveneznal")
        Me.AdapterSaveNeznal.InsertCommand = Me.OleDbInsertCommand3
        Me.AdapterSaveNeznal.DeleteCommand = Me.OleDbDeleteCommand3
        Me.OleDbInsertCommand3.CommandText = "INSERT INTO saveneznal (id) VALUES (?)"
        Me.OleDbInsertCommand3.Connection = Me.Connection
        Me.OleDbInsertCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer, 0, "id"))
        Me.OleDbDeleteCommand3.CommandText = "DELETE FROM saveneznal WHERE (id = ?)"
        Me.OleDbDeleteCommand3.Connection = Me.Connection
        Me.OleDbDeleteCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'TimerDialog
        '
        Me.TimerDialog.Interval = 500
        '
        'ImageLists: blank placeholders, index 0 normal, 1 hover, 2 pressed
        '
        Me.ImageListMenu.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListPredchoziMenu.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListHelp.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListKonec.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListVim.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListNeznal.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
        Me.ImageListPredchozi.Images.AddRange(New System.Drawing.Image() {okno, okno, okno})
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
        'LabelPocet
        '
        Me.LabelPocet.Location = New System.Drawing.Point(400, 20)
        Me.LabelPocet.Name = "LabelPocet"
        Me.LabelPocet.Size = New System.Drawing.Size(100, 20)
        '
        'LabelText
        '
        Me.LabelText.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.LabelText.Location = New System.Drawing.Point(20, 70)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(860, 60)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "Komentář:"
        '
        'LabelKomen
        '
        Me.LabelKomen.Location = New System.Drawing.Point(110, 135)
        Me.LabelKomen.Name = "LabelKomen"
        Me.LabelKomen.Size = New System.Drawing.Size(770, 20)
        '
        'LabelCes
        '
        Me.LabelCes.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.LabelCes.Location = New System.Drawing.Point(20, 170)
        Me.LabelCes.Name = "LabelCes"
        Me.LabelCes.Size = New System.Drawing.Size(860, 60)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 235)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.Text = "Komentář:"
        '
        'LabelCesKom
        '
        Me.LabelCesKom.Location = New System.Drawing.Point(110, 235)
        Me.LabelCesKom.Name = "LabelCesKom"
        Me.LabelCesKom.Size = New System.Drawing.Size(770, 20)
        '
        'ButtonVim
        '
        Me.ButtonVim.Image = Me.ImageListVim.Images(0)
        Me.ButtonVim.Location = New System.Drawing.Point(20, 280)
        Me.ButtonVim.Name = "ButtonVim"
        Me.ButtonVim.Size = New System.Drawing.Size(60, 40)
        Me.ButtonVim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonNevim
        '
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images(0)
        Me.ButtonNevim.Location = New System.Drawing.Point(90, 280)
        Me.ButtonNevim.Name = "ButtonNevim"
        Me.ButtonNevim.Size = New System.Drawing.Size(60, 40)
        Me.ButtonNevim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPredchoziNeznal
        '
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images(0)
        Me.ButtonPredchoziNeznal.Location = New System.Drawing.Point(160, 280)
        Me.ButtonPredchoziNeznal.Name = "ButtonPredchoziNeznal"
        Me.ButtonPredchoziNeznal.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPredchoziNeznal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPlay
        '
        Me.ButtonPlay.Image = Me.ImageListPlay.Images(0)
        Me.ButtonPlay.Location = New System.Drawing.Point(260, 280)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonRecord
        '
        Me.ButtonRecord.Image = Me.ImageListRec.Images(0)
        Me.ButtonRecord.Location = New System.Drawing.Point(330, 280)
        Me.ButtonRecord.Name = "ButtonRecord"
        Me.ButtonRecord.Size = New System.Drawing.Size(60, 40)
        Me.ButtonRecord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButtonPlayUzivatel
        '
        Me.ButtonPlayUzivatel.Image = Me.ImageListRecPlay.Images(0)
        Me.ButtonPlayUzivatel.Location = New System.Drawing.Point(400, 280)
        Me.ButtonPlayUzivatel.Name = "ButtonPlayUzivatel"
        Me.ButtonPlayUzivatel.Size = New System.Drawing.Size(60, 40)
        Me.ButtonPlayUzivatel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CheckBoxZkrytTextAng
        '
        Me.CheckBoxZkrytTextAng.Location = New System.Drawing.Point(20, 340)
        Me.CheckBoxZkrytTextAng.Name = "CheckBoxZkrytTextAng"
        Me.CheckBoxZkrytTextAng.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxZkrytTextAng.Text = "Skrýt text otázky"
        '
        'CheckBoxZkrytTextCes
        '
        Me.CheckBoxZkrytTextCes.Location = New System.Drawing.Point(180, 340)
        Me.CheckBoxZkrytTextCes.Name = "CheckBoxZkrytTextCes"
        Me.CheckBoxZkrytTextCes.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxZkrytTextCes.Text = "Skrýt text odpovědi"
        '
        'CheckBoxZkrytKomAng
        '
        Me.CheckBoxZkrytKomAng.Location = New System.Drawing.Point(340, 340)
        Me.CheckBoxZkrytKomAng.Name = "CheckBoxZkrytKomAng"
        Me.CheckBoxZkrytKomAng.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxZkrytKomAng.Text = "Skrýt komentáře"
        '
        'CBZvuk
        '
        Me.CBZvuk.Location = New System.Drawing.Point(500, 340)
        Me.CBZvuk.Name = "CBZvuk"
        Me.CBZvuk.Size = New System.Drawing.Size(150, 24)
        Me.CBZvuk.Text = "Vypnout zvuk"
        '
        'TrackBarMeziDvojici
        '
        Me.TrackBarMeziDvojici.Location = New System.Drawing.Point(20, 380)
        Me.TrackBarMeziDvojici.Name = "TrackBarMeziDvojici"
        Me.TrackBarMeziDvojici.Size = New System.Drawing.Size(200, 45)
        '
        'LabelMeziDvojici
        '
        Me.LabelMeziDvojici.Location = New System.Drawing.Point(230, 390)
        Me.LabelMeziDvojici.Name = "LabelMeziDvojici"
        Me.LabelMeziDvojici.Size = New System.Drawing.Size(60, 20)
        '
        'FormZkouseniPomalu
        '
        Me.ClientSize = New System.Drawing.Size(900, 630)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonHlavniMenu, Me.ButtonMenu, Me.ButtonHelp, Me.ButtonKonec, Me.LabelPocet, Me.LabelText, Me.Label4, Me.LabelKomen, Me.LabelCes, Me.Label7, Me.LabelCesKom, Me.ButtonVim, Me.ButtonNevim, Me.ButtonPredchoziNeznal, Me.ButtonPlay, Me.ButtonRecord, Me.ButtonPlayUzivatel, Me.CheckBoxZkrytTextAng, Me.CheckBoxZkrytTextCes, Me.CheckBoxZkrytKomAng, Me.CBZvuk, Me.TrackBarMeziDvojici, Me.LabelMeziDvojici})
        Me.Name = "FormZkouseniPomalu"
        Me.Text = "Zkoušení"
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
