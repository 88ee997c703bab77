''' <summary>
''' Wait notice only. It has no close box, so closing it is up to its caller.
''' </summary>
Public Class FormStavZpracovani

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	' Callers show this window with ShowDialog on a worker thread and end that thread with Abort. Under
	' Mono a modal loop disables every form of the program and only an orderly end enables them again,
	' and an aborted thread leaves its window on screen; so the window runs its own thread's loop (on
	' Windows it disables nothing of the other thread either) and goes away with its thread.
	Public Shadows Function ShowDialog() As DialogResult
		Try
			Application.Run(Me)
		Finally
			Me.Dispose()
		End Try
		Return Me.DialogResult
	End Function

End Class
