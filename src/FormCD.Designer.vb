Partial Class FormCD
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonVytvorCD As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxZpu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioCA As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAC As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioVybrane As System.Windows.Forms.RadioButton
    Friend WithEvents RadioVse As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioNahodne As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPostupne As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents LabelMeziSlovicky As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ComboAnglicky As System.Windows.Forms.PictureBox
    Friend WithEvents ComboCesky As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListSpust As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMinimalizovat As System.Windows.Forms.ImageList
    Friend WithEvents Radio121 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTest As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DataGrid = New System.Windows.Forms.DataGrid
        Me.GroupBoxZpu = New System.Windows.Forms.GroupBox
        Me.RadioAC = New System.Windows.Forms.RadioButton
        Me.RadioCA = New System.Windows.Forms.RadioButton
        Me.Radio121 = New System.Windows.Forms.RadioButton
        Me.RadioTest = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioVse = New System.Windows.Forms.RadioButton
        Me.RadioVybrane = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioPostupne = New System.Windows.Forms.RadioButton
        Me.RadioNahodne = New System.Windows.Forms.RadioButton
        Me.TrackBarMeziSLovicky = New System.Windows.Forms.TrackBar
        Me.TrackBarMeziDvojici = New System.Windows.Forms.TrackBar
        Me.LabelMeziSlovicky = New System.Windows.Forms.Label
        Me.LabelMeziDvojici = New System.Windows.Forms.Label
        Me.ComboAnglicky = New System.Windows.Forms.PictureBox
        Me.ComboCesky = New System.Windows.Forms.PictureBox
        Me.ButtonVytvorCD = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.ImageListOpakovat = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListSpust = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterLekce = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.AdapterSlovicka = New System.Data.OleDb.OleDbDataAdapter
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarMeziSLovicky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxZpu.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageLists: placeholder images, as many as the highest index read plus one
        '
        For i As Integer = 0 To 5
            Me.ImageListOpakovat.Images.Add(Global.rennelor.My.Resources.Resources.okno)
        Next
        For i As Integer = 0 To 2
            Me.ImageListSpust.Images.Add(Global.rennelor.My.Resources.Resources.okno)
            Me.ImageListHelp.Images.Add(Global.rennelor.My.Resources.Resources.okno)
            Me.ImageListMenu.Images.Add(Global.rennelor.My.Resources.Resources.okno)
            Me.ImageListKonec.Images.Add(Global.rennelor.My.Resources.Resources.okno)
        Next
        '
        'DataGrid
        '
        Me.DataGrid.CaptionVisible = False
        Me.DataGrid.DataMember = ""
        Me.DataGrid.Location = New System.Drawing.Point(20, 20)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(620, 380)
        Me.DataGrid.TabIndex = 0
        '
        'GroupBoxZpu
        '
        Me.GroupBoxZpu.Controls.Add(Me.RadioAC)
        Me.GroupBoxZpu.Controls.Add(Me.RadioCA)
        Me.GroupBoxZpu.Controls.Add(Me.Radio121)
        Me.GroupBoxZpu.Controls.Add(Me.RadioTest)
        Me.GroupBoxZpu.Location = New System.Drawing.Point(660, 20)
        Me.GroupBoxZpu.Name = "GroupBoxZpu"
        Me.GroupBoxZpu.Size = New System.Drawing.Size(220, 125)
        Me.GroupBoxZpu.TabIndex = 1
        Me.GroupBoxZpu.TabStop = False
        Me.GroupBoxZpu.Text = "Pořadí jazyků"
        '
        'RadioAC
        '
        Me.RadioAC.Location = New System.Drawing.Point(10, 20)
        Me.RadioAC.Name = "RadioAC"
        Me.RadioAC.Size = New System.Drawing.Size(200, 22)
        Me.RadioAC.TabIndex = 0
        Me.RadioAC.Text = "cizí - česky"
        '
        'RadioCA
        '
        Me.RadioCA.Location = New System.Drawing.Point(10, 45)
        Me.RadioCA.Name = "RadioCA"
        Me.RadioCA.Size = New System.Drawing.Size(200, 22)
        Me.RadioCA.TabIndex = 1
        Me.RadioCA.Text = "česky - cizí"
        '
        'Radio121
        '
        Me.Radio121.Location = New System.Drawing.Point(10, 70)
        Me.Radio121.Name = "Radio121"
        Me.Radio121.Size = New System.Drawing.Size(200, 22)
        Me.Radio121.TabIndex = 2
        Me.Radio121.Text = "cizí - česky - cizí"
        '
        'RadioTest
        '
        Me.RadioTest.Location = New System.Drawing.Point(10, 95)
        Me.RadioTest.Name = "RadioTest"
        Me.RadioTest.Size = New System.Drawing.Size(200, 22)
        Me.RadioTest.TabIndex = 3
        Me.RadioTest.Text = "test"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioVse)
        Me.GroupBox2.Controls.Add(Me.RadioVybrane)
        Me.GroupBox2.Location = New System.Drawing.Point(660, 155)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 75)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Slovíčka"
        '
        'RadioVse
        '
        Me.RadioVse.Location = New System.Drawing.Point(10, 20)
        Me.RadioVse.Name = "RadioVse"
        Me.RadioVse.Size = New System.Drawing.Size(200, 22)
        Me.RadioVse.TabIndex = 0
        Me.RadioVse.Text = "všechna"
        '
        'RadioVybrane
        '
        Me.RadioVybrane.Location = New System.Drawing.Point(10, 45)
        Me.RadioVybrane.Name = "RadioVybrane"
        Me.RadioVybrane.Size = New System.Drawing.Size(200, 22)
        Me.RadioVybrane.TabIndex = 1
        Me.RadioVybrane.Text = "jen problémová"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioPostupne)
        Me.GroupBox1.Controls.Add(Me.RadioNahodne)
        Me.GroupBox1.Location = New System.Drawing.Point(660, 240)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 75)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pořadí slovíček"
        '
        'RadioPostupne
        '
        Me.RadioPostupne.Location = New System.Drawing.Point(10, 20)
        Me.RadioPostupne.Name = "RadioPostupne"
        Me.RadioPostupne.Size = New System.Drawing.Size(200, 22)
        Me.RadioPostupne.TabIndex = 0
        Me.RadioPostupne.Text = "postupně"
        '
        'RadioNahodne
        '
        Me.RadioNahodne.Location = New System.Drawing.Point(10, 45)
        Me.RadioNahodne.Name = "RadioNahodne"
        Me.RadioNahodne.Size = New System.Drawing.Size(200, 22)
        Me.RadioNahodne.TabIndex = 1
        Me.RadioNahodne.Text = "náhodně"
        '
        'ComboAnglicky
        '
        Me.ComboAnglicky.Image = Me.ImageListOpakovat.Images.Item(0)
        Me.ComboAnglicky.Location = New System.Drawing.Point(660, 330)
        Me.ComboAnglicky.Name = "ComboAnglicky"
        Me.ComboAnglicky.Size = New System.Drawing.Size(48, 48)
        Me.ComboAnglicky.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ComboAnglicky.TabStop = False
        '
        'ComboCesky
        '
        Me.ComboCesky.Image = Me.ImageListOpakovat.Images.Item(0)
        Me.ComboCesky.Location = New System.Drawing.Point(720, 330)
        Me.ComboCesky.Name = "ComboCesky"
        Me.ComboCesky.Size = New System.Drawing.Size(48, 48)
        Me.ComboCesky.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ComboCesky.TabStop = False
        '
        'TrackBarMeziSLovicky
        '
        Me.TrackBarMeziSLovicky.LargeChange = 2
        Me.TrackBarMeziSLovicky.Location = New System.Drawing.Point(20, 420)
        Me.TrackBarMeziSLovicky.Maximum = 10
        Me.TrackBarMeziSLovicky.Minimum = 1
        Me.TrackBarMeziSLovicky.Name = "TrackBarMeziSLovicky"
        Me.TrackBarMeziSLovicky.Size = New System.Drawing.Size(250, 45)
        Me.TrackBarMeziSLovicky.TabIndex = 4
        Me.TrackBarMeziSLovicky.Value = 2
        '
        'LabelMeziSlovicky
        '
        Me.LabelMeziSlovicky.Location = New System.Drawing.Point(280, 425)
        Me.LabelMeziSlovicky.Name = "LabelMeziSlovicky"
        Me.LabelMeziSlovicky.Size = New System.Drawing.Size(60, 20)
        '
        'TrackBarMeziDvojici
        '
        Me.TrackBarMeziDvojici.LargeChange = 2
        Me.TrackBarMeziDvojici.Location = New System.Drawing.Point(360, 420)
        Me.TrackBarMeziDvojici.Maximum = 10
        Me.TrackBarMeziDvojici.Minimum = 1
        Me.TrackBarMeziDvojici.Name = "TrackBarMeziDvojici"
        Me.TrackBarMeziDvojici.Size = New System.Drawing.Size(250, 45)
        Me.TrackBarMeziDvojici.TabIndex = 5
        Me.TrackBarMeziDvojici.Value = 4
        '
        'LabelMeziDvojici
        '
        Me.LabelMeziDvojici.Location = New System.Drawing.Point(620, 425)
        Me.LabelMeziDvojici.Name = "LabelMeziDvojici"
        Me.LabelMeziDvojici.Size = New System.Drawing.Size(60, 20)
        '
        'ButtonVytvorCD
        '
        Me.ButtonVytvorCD.Image = Me.ImageListSpust.Images.Item(0)
        Me.ButtonVytvorCD.Location = New System.Drawing.Point(20, 520)
        Me.ButtonVytvorCD.Name = "ButtonVytvorCD"
        Me.ButtonVytvorCD.Size = New System.Drawing.Size(64, 64)
        Me.ButtonVytvorCD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonVytvorCD.TabStop = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(0)
        Me.ButtonHelp.Location = New System.Drawing.Point(660, 520)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(48, 48)
        Me.ButtonHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.TabStop = False
        '
        'ButtonMenu
        '
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(0)
        Me.ButtonMenu.Location = New System.Drawing.Point(720, 520)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonMenu.Size = New System.Drawing.Size(48, 48)
        Me.ButtonMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.TabStop = False
        '
        'ButtonKonec
        '
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(0)
        Me.ButtonKonec.Location = New System.Drawing.Point(780, 520)
        Me.ButtonKonec.Name = "ButtonKonec"
        Me.ButtonKonec.Size = New System.Drawing.Size(48, 48)
        Me.ButtonKonec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.TabStop = False
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT cislekce, id, nazevlekce, smazat FROM lekce WHERE (smazat = '0')"
        Me.OleDbSelectCommand1.Connection = Me.Connection
        '
        'AdapterLekce
        '
        Me.AdapterLekce.SelectCommand = Me.OleDbSelectCommand1
        Me.AdapterLekce.TableMappings.Add("Table", "lekce")
        '
        'AdapterSlovicka
        '
        Me.AdapterSlovicka.TableMappings.Add("Table", "slovicka")
        '
        'FormCD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.GroupBoxZpu)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboAnglicky)
        Me.Controls.Add(Me.ComboCesky)
        Me.Controls.Add(Me.TrackBarMeziSLovicky)
        Me.Controls.Add(Me.LabelMeziSlovicky)
        Me.Controls.Add(Me.TrackBarMeziDvojici)
        Me.Controls.Add(Me.LabelMeziDvojici)
        Me.Controls.Add(Me.ButtonVytvorCD)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonMenu)
        Me.Controls.Add(Me.ButtonKonec)
        Me.Name = "FormCD"
        Me.Text = "Zvukové soubory lekcí"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarMeziSLovicky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxZpu.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
