Option Explicit On 

Imports System.Windows.Forms

Partial Public Class FormTisk
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterSlovicka = New System.Data.OleDb.OleDbDataAdapter
        Me.AdapterLekce = New System.Data.OleDb.OleDbDataAdapter
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.DataGrid = New System.Windows.Forms.DataGrid
        Me.ButtonTisk = New System.Windows.Forms.PictureBox
        Me.ButtonMenu = New System.Windows.Forms.PictureBox
        Me.ButtonHelp = New System.Windows.Forms.PictureBox
        Me.ButtonKonec = New System.Windows.Forms.PictureBox
        Me.GroupBoxVzhled = New System.Windows.Forms.GroupBox
        Me.RadioTiskA = New System.Windows.Forms.RadioButton
        Me.RadioTiskK = New System.Windows.Forms.RadioButton
        Me.RadioButtonTest = New System.Windows.Forms.RadioButton
        Me.RBRozhodit = New System.Windows.Forms.RadioButton
        Me.ComboBoxPocet = New System.Windows.Forms.PictureBox
        Me.GroupBoxKomen = New System.Windows.Forms.GroupBox
        Me.RadioAno = New System.Windows.Forms.RadioButton
        Me.RadioNe = New System.Windows.Forms.RadioButton
        Me.GroupBoxTisk = New System.Windows.Forms.GroupBox
        Me.RadioVse = New System.Windows.Forms.RadioButton
        Me.RadioNeznal = New System.Windows.Forms.RadioButton
        Me.GBTest = New System.Windows.Forms.GroupBox
        Me.RadioButtonAc = New System.Windows.Forms.RadioButton
        Me.RadioButtonCA = New System.Windows.Forms.RadioButton
        Me.CBZkPoc = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBPocet = New System.Windows.Forms.TextBox
        Me.GroupBoxAudioCD = New System.Windows.Forms.GroupBox
        Me.RTF1 = New System.Windows.Forms.RadioButton
        Me.RTF2 = New System.Windows.Forms.RadioButton
        Me.RTF3 = New System.Windows.Forms.RadioButton
        Me.RTF4 = New System.Windows.Forms.RadioButton
        Me.RTF5 = New System.Windows.Forms.RadioButton
        Me.RTF6 = New System.Windows.Forms.RadioButton
        Me.RTF7 = New System.Windows.Forms.RadioButton
        Me.RTF8 = New System.Windows.Forms.RadioButton
        Me.ToolTipti = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListSpust = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListHelp = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListKonec = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListRepeatS = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListOpakovat = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxVzhled.SuspendLayout()
        Me.GroupBoxKomen.SuspendLayout()
        Me.GroupBoxTisk.SuspendLayout()
        Me.GBTest.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxAudioCD.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdapterSlovicka, AdapterLekce (SelectCommand se nastavuje v kódu)
        '
        Me.AdapterSlovicka.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "slovicka")})
        Me.AdapterLekce.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "lekce")})
        '
        'ImageListy (prázdné obrázky: tlačítka 0-2, počítadla 0-3)
        '
        For i As Integer = 0 To 3
            If i < 3 Then
                Me.ImageListSpust.Images.Add(My.Resources.okno)
                Me.ImageListMenu.Images.Add(My.Resources.okno)
                Me.ImageListHelp.Images.Add(My.Resources.okno)
                Me.ImageListKonec.Images.Add(My.Resources.okno)
            End If
            Me.ImageListRepeatS.Images.Add(My.Resources.okno)
            Me.ImageListOpakovat.Images.Add(My.Resources.okno)
        Next
        '
        'DataGrid
        '
        Me.DataGrid.DataMember = ""
        Me.DataGrid.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(610, 330)
        Me.DataGrid.TabIndex = 0
        '
        'GroupBoxVzhled
        '
        Me.GroupBoxVzhled.Controls.Add(Me.RadioTiskA)
        Me.GroupBoxVzhled.Controls.Add(Me.RadioTiskK)
        Me.GroupBoxVzhled.Controls.Add(Me.RadioButtonTest)
        Me.GroupBoxVzhled.Controls.Add(Me.RBRozhodit)
        Me.GroupBoxVzhled.Controls.Add(Me.ComboBoxPocet)
        Me.GroupBoxVzhled.Location = New System.Drawing.Point(630, 8)
        Me.GroupBoxVzhled.Name = "GroupBoxVzhled"
        Me.GroupBoxVzhled.Size = New System.Drawing.Size(170, 150)
        Me.GroupBoxVzhled.TabIndex = 1
        Me.GroupBoxVzhled.TabStop = False
        Me.GroupBoxVzhled.Text = "Vzhled tisku"
        '
        'RadioTiskA
        '
        Me.RadioTiskA.Location = New System.Drawing.Point(10, 20)
        Me.RadioTiskA.Name = "RadioTiskA"
        Me.RadioTiskA.Size = New System.Drawing.Size(110, 22)
        Me.RadioTiskA.TabIndex = 0
        Me.RadioTiskA.Text = "Seznam"
        '
        'ComboBoxPocet
        '
        Me.ComboBoxPocet.Image = Me.ImageListRepeatS.Images.Item(0)
        Me.ComboBoxPocet.Location = New System.Drawing.Point(124, 18)
        Me.ComboBoxPocet.Name = "ComboBoxPocet"
        Me.ComboBoxPocet.Size = New System.Drawing.Size(24, 24)
        Me.ComboBoxPocet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ComboBoxPocet.TabStop = False
        '
        'RadioTiskK
        '
        Me.RadioTiskK.Location = New System.Drawing.Point(10, 50)
        Me.RadioTiskK.Name = "RadioTiskK"
        Me.RadioTiskK.Size = New System.Drawing.Size(150, 22)
        Me.RadioTiskK.TabIndex = 1
        Me.RadioTiskK.Text = "Kartičky"
        '
        'RadioButtonTest
        '
        Me.RadioButtonTest.Location = New System.Drawing.Point(10, 80)
        Me.RadioButtonTest.Name = "RadioButtonTest"
        Me.RadioButtonTest.Size = New System.Drawing.Size(150, 22)
        Me.RadioButtonTest.TabIndex = 2
        Me.RadioButtonTest.Text = "Test"
        '
        'RBRozhodit
        '
        Me.RBRozhodit.Location = New System.Drawing.Point(10, 110)
        Me.RBRozhodit.Name = "RBRozhodit"
        Me.RBRozhodit.Size = New System.Drawing.Size(150, 22)
        Me.RBRozhodit.TabIndex = 3
        Me.RBRozhodit.Text = "Rozházené věty"
        '
        'GroupBoxKomen
        '
        Me.GroupBoxKomen.Controls.Add(Me.RadioAno)
        Me.GroupBoxKomen.Controls.Add(Me.RadioNe)
        Me.GroupBoxKomen.Location = New System.Drawing.Point(630, 166)
        Me.GroupBoxKomen.Name = "GroupBoxKomen"
        Me.GroupBoxKomen.Size = New System.Drawing.Size(170, 50)
        Me.GroupBoxKomen.TabIndex = 2
        Me.GroupBoxKomen.TabStop = False
        Me.GroupBoxKomen.Text = "Komentáře"
        '
        'RadioAno
        '
        Me.RadioAno.Location = New System.Drawing.Point(10, 20)
        Me.RadioAno.Name = "RadioAno"
        Me.RadioAno.Size = New System.Drawing.Size(60, 22)
        Me.RadioAno.TabIndex = 0
        Me.RadioAno.Text = "Ano"
        '
        'RadioNe
        '
        Me.RadioNe.Location = New System.Drawing.Point(80, 20)
        Me.RadioNe.Name = "RadioNe"
        Me.RadioNe.Size = New System.Drawing.Size(60, 22)
        Me.RadioNe.TabIndex = 1
        Me.RadioNe.Text = "Ne"
        '
        'GroupBoxTisk
        '
        Me.GroupBoxTisk.Controls.Add(Me.RadioVse)
        Me.GroupBoxTisk.Controls.Add(Me.RadioNeznal)
        Me.GroupBoxTisk.Location = New System.Drawing.Point(630, 224)
        Me.GroupBoxTisk.Name = "GroupBoxTisk"
        Me.GroupBoxTisk.Size = New System.Drawing.Size(170, 50)
        Me.GroupBoxTisk.TabIndex = 3
        Me.GroupBoxTisk.TabStop = False
        Me.GroupBoxTisk.Text = "Slovíčka"
        '
        'RadioVse
        '
        Me.RadioVse.Location = New System.Drawing.Point(10, 20)
        Me.RadioVse.Name = "RadioVse"
        Me.RadioVse.Size = New System.Drawing.Size(60, 22)
        Me.RadioVse.TabIndex = 0
        Me.RadioVse.Text = "Vše"
        '
        'RadioNeznal
        '
        Me.RadioNeznal.Location = New System.Drawing.Point(80, 20)
        Me.RadioNeznal.Name = "RadioNeznal"
        Me.RadioNeznal.Size = New System.Drawing.Size(85, 22)
        Me.RadioNeznal.TabIndex = 1
        Me.RadioNeznal.Text = "Neznámá"
        '
        'GBTest
        '
        Me.GBTest.Controls.Add(Me.RadioButtonAc)
        Me.GBTest.Controls.Add(Me.RadioButtonCA)
        Me.GBTest.Controls.Add(Me.CBZkPoc)
        Me.GBTest.Enabled = False
        Me.GBTest.Location = New System.Drawing.Point(630, 282)
        Me.GBTest.Name = "GBTest"
        Me.GBTest.Size = New System.Drawing.Size(170, 76)
        Me.GBTest.TabIndex = 4
        Me.GBTest.TabStop = False
        Me.GBTest.Text = "Test"
        '
        'RadioButtonAc
        '
        Me.RadioButtonAc.Checked = True
        Me.RadioButtonAc.Location = New System.Drawing.Point(10, 20)
        Me.RadioButtonAc.Name = "RadioButtonAc"
        Me.RadioButtonAc.Size = New System.Drawing.Size(110, 22)
        Me.RadioButtonAc.TabIndex = 0
        Me.RadioButtonAc.Text = "Cizí - český"
        '
        'RadioButtonCA
        '
        Me.RadioButtonCA.Location = New System.Drawing.Point(10, 46)
        Me.RadioButtonCA.Name = "RadioButtonCA"
        Me.RadioButtonCA.Size = New System.Drawing.Size(110, 22)
        Me.RadioButtonCA.TabIndex = 1
        Me.RadioButtonCA.Text = "Český - cizí"
        '
        'CBZkPoc
        '
        Me.CBZkPoc.Image = Me.ImageListOpakovat.Images.Item(0)
        Me.CBZkPoc.Location = New System.Drawing.Point(130, 30)
        Me.CBZkPoc.Name = "CBZkPoc"
        Me.CBZkPoc.Size = New System.Drawing.Size(24, 24)
        Me.CBZkPoc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CBZkPoc.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TBPocet)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(630, 366)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 50)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "Počet slovíček"
        '
        'TBPocet
        '
        Me.TBPocet.Location = New System.Drawing.Point(110, 20)
        Me.TBPocet.Name = "TBPocet"
        Me.TBPocet.Size = New System.Drawing.Size(50, 20)
        Me.TBPocet.TabIndex = 0
        Me.TBPocet.Text = "20"
        '
        'GroupBoxAudioCD
        '
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF1)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF2)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF3)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF4)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF5)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF6)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF7)
        Me.GroupBoxAudioCD.Controls.Add(Me.RTF8)
        Me.GroupBoxAudioCD.Location = New System.Drawing.Point(8, 346)
        Me.GroupBoxAudioCD.Name = "GroupBoxAudioCD"
        Me.GroupBoxAudioCD.Size = New System.Drawing.Size(200, 44)
        Me.GroupBoxAudioCD.TabIndex = 6
        Me.GroupBoxAudioCD.TabStop = False
        Me.GroupBoxAudioCD.Text = "Audio CD"
        Me.GroupBoxAudioCD.Visible = False
        '
        'RTF1 - RTF8
        '
        Dim rtf() As System.Windows.Forms.RadioButton = {Me.RTF1, Me.RTF2, Me.RTF3, Me.RTF4, Me.RTF5, Me.RTF6, Me.RTF7, Me.RTF8}
        For i As Integer = 0 To 7
            rtf(i).Location = New System.Drawing.Point(10 + (i Mod 4) * 45, 18 + (i \ 4) * 24)
            rtf(i).Name = "RTF" & (i + 1)
            rtf(i).Size = New System.Drawing.Size(40, 22)
            rtf(i).TabIndex = i
            rtf(i).Text = CStr(i + 1)
            rtf(i).Visible = False
        Next
        '
        'ButtonTisk
        '
        Me.ButtonTisk.Image = Me.ImageListSpust.Images.Item(0)
        Me.ButtonTisk.Location = New System.Drawing.Point(630, 430)
        Me.ButtonTisk.Name = "ButtonTisk"
        Me.ButtonTisk.Size = New System.Drawing.Size(40, 40)
        Me.ButtonTisk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonTisk.TabStop = False
        '
        'ButtonMenu
        '
        Me.ButtonMenu.Image = Me.ImageListMenu.Images.Item(0)
        Me.ButtonMenu.Location = New System.Drawing.Point(680, 430)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonMenu.Size = New System.Drawing.Size(32, 32)
        Me.ButtonMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonMenu.TabStop = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Image = Me.ImageListHelp.Images.Item(0)
        Me.ButtonHelp.Location = New System.Drawing.Point(722, 430)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(32, 32)
        Me.ButtonHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonHelp.TabStop = False
        '
        'ButtonKonec
        '
        Me.ButtonKonec.Image = Me.ImageListKonec.Images.Item(0)
        Me.ButtonKonec.Location = New System.Drawing.Point(764, 430)
        Me.ButtonKonec.Name = "ButtonKonec"
        Me.ButtonKonec.Size = New System.Drawing.Size(32, 32)
        Me.ButtonKonec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButtonKonec.TabStop = False
        '
        'FormTisk
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(808, 480)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.GroupBoxVzhled)
        Me.Controls.Add(Me.GroupBoxKomen)
        Me.Controls.Add(Me.GroupBoxTisk)
        Me.Controls.Add(Me.GBTest)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxAudioCD)
        Me.Controls.Add(Me.ButtonTisk)
        Me.Controls.Add(Me.ButtonMenu)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonKonec)
        Me.Name = "FormTisk"
        Me.Text = "Tisk"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxVzhled.ResumeLayout(False)
        Me.GroupBoxKomen.ResumeLayout(False)
        Me.GroupBoxTisk.ResumeLayout(False)
        Me.GBTest.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxAudioCD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
