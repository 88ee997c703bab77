Imports licence.nastaveni
Imports licence.kontext

Partial Public Class FormSkouseniStres
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterZkouseni = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.AdapterSaveStres = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand3 = New System.Data.OleDb.OleDbCommand
        Me.AdapterSaveStresNeznal = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand4 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand4 = New System.Data.OleDb.OleDbCommand
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeziSlovicky = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMeziDvojici = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDialog = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipAu = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListStop = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPredchozi = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListNeznal = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListVim = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPredchoziMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonVim = New System.Windows.Forms.PictureBox
        Me.ButtonNevim = New System.Windows.Forms.PictureBox
        Me.ButtonPredchoziNeznal = New System.Windows.Forms.PictureBox
        Me.ButtonPauze = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonHlavniMenu = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.LabelText = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelKomen = New System.Windows.Forms.Label
        Me.LabelCes = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabelCesKom = New System.Windows.Forms.Label
        Me.LabelPocet = New System.Windows.Forms.Label
        Me.TrackBarMeziSlovicky = New System.Windows.Forms.TrackBar
        Me.LabelMeziSlovicky = New System.Windows.Forms.Label
        Me.TrackBarMeziDvojici = New System.Windows.Forms.TrackBar
        Me.LabelMeziDvojici = New System.Windows.Forms.Label
        Me.CheckBoxZkrytTextAng = New System.Windows.Forms.CheckBox
        Me.CheckBoxZkrytTextCes = New System.Windows.Forms.CheckBox
        Me.CheckBoxZkrytKomAng = New System.Windows.Forms.CheckBox
        Me.CBZvuk = New System.Windows.Forms.CheckBox
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdapterZkouseni
        '
        Me.AdapterZkouseni.TableMappings.Add("Table", "slovicka")
        Me.AdapterZkouseni.UpdateCommand = Me.OleDbUpdateCommand1
        Me.OleDbUpdateCommand1.CommandText = "UPDATE slovicka SET spatne = ?, kolikratspatne = ?, save = ?, saveneznal = ? WHERE (id = ?)"
        Me.OleDbUpdateCommand1.Connection = Me.Connection
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("spatne", System.Data.OleDb.OleDbType.SmallInt, 0, "spatne"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("kolikratspatne", System.Data.OleDb.OleDbType.SmallInt, 0, "kolikratspatne"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("save", System.Data.OleDb.OleDbType.Integer, 0, "save"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("saveneznal", System.Data.OleDb.OleDbType.Integer, 0, "saveneznal"))
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'AdapterSaveStres
        '
        Me.AdapterSaveStres.TableMappings.Add("Table", "savestres")
        Me.AdapterSaveStres.InsertCommand = Me.OleDbInsertCommand3
        Me.AdapterSaveStres.DeleteCommand = Me.OleDbDeleteCommand3
        Me.OleDbInsertCommand3.CommandText = "INSERT INTO savestres (id) VALUES (?)"
        Me.OleDbInsertCommand3.Connection = Me.Connection
        Me.OleDbInsertCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer, 0, "id"))
        Me.OleDbDeleteCommand3.CommandText = "DELETE FROM savestres WHERE (id = ?)"
        Me.OleDbDeleteCommand3.Connection = Me.Connection
        Me.OleDbDeleteCommand3.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'AdapterSaveStresNeznal
        '
        Me.AdapterSaveStresNeznal.TableMappings.Add("Table", "savestresneznal")
        Me.AdapterSaveStresNeznal.InsertCommand = Me.OleDbInsertCommand4
        Me.AdapterSaveStresNeznal.DeleteCommand = Me.OleDbDeleteCommand4
        Me.OleDbInsertCommand4.CommandText = "INSERT INTO savestresneznal (id) VALUES (?)"
        Me.OleDbInsertCommand4.Connection = Me.Connection
        Me.OleDbInsertCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer, 0, "id"))
        Me.OleDbDeleteCommand4.CommandText = "DELETE FROM savestresneznal WHERE (id = ?)"
        Me.OleDbDeleteCommand4.Connection = Me.Connection
        Me.OleDbDeleteCommand4.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'Timer, TimerMeziSlovicky, TimerMeziDvojici, TimerDialog
        '
        Me.Timer.Interval = 3000
        Me.TimerMeziSlovicky.Interval = 1000
        Me.TimerMeziDvojici.Interval = 1000
        Me.TimerDialog.Interval = 100
        '
        'ImageLists (ImageListStop 0-3, the others 0-2)
        '
        For Each seznam As System.Windows.Forms.ImageList In New System.Windows.Forms.ImageList() {Me.ImageListStop, Me.ImageListPredchozi, Me.ImageListNeznal, Me.ImageListVim, Me.ImageListMenu, Me.ImageListKonec, Me.ImageListHelp, Me.ImageListPredchoziMenu}
            seznam.ImageSize = New System.Drawing.Size(16, 16)
            For obrazek As Integer = 0 To 2
                seznam.Images.Add(Global.rennelor.My.Resources.okno)
            Next
        Next
        Me.ImageListStop.Images.Add(Global.rennelor.My.Resources.okno)
        '
        'ButtonVim, ButtonNevim, ButtonPredchoziNeznal, ButtonPauze
        '
        Me.ButtonVim.Location = New System.Drawing.Point(24, 400)
        Me.ButtonVim.Size = New System.Drawing.Size(48, 48)
        Me.ButtonVim.Image = Me.ImageListVim.Images(0)
        Me.ButtonVim.Name = "ButtonVim"
        Me.ButtonNevim.Location = New System.Drawing.Point(88, 400)
        Me.ButtonNevim.Size = New System.Drawing.Size(48, 48)
        Me.ButtonNevim.Image = Me.ImageListNeznal.Images(0)
        Me.ButtonNevim.Name = "ButtonNevim"
        Me.ButtonPredchoziNeznal.Location = New System.Drawing.Point(152, 400)
        Me.ButtonPredchoziNeznal.Size = New System.Drawing.Size(48, 48)
        Me.ButtonPredchoziNeznal.Image = Me.ImageListPredchozi.Images(0)
        Me.ButtonPredchoziNeznal.Name = "ButtonPredchoziNeznal"
        Me.ButtonPauze.Location = New System.Drawing.Point(216, 400)
        Me.ButtonPauze.Size = New System.Drawing.Size(48, 48)
        Me.ButtonPauze.Image = Me.ImageListStop.Images(0)
        Me.ButtonPauze.Name = "ButtonPauze"
        '
        'ButtonMenu, ButtonHlavniMenu, ButtonHelp, ButtonKonec
        '
        Me.ButtonMenu.Location = New System.Drawing.Point(24, 16)
        Me.ButtonMenu.Size = New System.Drawing.Size(48, 48)
        Me.ButtonMenu.Image = Me.ImageListPredchoziMenu.Images(0)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonHlavniMenu.Location = New System.Drawing.Point(88, 16)
        Me.ButtonHlavniMenu.Size = New System.Drawing.Size(48, 48)
        Me.ButtonHlavniMenu.Image = Me.ImageListMenu.Images(0)
        Me.ButtonHlavniMenu.Name = "ButtonHlavniMenu"
        Me.ButtonHelp.Location = New System.Drawing.Point(152, 16)
        Me.ButtonHelp.Size = New System.Drawing.Size(48, 48)
        Me.ButtonHelp.Image = Me.ImageListHelp.Images(0)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonKonec.Location = New System.Drawing.Point(216, 16)
        Me.ButtonKonec.Size = New System.Drawing.Size(48, 48)
        Me.ButtonKonec.Image = Me.ImageListKonec.Images(0)
        Me.ButtonKonec.Name = "ButtonKonec"
        '
        'LabelText, Label3, LabelKomen, LabelCes, Label7, LabelCesKom, LabelPocet
        '
        Me.LabelText.Location = New System.Drawing.Point(24, 96)
        Me.LabelText.Size = New System.Drawing.Size(600, 40)
        Me.LabelText.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        Me.LabelText.Name = "LabelText"
        Me.Label3.Location = New System.Drawing.Point(24, 144)
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.Name = "Label3"
        Me.LabelKomen.Location = New System.Drawing.Point(104, 144)
        Me.LabelKomen.Size = New System.Drawing.Size(520, 24)
        Me.LabelKomen.Name = "LabelKomen"
        Me.LabelCes.Location = New System.Drawing.Point(24, 200)
        Me.LabelCes.Size = New System.Drawing.Size(600, 40)
        Me.LabelCes.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        Me.LabelCes.Name = "LabelCes"
        Me.Label7.Location = New System.Drawing.Point(24, 248)
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.Name = "Label7"
        Me.LabelCesKom.Location = New System.Drawing.Point(104, 248)
        Me.LabelCesKom.Size = New System.Drawing.Size(520, 24)
        Me.LabelCesKom.Name = "LabelCesKom"
        Me.LabelPocet.Location = New System.Drawing.Point(24, 296)
        Me.LabelPocet.Size = New System.Drawing.Size(120, 24)
        Me.LabelPocet.Name = "LabelPocet"
        '
        'TrackBarMeziSlovicky, LabelMeziSlovicky, TrackBarMeziDvojici, LabelMeziDvojici
        '
        Me.TrackBarMeziSlovicky.Location = New System.Drawing.Point(24, 336)
        Me.TrackBarMeziSlovicky.Size = New System.Drawing.Size(200, 45)
        Me.TrackBarMeziSlovicky.Name = "TrackBarMeziSlovicky"
        Me.LabelMeziSlovicky.Location = New System.Drawing.Point(232, 336)
        Me.LabelMeziSlovicky.Size = New System.Drawing.Size(60, 24)
        Me.LabelMeziSlovicky.Name = "LabelMeziSlovicky"
        Me.TrackBarMeziDvojici.Location = New System.Drawing.Point(312, 336)
        Me.TrackBarMeziDvojici.Size = New System.Drawing.Size(200, 45)
        Me.TrackBarMeziDvojici.Name = "TrackBarMeziDvojici"
        Me.LabelMeziDvojici.Location = New System.Drawing.Point(520, 336)
        Me.LabelMeziDvojici.Size = New System.Drawing.Size(60, 24)
        Me.LabelMeziDvojici.Name = "LabelMeziDvojici"
        '
        'CheckBoxZkrytTextAng, CheckBoxZkrytTextCes, CheckBoxZkrytKomAng, CBZvuk
        '
        Me.CheckBoxZkrytTextAng.Location = New System.Drawing.Point(24, 464)
        Me.CheckBoxZkrytTextAng.Size = New System.Drawing.Size(160, 24)
        Me.CheckBoxZkrytTextAng.Name = "CheckBoxZkrytTextAng"
        Me.CheckBoxZkrytTextAng.Text = "Skrýt otázku"
        Me.CheckBoxZkrytTextCes.Location = New System.Drawing.Point(192, 464)
        Me.CheckBoxZkrytTextCes.Size = New System.Drawing.Size(160, 24)
        Me.CheckBoxZkrytTextCes.Name = "CheckBoxZkrytTextCes"
        Me.CheckBoxZkrytTextCes.Text = "Skrýt odpověď"
        Me.CheckBoxZkrytKomAng.Location = New System.Drawing.Point(360, 464)
        Me.CheckBoxZkrytKomAng.Size = New System.Drawing.Size(160, 24)
        Me.CheckBoxZkrytKomAng.Name = "CheckBoxZkrytKomAng"
        Me.CheckBoxZkrytKomAng.Text = "Skrýt komentář"
        Me.CBZvuk.Location = New System.Drawing.Point(528, 464)
        Me.CBZvuk.Size = New System.Drawing.Size(160, 24)
        Me.CBZvuk.Name = "CBZvuk"
        Me.CBZvuk.Text = "Vypnout zvuk"
        '
        'FormSkouseniStres
        '
        Me.ClientSize = New System.Drawing.Size(900, 640)
        Me.Controls.Add(Me.ButtonVim)
        Me.Controls.Add(Me.ButtonNevim)
        Me.Controls.Add(Me.ButtonPredchoziNeznal)
        Me.Controls.Add(Me.ButtonPauze)
        Me.Controls.Add(Me.ButtonMenu)
        Me.Controls.Add(Me.ButtonHlavniMenu)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonKonec)
        Me.Controls.Add(Me.LabelText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelKomen)
        Me.Controls.Add(Me.LabelCes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabelCesKom)
        Me.Controls.Add(Me.LabelPocet)
        Me.Controls.Add(Me.TrackBarMeziSlovicky)
        Me.Controls.Add(Me.LabelMeziSlovicky)
        Me.Controls.Add(Me.TrackBarMeziDvojici)
        Me.Controls.Add(Me.LabelMeziDvojici)
        Me.Controls.Add(Me.CheckBoxZkrytTextAng)
        Me.Controls.Add(Me.CheckBoxZkrytTextCes)
        Me.Controls.Add(Me.CheckBoxZkrytKomAng)
        Me.Controls.Add(Me.CBZvuk)
        Me.Name = "FormSkouseniStres"
        Me.Text = "Zkoušení"
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
