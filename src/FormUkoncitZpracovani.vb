''' <summary>
''' Okno s počtem zpracovaných slovíček lekce (FormCD: okkon.LabelSlovicka).
''' </summary>
Public Class FormUkoncitZpracovani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend so other code in the assembly can fill it; InitializeComponent gives it no text.
    ''' </summary>
    Friend WithEvents LabelSlovicka As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LabelSlovicka = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelSlovicka
        '
        Me.LabelSlovicka.Location = New System.Drawing.Point(20, 20)
        Me.LabelSlovicka.Name = "LabelSlovicka"
        Me.LabelSlovicka.Size = New System.Drawing.Size(250, 20)
        '
        'FormUkoncitZpracovani
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(290, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelSlovicka)
        Me.Name = "FormUkoncitZpracovani"
        Me.Text = "Zpracovaná slovíčka"
        Me.ResumeLayout(False)
    End Sub

End Class
