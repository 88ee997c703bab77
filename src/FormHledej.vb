' Shows word search results in a grid and lets the user jump from the selected row into the
' editor. On load it builds a table style for the table named slovicka that shows three columns in
' a fixed order: lesson number, foreign word and Czech word. The jump button reads those three
' cells from the current row and passes lesson and foreign word to a new FormEditace through its
' hledej method. Every way out, the jump, the close button and the Closed event, sets indexUkazal
' to True, and both buttons end by disposing the window.
Partial Public Class FormHledej

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub


    ''' <summary>
    ''' One style object per form instance; Load adds it to the grid once.
    ''' </summary>
    Dim tsVse As New DataGridTableStyle

    Private Sub FormHledej_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load



		' The DataGrid applies this style only to a bound table whose name is exactly slovicka.
		tsVse.MappingName = "slovicka"

		' The three columns added to the style, in this order, make grid columns 0, 1 and 2 the
		' lesson number, foreign word and Czech word that ButtonJdiNa_Click reads.
		Dim csColCislo As New DataGridTextBoxColumn
		csColCislo.MappingName = "cislekce"
		csColCislo.HeaderText = "Číslo lekce"
		csColCislo.Width = 80
		tsVse.GridColumnStyles.Add(csColCislo)

		Dim csColAng As New DataGridTextBoxColumn
		csColAng.MappingName = "ang"
		csColAng.HeaderText = "Cizí jazyk"
		csColAng.Width = 264
		tsVse.GridColumnStyles.Add(csColAng)

		Dim csColCes As New DataGridTextBoxColumn
		csColCes.MappingName = "ces"
		csColCes.HeaderText = "Česky"
		csColCes.Width = 264
		tsVse.GridColumnStyles.Add(csColCes)

		Dim csColAngKom As New DataGridTextBoxColumn
		csColAngKom.MappingName = "angkomentar"
		csColAngKom.HeaderText = "Anglický komentář"
		csColAngKom.Width = 150

		Dim csColCesKom As New DataGridTextBoxColumn
		csColCesKom.MappingName = "ceskomentar"
		csColCesKom.HeaderText = "Český komentář"
		csColCesKom.Width = 150

		Dim csColNahranoang As New DataGridTextBoxColumn
		csColNahranoang.MappingName = "nahranoang"
		csColNahranoang.HeaderText = "Nahrano agnlicky"
		csColNahranoang.Width = 100
		csColNahranoang.ReadOnly = True

		Dim csColNahranoces As New DataGridTextBoxColumn
		csColNahranoces.MappingName = "nahranoces"
		csColNahranoces.HeaderText = "Nahrano cesky"
		csColNahranoces.Width = 100
		csColNahranoces.ReadOnly = True

		Data.TableStyles.Add(tsVse)

	End Sub

	Private Sub ButtonJdiNa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonJdiNa.Click
		indexUkazal = True
		' With no visible rows there is nothing to jump to, so the window is only disposed.
		If Me.Data.VisibleRowCount <> 0 Then
			Dim lekce As String = Me.Data(Me.Data.CurrentRowIndex, 0)
			Dim anglicky As String = Me.Data(Me.Data.CurrentRowIndex, 1)
			Dim cesky As String = Me.Data(Me.Data.CurrentRowIndex, 2)
			Dim lekceDoEdita As New FormEditace
			lekceDoEdita.hledejLekce = lekce
			lekceDoEdita.hledejAng = anglicky
			' Only the lesson and the foreign word are passed on; the Czech word read above does
			' not reach the editor.
			lekceDoEdita.hledej(lekce, anglicky)
			Me.Dispose()
		Else
			Me.Dispose()
		End If

	End Sub

	Private Sub ButtonZavrit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZavrit.Click
		indexUkazal = True
		Me.Dispose()
	End Sub

	Private Sub FormHledej_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		' Closing through the title bar sets the same flag as the two buttons do.
		indexUkazal = True

	End Sub

End Class
