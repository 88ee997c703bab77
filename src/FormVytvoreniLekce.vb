Imports System.Data.OleDb

''' <summary>
''' Organizace slovíček, otevíraná z FormEditace (ButtonNovLek). Při pokracovat = False založí novou
''' lekci (číslo od 500 výš, jako ButtonNovaLekce) a přidává do ní slovíčka; při pokracovat = True
''' přidává slovíčka do lekce, kterou FormEditace vybral ve svém ComboBoxLekce. Vše zapisuje hned do
''' databáze přes Connection formuláře FormEditace, který po zavření (Cancel) vše načte znovu.
''' </summary>
Public Class FormVytvoreniLekce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load reads this, so it must be set before the form is shown. When it is True, Owner must be
    ''' a FormEditace whose ComboBoxLekce has a selected item.
    ''' </summary>
    Public pokracovat As Boolean
    ''' <summary>
    ''' An empty value means no lesson yet. ButtonPridej creates one on the first valid add and then
    ''' reuses this number for every later word.
    ''' </summary>
    Private cisloLekce As String = ""

    Friend WithEvents LabelNazev As System.Windows.Forms.Label
    Friend WithEvents TextNazev As System.Windows.Forms.TextBox
    Friend WithEvents LabelAng As System.Windows.Forms.Label
    Friend WithEvents TextAng As System.Windows.Forms.TextBox
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents TextCes As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPridej As System.Windows.Forms.Button
    Friend WithEvents ButtonZavrit As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelNazev = New System.Windows.Forms.Label
        Me.TextNazev = New System.Windows.Forms.TextBox
        Me.LabelAng = New System.Windows.Forms.Label
        Me.TextAng = New System.Windows.Forms.TextBox
        Me.LabelCes = New System.Windows.Forms.Label
        Me.TextCes = New System.Windows.Forms.TextBox
        Me.ButtonPridej = New System.Windows.Forms.Button
        Me.ButtonZavrit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.LabelNazev.Location = New System.Drawing.Point(10, 12)
        Me.LabelNazev.Size = New System.Drawing.Size(100, 20)
        Me.LabelNazev.Text = "Název lekce:"
        Me.TextNazev.Location = New System.Drawing.Point(110, 10)
        Me.TextNazev.Size = New System.Drawing.Size(300, 20)
        Me.LabelAng.Location = New System.Drawing.Point(10, 42)
        Me.LabelAng.Size = New System.Drawing.Size(100, 20)
        Me.LabelAng.Text = "Cizí jazyk:"
        Me.TextAng.Location = New System.Drawing.Point(110, 40)
        Me.TextAng.Size = New System.Drawing.Size(300, 20)
        Me.LabelCes.Location = New System.Drawing.Point(10, 72)
        Me.LabelCes.Size = New System.Drawing.Size(100, 20)
        Me.LabelCes.Text = "Česky:"
        Me.TextCes.Location = New System.Drawing.Point(110, 70)
        Me.TextCes.Size = New System.Drawing.Size(300, 20)
        Me.ButtonPridej.Location = New System.Drawing.Point(230, 105)
        Me.ButtonPridej.Size = New System.Drawing.Size(85, 28)
        Me.ButtonPridej.Text = "Přidej"
        Me.ButtonZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonZavrit.Location = New System.Drawing.Point(325, 105)
        Me.ButtonZavrit.Size = New System.Drawing.Size(85, 28)
        Me.ButtonZavrit.Text = "Zavřít"
        Me.AcceptButton = Me.ButtonPridej
        Me.CancelButton = Me.ButtonZavrit
        Me.ClientSize = New System.Drawing.Size(425, 145)
        Me.Controls.Add(Me.LabelNazev)
        Me.Controls.Add(Me.TextNazev)
        Me.Controls.Add(Me.LabelAng)
        Me.Controls.Add(Me.TextAng)
        Me.Controls.Add(Me.LabelCes)
        Me.Controls.Add(Me.TextCes)
        Me.Controls.Add(Me.ButtonPridej)
        Me.Controls.Add(Me.ButtonZavrit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormVytvoreniLekce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Organizace slovíček"
        Me.ResumeLayout(False)
    End Sub

    Private Sub FormVytvoreniLekce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If pokracovat = True Then
            ' FormEditace vybral poslední lekci ve svém seznamu ("NNN - název") před otevřením okna.
            TextNazev.Text = CStr(CType(Me.Owner, FormEditace).ComboBoxLekce.SelectedItem)
            TextNazev.ReadOnly = True
            ' The first three characters become the lesson number, so the selected text must start
            ' with a three-digit number. Shorter text throws.
            cisloLekce = TextNazev.Text.Substring(0, 3)
        End If
    End Sub

    Private Function prikaz(ByVal SQL As String, ByVal ParamArray hodnoty() As Object) As OleDbCommand
        ' Every command runs on the owner's Connection, so the form only works when shown with a
        ' FormEditace owner.
        Dim SQLPrikaz As New OleDbCommand(SQL, CType(Me.Owner, FormEditace).Connection)
        ' Značky "?" se plní podle pořadí.
        For Each hodnota As Object In hodnoty
            ' OleDb binds parameters by position, not name, so the values must come in the same
            ' order as the ? marks.
            SQLPrikaz.Parameters.AddWithValue("?", hodnota)
        Next
        Return SQLPrikaz
    End Function

    Private Sub ButtonPridej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPridej.Click
        If TextAng.TextLength = 0 Or TextCes.TextLength = 0 Then
            MsgBox("Musíte zadat slovíčko v cizím jazyce i jeho český překlad", MsgBoxStyle.Information, "www.rennelor.cz")
            TextAng.Focus()
            Exit Sub
        End If
        If cisloLekce = "" Then
            If TextNazev.Text = "" Then
                MsgBox("Prosím vložte nějaký název", MsgBoxStyle.Information, "www.rennelor.cz")
                TextNazev.Focus()
                Exit Sub
            End If
            ' Nová lekce dostane číslo o jedno vyšší než nejvyšší dosud použité (i smazané), nejméně 500.
            Dim nejvyssi As Object = prikaz("SELECT MAX(cislekce) FROM lekce").ExecuteScalar()
            Dim cislo As Integer = 500
            ' For example, MAX 512 gives 513 and MAX 100 stays at 500. An empty table returns
            ' DBNull, which also leaves 500.
            If Not IsDBNull(nejvyssi) AndAlso CInt(nejvyssi) + 1 > cislo Then
                cislo = CInt(nejvyssi) + 1
            End If
            prikaz("INSERT INTO lekce (cislekce, nazevlekce, smazat, datum) VALUES (?, ?, ?, ?)", CStr(cislo), TextNazev.Text, "0", Today().Date).ExecuteNonQuery()
            ' The number is kept and the name locked, so later clicks add words to this lesson
            ' without inserting it again.
            cisloLekce = CStr(cislo)
            TextNazev.Text = cisloLekce & " - " & TextNazev.Text
            TextNazev.ReadOnly = True
        End If

        ' Stejně jako ButtonPridej ve FormEditace: slovíčko, které v lekci je nebo bylo, se nepřidá.
        If CInt(prikaz("SELECT COUNT(*) FROM slovicka WHERE cislekce = ? AND ang = ? AND ces = ?", cisloLekce, TextAng.Text, TextCes.Text).ExecuteScalar()) <> 0 Then
            MsgBox("Slovíčko už v této lekci existuje nebo existovalo. Zadejte ho do jiné lekce nebo jinak např. s mezerou na konci.", MsgBoxStyle.Critical, "www.rennelor.cz")
            Exit Sub
        End If
        ' The + binds before &, so the count plus one is appended as text. For example, lesson
        ' "513" with 4 words gives "5135".
        Dim poradi As String = cisloLekce & CInt(prikaz("SELECT COUNT(*) FROM slovicka WHERE cislekce = ?", cisloLekce).ExecuteScalar()) + 1
        ' The order number also serves as the sound id, plain for the foreign word and with "c"
        ' appended for the Czech one, for example "5135" and "5135c".
        prikaz("INSERT INTO slovicka (cislekce, ang, ces, angkomentar, ceskomentar, poradi, spatne, kolikratspatne, frekvenceopakovani, smazat, zvukang, zvukces, nahranoang, nahranoces, zkouset) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
            cisloLekce, TextAng.Text, TextCes.Text, "", "", poradi, 0, 0, "0", "0", poradi, poradi & "c", "Nenahráno", "Nenahráno", True).ExecuteNonQuery()
        ' Only the word fields are cleared, so the next pair goes into the same lesson.
        TextAng.Text = ""
        TextCes.Text = ""
        TextAng.Focus()
    End Sub

End Class
