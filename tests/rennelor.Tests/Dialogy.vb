Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that the program opens while a test runs (a modal dialog would block it).
''' A timer on the test's thread ticks inside each modal loop and answers the open dialog with the next
''' queued answer: a message box by pressing the button so named (when the next answer names none of its
''' buttons, its first button, and the answer waits for the next dialog),
''' a file or folder dialog by choosing the path (Nothing: Cancel), an InputBox by typing the text.
''' </summary>
Public Module Dialogy
    Public ReadOnly Zpravy As New List(Of String)
    Private ReadOnly odpovedi As New Queue(Of String)
    <ThreadStatic> Private casovac As Timer
    Private ReadOnly zodpovezena As New HashSet(Of Form)

    Public Sub Odpovidej(ParamArray dalsi As String())
        For Each odpoved In dalsi
            odpovedi.Enqueue(odpoved)
        Next
        If casovac Is Nothing Then
            casovac = New Timer With {.Interval = 50}
            AddHandler casovac.Tick, AddressOf Tik
            casovac.Start()
        End If
    End Sub

    Private Function Dalsi(ByVal vychozi As String) As String
        Return If(odpovedi.Count > 0, odpovedi.Dequeue(), vychozi)
    End Function

    Private Function Pole(ByVal objekt As Object, ByVal nazev As String) As Object
        Dim typ = objekt.GetType()
        Do Until typ Is Nothing
            Dim fi = typ.GetField(nazev, BindingFlags.NonPublic Or BindingFlags.Instance)
            If fi IsNot Nothing Then Return fi.GetValue(objekt)
            typ = typ.BaseType
        Loop
        Return Nothing
    End Function

    Private Function Tlacitko(ByVal okno As Form, ByVal text As String) As Button
        Return okno.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)
    End Function

    Private Sub Tik(ByVal sender As Object, ByVal e As EventArgs)
        zodpovezena.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not okno.Modal OrElse Not okno.Visible OrElse Not zodpovezena.Add(okno) Then Continue For
            ' The answer runs after this tick, so a dialog that the answer opens gets its own tick.
            okno.BeginInvoke(New Action(Of Form)(AddressOf Odpovez), okno)
        Next
    End Sub

    Private Sub Odpovez(ByVal okno As Form)
        Dim typ = okno.GetType().FullName
        If typ = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
            Zpravy.Add(CStr(Pole(okno, "msgbox_text")))
            Dim tlacitka = CType(Pole(okno, "buttons"), Button()).Where(Function(b) b IsNot Nothing).ToArray()
            Dim stisknout = tlacitka.FirstOrDefault(Function(b) odpovedi.Count > 0 AndAlso b.Text = odpovedi.Peek())
            If stisknout Is Nothing Then stisknout = tlacitka(0) Else odpovedi.Dequeue()
            stisknout.PerformClick()
        ElseIf typ = "System.Windows.Forms.CommonDialog+DialogForm" Then
            Dim dialog = Pole(okno, "owner")
            Dim cesta = Dalsi(Nothing)
            If cesta Is Nothing Then
                okno.DialogResult = DialogResult.Cancel
            ElseIf TypeOf dialog Is FolderBrowserDialog Then
                CType(dialog, FolderBrowserDialog).SelectedPath = cesta
                okno.DialogResult = DialogResult.OK
            Else
                Dim jmeno = okno.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                jmeno.Text = cesta
                Dim potvrdit = If(Tlacitko(okno, "Save"), Tlacitko(okno, "Open"))
                potvrdit.PerformClick()
            End If
        ElseIf okno.Controls.OfType(Of TextBox).Count = 1 AndAlso Tlacitko(okno, "OK") IsNot Nothing Then
            okno.Controls.OfType(Of TextBox).First().Text = Dalsi("")
            Tlacitko(okno, "OK").PerformClick()
        End If
    End Sub
End Module
