''' <summary>
''' Wait notice only. It has no close box, so closing it is up to its caller.
''' </summary>
Public Class FormImportSetup

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

End Class
