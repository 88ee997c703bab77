''' <summary>
''' Wait notice only. It has no close box, so closing it is up to its caller.
''' </summary>
Partial Public Class FormStavZpracovani

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	' Callers show this window with ShowDialog on a worker thread and end that thread with Abort. Under
	' Mono a modal loop disables every form of the program and only an orderly end enables them again,
	' an abort that lands while a window message is handled is taken for an unhandled error that ends
	' the program, and an aborted thread leaves its window on screen. So the window (modal to nothing
	' of the other thread, as on Windows) is shown and its messages handled inside Finally blocks,
	' where an abort waits, and it goes away with its thread.
	Public Shadows Function ShowDialog() As DialogResult
		Try
			Try
			Finally
				Me.Show()
			End Try
			Do
				Try
				Finally
					Application.DoEvents()
				End Try
				System.Threading.Thread.Sleep(50)
			Loop
		Finally
			Me.Dispose()
		End Try
	End Function

End Class
