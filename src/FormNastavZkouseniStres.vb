Imports System.Data.OleDb

''' <summary>
''' Setting up a drill: the lessons, the options and the kind of drill. It fills the globals of
''' ZkouseniPomalu that the drill forms read and opens the chosen drill form.
''' </summary>
Public Class FormNastavZkouseniStres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DSLekce keeps the lesson rows in the same order as the items in ListLekce.
    ''' ButtonSpustit_Click maps each checked index back to a row here, so the list must never be
    ''' sorted or filtered separately from this table.
    ''' </summary>
    Dim DSLekce As New DataSet

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents AdapterLekce As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents ListLekce As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBoxDruh As System.Windows.Forms.GroupBox
    Friend WithEvents RadioStres As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPomalu As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUceni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxPoradi As System.Windows.Forms.GroupBox
    Friend WithEvents RadioCiziCesky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioCeskyCizi As System.Windows.Forms.RadioButton
    Friend WithEvents RadioNahodne As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxPostupne As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOzvucene As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPosledniPozice As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxKomentare As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDokola As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarMeziSlovicky As System.Windows.Forms.TrackBar
    Friend WithEvents LabelMeziSlovicky As System.Windows.Forms.Label
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents ButtonSpustit As System.Windows.Forms.Button
    Friend WithEvents ButtonMenu As System.Windows.Forms.Button
    Friend WithEvents ButtonKonec As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Connection = New System.Data.OleDb.OleDbConnection
        Me.AdapterLekce = New System.Data.OleDb.OleDbDataAdapter
        Me.ListLekce = New System.Windows.Forms.CheckedListBox
        Me.GroupBoxDruh = New System.Windows.Forms.GroupBox
        Me.RadioStres = New System.Windows.Forms.RadioButton
        Me.RadioPomalu = New System.Windows.Forms.RadioButton
        Me.RadioUceni = New System.Windows.Forms.RadioButton
        Me.GroupBoxPoradi = New System.Windows.Forms.GroupBox
        Me.RadioCiziCesky = New System.Windows.Forms.RadioButton
        Me.RadioCeskyCizi = New System.Windows.Forms.RadioButton
        Me.RadioNahodne = New System.Windows.Forms.RadioButton
        Me.CheckBoxPostupne = New System.Windows.Forms.CheckBox
        Me.CheckBoxOzvucene = New System.Windows.Forms.CheckBox
        Me.CheckBoxPosledniPozice = New System.Windows.Forms.CheckBox
        Me.CheckBoxKomentare = New System.Windows.Forms.CheckBox
        Me.CheckBoxDokola = New System.Windows.Forms.CheckBox
        Me.TrackBarMeziSlovicky = New System.Windows.Forms.TrackBar
        Me.LabelMeziSlovicky = New System.Windows.Forms.Label
        Me.TrackBarMeziDvojici = New System.Windows.Forms.TrackBar
        Me.LabelMeziDvojici = New System.Windows.Forms.Label
        Me.ButtonSpustit = New System.Windows.Forms.Button
        Me.ButtonMenu = New System.Windows.Forms.Button
        Me.ButtonKonec = New System.Windows.Forms.Button
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDruh.SuspendLayout()
        Me.GroupBoxPoradi.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListLekce
        '
        Me.ListLekce.CheckOnClick = True
        Me.ListLekce.Location = New System.Drawing.Point(16, 16)
        Me.ListLekce.Name = "ListLekce"
        Me.ListLekce.Size = New System.Drawing.Size(320, 340)
        '
        'GroupBoxDruh
        '
        Me.GroupBoxDruh.Controls.Add(Me.RadioStres)
        Me.GroupBoxDruh.Controls.Add(Me.RadioPomalu)
        Me.GroupBoxDruh.Controls.Add(Me.RadioUceni)
        Me.GroupBoxDruh.Location = New System.Drawing.Point(352, 16)
        Me.GroupBoxDruh.Name = "GroupBoxDruh"
        Me.GroupBoxDruh.Size = New System.Drawing.Size(300, 104)
        Me.GroupBoxDruh.Text = "Druh zkoušení"
        Me.RadioStres.Checked = True
        Me.RadioStres.Location = New System.Drawing.Point(12, 20)
        Me.RadioStres.Name = "RadioStres"
        Me.RadioStres.Size = New System.Drawing.Size(280, 24)
        Me.RadioStres.Text = "Zkoušení na čas"
        Me.RadioPomalu.Location = New System.Drawing.Point(12, 46)
        Me.RadioPomalu.Name = "RadioPomalu"
        Me.RadioPomalu.Size = New System.Drawing.Size(280, 24)
        Me.RadioPomalu.Text = "Zkoušení vlastním tempem"
        Me.RadioUceni.Location = New System.Drawing.Point(12, 72)
        Me.RadioUceni.Name = "RadioUceni"
        Me.RadioUceni.Size = New System.Drawing.Size(280, 24)
        Me.RadioUceni.Text = "Učení"
        '
        'GroupBoxPoradi
        '
        Me.GroupBoxPoradi.Controls.Add(Me.RadioCiziCesky)
        Me.GroupBoxPoradi.Controls.Add(Me.RadioCeskyCizi)
        Me.GroupBoxPoradi.Controls.Add(Me.RadioNahodne)
        Me.GroupBoxPoradi.Location = New System.Drawing.Point(352, 128)
        Me.GroupBoxPoradi.Name = "GroupBoxPoradi"
        Me.GroupBoxPoradi.Size = New System.Drawing.Size(300, 104)
        Me.GroupBoxPoradi.Text = "Pořadí jazyků"
        Me.RadioCiziCesky.Checked = True
        Me.RadioCiziCesky.Location = New System.Drawing.Point(12, 20)
        Me.RadioCiziCesky.Name = "RadioCiziCesky"
        Me.RadioCiziCesky.Size = New System.Drawing.Size(280, 24)
        Me.RadioCiziCesky.Text = "Cizí - český"
        Me.RadioCeskyCizi.Location = New System.Drawing.Point(12, 46)
        Me.RadioCeskyCizi.Name = "RadioCeskyCizi"
        Me.RadioCeskyCizi.Size = New System.Drawing.Size(280, 24)
        Me.RadioCeskyCizi.Text = "Český - cizí"
        Me.RadioNahodne.Location = New System.Drawing.Point(12, 72)
        Me.RadioNahodne.Name = "RadioNahodne"
        Me.RadioNahodne.Size = New System.Drawing.Size(280, 24)
        Me.RadioNahodne.Text = "Náhodně"
        '
        'CheckBoxPostupne, CheckBoxOzvucene, CheckBoxPosledniPozice, CheckBoxKomentare, CheckBoxDokola
        '
        Me.CheckBoxPostupne.Location = New System.Drawing.Point(352, 240)
        Me.CheckBoxPostupne.Name = "CheckBoxPostupne"
        Me.CheckBoxPostupne.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxPostupne.Text = "Postupně (jinak náhodně)"
        Me.CheckBoxOzvucene.Location = New System.Drawing.Point(352, 264)
        Me.CheckBoxOzvucene.Name = "CheckBoxOzvucene"
        Me.CheckBoxOzvucene.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxOzvucene.Text = "Jen ozvučená slovíčka"
        Me.CheckBoxPosledniPozice.Location = New System.Drawing.Point(352, 288)
        Me.CheckBoxPosledniPozice.Name = "CheckBoxPosledniPozice"
        Me.CheckBoxPosledniPozice.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxPosledniPozice.Text = "Pokračovat od poslední pozice"
        Me.CheckBoxKomentare.Location = New System.Drawing.Point(352, 312)
        Me.CheckBoxKomentare.Name = "CheckBoxKomentare"
        Me.CheckBoxKomentare.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxKomentare.Text = "Zobrazit komentáře"
        Me.CheckBoxDokola.Location = New System.Drawing.Point(352, 336)
        Me.CheckBoxDokola.Name = "CheckBoxDokola"
        Me.CheckBoxDokola.Size = New System.Drawing.Size(300, 24)
        Me.CheckBoxDokola.Text = "Neznalá zkoušet dokola"
        '
        'TrackBarMeziSlovicky, LabelMeziSlovicky, TrackBarMeziDvojici, LabelMeziDvojici
        '
        Me.TrackBarMeziSlovicky.Location = New System.Drawing.Point(16, 376)
        Me.TrackBarMeziSlovicky.Minimum = 1
        Me.TrackBarMeziSlovicky.Maximum = 10
        Me.TrackBarMeziSlovicky.Value = 3
        Me.TrackBarMeziSlovicky.Name = "TrackBarMeziSlovicky"
        Me.TrackBarMeziSlovicky.Size = New System.Drawing.Size(200, 45)
        Me.LabelMeziSlovicky.Location = New System.Drawing.Point(224, 376)
        Me.LabelMeziSlovicky.Name = "LabelMeziSlovicky"
        Me.LabelMeziSlovicky.Size = New System.Drawing.Size(120, 24)
        Me.LabelMeziSlovicky.Text = "Mezi slovíčky 1,5 s"
        Me.TrackBarMeziDvojici.Location = New System.Drawing.Point(16, 424)
        Me.TrackBarMeziDvojici.Minimum = 1
        Me.TrackBarMeziDvojici.Maximum = 10
        Me.TrackBarMeziDvojici.Value = 2
        Me.TrackBarMeziDvojici.Name = "TrackBarMeziDvojici"
        Me.TrackBarMeziDvojici.Size = New System.Drawing.Size(200, 45)
        Me.LabelMeziDvojici.Location = New System.Drawing.Point(224, 424)
        Me.LabelMeziDvojici.Name = "LabelMeziDvojici"
        Me.LabelMeziDvojici.Size = New System.Drawing.Size(120, 24)
        Me.LabelMeziDvojici.Text = "Mezi dvojicí 1 s"
        '
        'ButtonSpustit, ButtonMenu, ButtonKonec
        '
        Me.ButtonSpustit.Location = New System.Drawing.Point(352, 424)
        Me.ButtonSpustit.Name = "ButtonSpustit"
        Me.ButtonSpustit.Size = New System.Drawing.Size(96, 32)
        Me.ButtonSpustit.Text = "Spustit"
        Me.ButtonMenu.Location = New System.Drawing.Point(456, 424)
        Me.ButtonMenu.Name = "ButtonMenu"
        Me.ButtonMenu.Size = New System.Drawing.Size(96, 32)
        Me.ButtonMenu.Text = "Menu"
        Me.ButtonKonec.Location = New System.Drawing.Point(560, 424)
        Me.ButtonKonec.Name = "ButtonKonec"
        Me.ButtonKonec.Size = New System.Drawing.Size(96, 32)
        Me.ButtonKonec.Text = "Konec"
        '
        'FormNastavZkouseniStres
        '
        Me.ClientSize = New System.Drawing.Size(672, 480)
        Me.Controls.Add(Me.ListLekce)
        Me.Controls.Add(Me.GroupBoxDruh)
        Me.Controls.Add(Me.GroupBoxPoradi)
        Me.Controls.Add(Me.CheckBoxPostupne)
        Me.Controls.Add(Me.CheckBoxOzvucene)
        Me.Controls.Add(Me.CheckBoxPosledniPozice)
        Me.Controls.Add(Me.CheckBoxKomentare)
        Me.Controls.Add(Me.CheckBoxDokola)
        Me.Controls.Add(Me.TrackBarMeziSlovicky)
        Me.Controls.Add(Me.LabelMeziSlovicky)
        Me.Controls.Add(Me.TrackBarMeziDvojici)
        Me.Controls.Add(Me.LabelMeziDvojici)
        Me.Controls.Add(Me.ButtonSpustit)
        Me.Controls.Add(Me.ButtonMenu)
        Me.Controls.Add(Me.ButtonKonec)
        Me.Name = "FormNastavZkouseniStres"
        Me.Text = "Výběr lekcí zkoušení"
        CType(Me.TrackBarMeziSlovicky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarMeziDvojici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDruh.ResumeLayout(False)
        Me.GroupBoxPoradi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub FormNastavZkouseniStres_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form ends the whole application, as its siblings do.
        System.Windows.Forms.Application.Exit()
    End Sub

    'nacteni lekci (jen nesmazane)
    Private Sub FormNastavZkouseniStres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string comes from the shared ZkouseniPomalu global, so it has to be set
        ' before this form loads.
        Connection.ConnectionString = ZkouseniPomalu.conStr
        Try
            ' Only rows with smazat='0' are listed, ordered by cislekce. List index i therefore
            ' matches row i of the filled table.
            AdapterLekce.SelectCommand = New OleDbCommand("SELECT cislekce, nazevlekce FROM lekce where smazat='0' order by cislekce", Connection)
            AdapterLekce.Fill(DSLekce, "lekce")
            For Each radek As DataRow In DSLekce.Tables("lekce").Rows
                ' The item text is only for display. The lesson number is read back from DSLekce
                ' later, so the text is never parsed.
                ListLekce.Items.Add(radek.Item("cislekce") & "  " & radek.Item("nazevlekce"))
            Next
        Catch ex As SystemException
            ' If the query fails, the message is shown and the list stays empty or partly filled.
            ' Spustit then finds no lessons unless resuming is checked.
            MsgBox(ex.Message, MsgBoxStyle.Information, "www.rennelor.cz")
        End Try
    End Sub

    Private Sub TrackBarMeziSlovicky_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziSlovicky.Scroll
        ' Each step is half a second. A value of 3 shows 1.5 s, which matches the label's starting
        ' text.
        LabelMeziSlovicky.Text = "Mezi slovíčky " & TrackBarMeziSlovicky.Value * 0.5 & " s"
    End Sub

    Private Sub TrackBarMeziDvojici_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarMeziDvojici.Scroll
        ' A value of 2 shows 1 s, the starting value.
        LabelMeziDvojici.Text = "Mezi dvojicí " & TrackBarMeziDvojici.Value * 0.5 & " s"
    End Sub

    'naplneni globalnich promennych a spusteni vybraneho zkouseni
    Private Sub ButtonSpustit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpustit.Click
        ' vybralLekce is shared and keeps its contents between launches, so it is emptied before
        ' the new selection is added.
        ZkouseniPomalu.vybralLekce.Clear()
        For Each index As Integer In ListLekce.CheckedIndices
            ' The lesson number comes from the row at the checked index, which relies on the list
            ' and table orders staying aligned.
            ZkouseniPomalu.vybralLekce.Add(CStr(DSLekce.Tables("lekce").Rows(index).Item("cislekce")))
        Next

        ' Resuming reads the saved position, so it needs no lessons.
        If ZkouseniPomalu.vybralLekce.Count = 0 And CheckBoxPosledniPozice.Checked = False Then
            ' vybralLekce has already been cleared here, so a cancelled start leaves it empty.
            MsgBox("Nevybrali jste žádné slovíčka. Vyberte je znovu.", MsgBoxStyle.Information, "www.rennelor.cz")
            Exit Sub
        End If

        ' The drill forms read these globals, and FormSkouseniStres keeps reading them while the
        ' drill runs. All of them are set before any drill form is created.
        ZkouseniPomalu.zkousetPostupne = CheckBoxPostupne.Checked
        ZkouseniPomalu.zkousetOzvucene = CheckBoxOzvucene.Checked
        ZkouseniPomalu.nacistPosledniPozici = CheckBoxPosledniPozice.Checked
        ZkouseniPomalu.zobrazitKomAng = CheckBoxKomentare.Checked
        ZkouseniPomalu.zkousetDokola = CheckBoxDokola.Checked
        ' 1 foreign first, 3 random, anything else Czech first.
        If RadioCiziCesky.Checked Then
            ZkouseniPomalu.zkousetVPoradiJazyku = 1
        ElseIf RadioNahodne.Checked Then
            ZkouseniPomalu.zkousetVPoradiJazyku = 3
        Else
            ZkouseniPomalu.zkousetVPoradiJazyku = 2
        End If
        ' The sliders count half-seconds, as the drill forms' sliders do.
        ZkouseniPomalu.meziSlovicky = TrackBarMeziSlovicky.Value * 0.5
        ' For example, a value of 2 gives a 1.0 s gap.
        ZkouseniPomalu.meziDvojici = TrackBarMeziDvojici.Value * 0.5

        ' The timed drill is the fallback: it opens when neither RadioPomalu nor RadioUceni is
        ' checked, and RadioStres starts checked.
        If RadioPomalu.Checked Then
            Dim pomalu As New FormZkouseniPomalu
            pomalu.Show()
        ElseIf RadioUceni.Checked Then
            Dim uceni As New FormZkouseniUceni
            uceni.Show()
        Else
            Dim stres As New FormSkouseniStres
            stres.Show()
        End If
        ' This form is hidden, not closed, because closing it would exit the whole application
        ' through FormClosed.
        Me.Hide()
    End Sub

    Private Sub ButtonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu.Click
        ' The main menu is given the window size stored in ZkouseniPomalu.
        Dim FormMenu As New FormMenu(ZkouseniPomalu.Me_Width, ZkouseniPomalu.Me_Height)
        FormMenu.Show()
        ' Hiding here also keeps FormClosed from ending the application.
        Me.Hide()
    End Sub

    Private Sub ButtonKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKonec.Click
        System.Windows.Forms.Application.Exit()
    End Sub

End Class
