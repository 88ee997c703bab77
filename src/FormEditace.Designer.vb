Partial Class FormEditace
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonSmazat As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHledej As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonNovaLekce As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPrejmenuj As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSmazLekci As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVse As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPridej As System.Windows.Forms.Button
    Friend WithEvents CheckBoxCesKom As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxVypnoutKomen As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label
    Friend WithEvents LabelAngKom As System.Windows.Forms.Label
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents LabelAng As System.Windows.Forms.Label
    Friend WithEvents LabelPocet As System.Windows.Forms.Label
    Friend WithEvents LabelDatum As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTiped As System.Windows.Forms.ToolTip
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPridej As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSmazLekci As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPrejmenuj As System.Windows.Forms.ImageList
    Friend WithEvents ImageListNova As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHledej As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSmaz As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVse As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ButtonNovLek As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListNovLek As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterSlovicka = New System.Data.OleDb.OleDbDataAdapter
        Me.AdapterLekce = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUpdateCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDeleteCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbInsertCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbUpdateCommand2 = New System.Data.OleDb.OleDbCommand
        Me.DataSetSlovicka = New rennelor.DataSetSlovicka
        Me.DataSetLekce = New rennelor.DataSetLekce
        Me.DataGrid = New System.Windows.Forms.DataGrid
        Me.ComboBoxLekce = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelPocet = New System.Windows.Forms.Label
        Me.LabelDatum = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioRadAng = New System.Windows.Forms.RadioButton
        Me.RadioRadCes = New System.Windows.Forms.RadioButton
        Me.RadioRadAngK = New System.Windows.Forms.RadioButton
        Me.RadioRadCesK = New System.Windows.Forms.RadioButton
        Me.CheckBoxVypnoutKomen = New System.Windows.Forms.CheckBox
        Me.CheckBoxCesKom = New System.Windows.Forms.CheckBox
        Me.LabelAng = New System.Windows.Forms.Label
        Me.LabelCes = New System.Windows.Forms.Label
        Me.LabelAngKom = New System.Windows.Forms.Label
        Me.LabelCesKom = New System.Windows.Forms.Label
        Me.TextAng = New System.Windows.Forms.TextBox
        Me.TextCes = New System.Windows.Forms.TextBox
        Me.TextAngKom = New System.Windows.Forms.TextBox
        Me.TextCesKom = New System.Windows.Forms.TextBox
        Me.ButtonPridej = New System.Windows.Forms.Button
        Me.ButtonSmazat = New System.Windows.Forms.PictureBox
        Me.ButtonHledej = New System.Windows.Forms.PictureBox
        Me.ButtonNovaLekce = New System.Windows.Forms.PictureBox
        Me.ButtonPrejmenuj = New System.Windows.Forms.PictureBox
        Me.ButtonSmazLekci = New System.Windows.Forms.PictureBox
        Me.ButtonNovLek = New System.Windows.Forms.PictureBox
        Me.ButtonVse = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.ImageListSmaz = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHledej = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListNova = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPrejmenuj = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListSmazLekci = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListNovLek = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListVse = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListPridej = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTiped = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataSetSlovicka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetLekce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdapterSlovicka: the select commands are set by the code before each Fill; the insert
        'sends no id (the database numbers the rows), update and delete find the row by its
        'original id.
        '
        Me.AdapterSlovicka.TableMappings.Add("Table", "slovicka")
        Me.AdapterSlovicka.InsertCommand = Me.OleDbInsertCommand1
        Me.AdapterSlovicka.UpdateCommand = Me.OleDbUpdateCommand1
        Me.AdapterSlovicka.DeleteCommand = Me.OleDbDeleteCommand1
        Me.OleDbInsertCommand1.Connection = Me.Connection
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO slovicka (cislekce, ang, ces, angkomentar, ceskomentar, poradi, spatne, kolikratspatne, frekvenceopakovani, smazat, zvukang, zvukces, nahranoang, nahranoces, zkouset) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        For Each sloupec As String In New String() {"cislekce", "ang", "ces", "angkomentar", "ceskomentar", "poradi", "spatne", "kolikratspatne", "frekvenceopakovani", "smazat", "zvukang", "zvukces", "nahranoang", "nahranoces", "zkouset"}
            Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter(sloupec, System.Data.OleDb.OleDbType.VarWChar, 0, sloupec))
        Next
        Me.OleDbUpdateCommand1.Connection = Me.Connection
        Me.OleDbUpdateCommand1.CommandText = "UPDATE slovicka SET ang = ?, ces = ?, angkomentar = ?, ceskomentar = ?, smazat = ?, zkouset = ? WHERE (id = ?)"
        For Each sloupec As String In New String() {"ang", "ces", "angkomentar", "ceskomentar", "smazat", "zkouset"}
            Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter(sloupec, System.Data.OleDb.OleDbType.VarWChar, 0, sloupec))
        Next
        Me.OleDbUpdateCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        Me.OleDbDeleteCommand1.Connection = Me.Connection
        Me.OleDbDeleteCommand1.CommandText = "DELETE FROM slovicka WHERE (id = ?)"
        Me.OleDbDeleteCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'AdapterLekce
        '
        Me.AdapterLekce.TableMappings.Add("Table", "lekce")
        Me.AdapterLekce.InsertCommand = Me.OleDbInsertCommand2
        Me.AdapterLekce.UpdateCommand = Me.OleDbUpdateCommand2
        Me.OleDbInsertCommand2.Connection = Me.Connection
        Me.OleDbInsertCommand2.CommandText = "INSERT INTO lekce (cislekce, nazevlekce, smazat, datum) VALUES (?, ?, ?, ?)"
        For Each sloupec As String In New String() {"cislekce", "nazevlekce", "smazat", "datum"}
            Me.OleDbInsertCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter(sloupec, System.Data.OleDb.OleDbType.VarWChar, 0, sloupec))
        Next
        Me.OleDbUpdateCommand2.Connection = Me.Connection
        Me.OleDbUpdateCommand2.CommandText = "UPDATE lekce SET nazevlekce = ?, smazat = ? WHERE (id = ?)"
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("nazevlekce", System.Data.OleDb.OleDbType.VarWChar, 0, "nazevlekce"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("smazat", System.Data.OleDb.OleDbType.VarWChar, 0, "smazat"))
        Me.OleDbUpdateCommand2.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_id", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "id", System.Data.DataRowVersion.Original, Nothing))
        '
        'DataSetSlovicka, DataSetLekce
        '
        Me.DataSetSlovicka.DataSetName = "DataSetSlovicka"
        Me.DataSetLekce.DataSetName = "DataSetLekce"
        '
        'Label1, ComboBoxLekce
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Lekce:"
        Me.ComboBoxLekce.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLekce.Location = New System.Drawing.Point(60, 10)
        Me.ComboBoxLekce.Name = "ComboBoxLekce"
        Me.ComboBoxLekce.Size = New System.Drawing.Size(400, 21)
        '
        'Label4, LabelDatum, Label3, LabelPocet
        '
        Me.Label4.Location = New System.Drawing.Point(480, 12)
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Text = "Datum:"
        Me.LabelDatum.Location = New System.Drawing.Point(530, 12)
        Me.LabelDatum.Name = "LabelDatum"
        Me.LabelDatum.Size = New System.Drawing.Size(140, 20)
        Me.Label3.Location = New System.Drawing.Point(680, 12)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Počet slovíček:"
        Me.LabelPocet.Location = New System.Drawing.Point(780, 12)
        Me.LabelPocet.Name = "LabelPocet"
        Me.LabelPocet.Size = New System.Drawing.Size(60, 20)
        '
        'DataGrid
        '
        Me.DataGrid.CaptionVisible = False
        Me.DataGrid.DataMember = ""
        Me.DataGrid.Location = New System.Drawing.Point(10, 40)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(880, 330)
        '
        'GroupBox1: the sort order
        '
        Me.GroupBox1.Controls.Add(Me.RadioRadAng)
        Me.GroupBox1.Controls.Add(Me.RadioRadCes)
        Me.GroupBox1.Controls.Add(Me.RadioRadAngK)
        Me.GroupBox1.Controls.Add(Me.RadioRadCesK)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 378)
        Me.GroupBox1.Size = New System.Drawing.Size(450, 48)
        Me.GroupBox1.Text = "Řadit podle"
        Me.RadioRadAng.Location = New System.Drawing.Point(10, 18)
        Me.RadioRadAng.Name = "RadioRadAng"
        Me.RadioRadAng.Size = New System.Drawing.Size(100, 22)
        Me.RadioRadAng.Text = "Cizí jazyk"
        Me.RadioRadCes.Location = New System.Drawing.Point(115, 18)
        Me.RadioRadCes.Name = "RadioRadCes"
        Me.RadioRadCes.Size = New System.Drawing.Size(80, 22)
        Me.RadioRadCes.Text = "Česky"
        Me.RadioRadAngK.Location = New System.Drawing.Point(200, 18)
        Me.RadioRadAngK.Name = "RadioRadAngK"
        Me.RadioRadAngK.Size = New System.Drawing.Size(120, 22)
        Me.RadioRadAngK.Text = "Komentář/CJ/"
        Me.RadioRadCesK.Location = New System.Drawing.Point(325, 18)
        Me.RadioRadCesK.Name = "RadioRadCesK"
        Me.RadioRadCesK.Size = New System.Drawing.Size(115, 22)
        Me.RadioRadCesK.Text = "Komentář/Č/"
        '
        'CheckBoxVypnoutKomen, CheckBoxCesKom
        '
        Me.CheckBoxVypnoutKomen.Location = New System.Drawing.Point(480, 395)
        Me.CheckBoxVypnoutKomen.Name = "CheckBoxVypnoutKomen"
        Me.CheckBoxVypnoutKomen.Size = New System.Drawing.Size(180, 22)
        Me.CheckBoxVypnoutKomen.Text = "Vypnout komentář/CJ/"
        Me.CheckBoxCesKom.Location = New System.Drawing.Point(670, 395)
        Me.CheckBoxCesKom.Name = "CheckBoxCesKom"
        Me.CheckBoxCesKom.Size = New System.Drawing.Size(180, 22)
        Me.CheckBoxCesKom.Text = "Vypnout komentář/Č/"
        '
        'The fields for a new word
        '
        Me.LabelAng.Location = New System.Drawing.Point(10, 435)
        Me.LabelAng.Size = New System.Drawing.Size(210, 18)
        Me.LabelAng.Text = "Cizí jazyk"
        Me.TextAng.Location = New System.Drawing.Point(10, 455)
        Me.TextAng.Name = "TextAng"
        Me.TextAng.Size = New System.Drawing.Size(210, 20)
        Me.LabelCes.Location = New System.Drawing.Point(230, 435)
        Me.LabelCes.Size = New System.Drawing.Size(210, 18)
        Me.LabelCes.Text = "Česky"
        Me.TextCes.Location = New System.Drawing.Point(230, 455)
        Me.TextCes.Name = "TextCes"
        Me.TextCes.Size = New System.Drawing.Size(210, 20)
        Me.LabelAngKom.Location = New System.Drawing.Point(450, 435)
        Me.LabelAngKom.Size = New System.Drawing.Size(170, 18)
        Me.LabelAngKom.Text = "Komentář/CJ/"
        Me.TextAngKom.Location = New System.Drawing.Point(450, 455)
        Me.TextAngKom.Name = "TextAngKom"
        Me.TextAngKom.Size = New System.Drawing.Size(170, 20)
        Me.LabelCesKom.Location = New System.Drawing.Point(630, 435)
        Me.LabelCesKom.Size = New System.Drawing.Size(170, 18)
        Me.LabelCesKom.Text = "Komentář/Č/"
        Me.TextCesKom.Location = New System.Drawing.Point(630, 455)
        Me.TextCesKom.Name = "TextCesKom"
        Me.TextCesKom.Size = New System.Drawing.Size(170, 20)
        '
        'Button images: blank placeholders, 0 normal, 1 hovered, 2 pressed
        '
        For Each seznam As System.Windows.Forms.ImageList In New System.Windows.Forms.ImageList() {Me.ImageListSmaz, Me.ImageListHledej, Me.ImageListNova, Me.ImageListPrejmenuj, Me.ImageListSmazLekci, Me.ImageListNovLek, Me.ImageListVse, Me.ImageListHelp, Me.ImageListMenu, Me.ImageListKonec, Me.ImageListPridej}
            For i As Integer = 0 To 2
                seznam.Images.Add(Global.rennelor.My.Resources.Resources.okno)
            Next
        Next
        '
        'ButtonPridej
        '
        Me.ButtonPridej.Image = Me.ImageListPridej.Images(0)
        Me.ButtonPridej.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPridej.Location = New System.Drawing.Point(810, 450)
        Me.ButtonPridej.Name = "ButtonPridej"
        Me.ButtonPridej.Size = New System.Drawing.Size(80, 30)
        Me.ButtonPridej.Text = "Přidej"
        '
        'The picture buttons, in one row
        '
        Dim tlacitka() As System.Windows.Forms.PictureBox = {Me.ButtonSmazat, Me.ButtonHledej, Me.ButtonNovaLekce, Me.ButtonPrejmenuj, Me.ButtonSmazLekci, Me.ButtonNovLek, Me.ButtonVse, Me.ButtonHelp, Me.ButtonMenu, Me.ButtonKonec}
        Dim obrazky() As System.Windows.Forms.ImageList = {Me.ImageListSmaz, Me.ImageListHledej, Me.ImageListNova, Me.ImageListPrejmenuj, Me.ImageListSmazLekci, Me.ImageListNovLek, Me.ImageListVse, Me.ImageListHelp, Me.ImageListMenu, Me.ImageListKonec}
        For i As Integer = 0 To tlacitka.Length - 1
            tlacitka(i).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            tlacitka(i).Image = obrazky(i).Images(0)
            tlacitka(i).SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            tlacitka(i).Location = New System.Drawing.Point(10 + 88 * i, 500)
            tlacitka(i).Size = New System.Drawing.Size(80, 40)
            Me.Controls.Add(tlacitka(i))
        Next
        '
        'FormEditace
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxLekce)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabelDatum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelPocet)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBoxVypnoutKomen)
        Me.Controls.Add(Me.CheckBoxCesKom)
        Me.Controls.Add(Me.LabelAng)
        Me.Controls.Add(Me.TextAng)
        Me.Controls.Add(Me.LabelCes)
        Me.Controls.Add(Me.TextCes)
        Me.Controls.Add(Me.LabelAngKom)
        Me.Controls.Add(Me.TextAngKom)
        Me.Controls.Add(Me.LabelCesKom)
        Me.Controls.Add(Me.TextCesKom)
        Me.Controls.Add(Me.ButtonPridej)
        Me.Name = "FormEditace"
        Me.Text = "EuroWord"
        CType(Me.DataSetSlovicka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetLekce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
