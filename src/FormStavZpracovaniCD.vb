''' <summary>
''' Okno se stavem tvorby zvukového souboru lekce (FormCD: okzob.LabelStav).
''' </summary>
Public Class FormStavZpracovaniCD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend access lets code elsewhere in the assembly set this label's status text.
    ''' </summary>
    Friend WithEvents LabelStav As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LabelStav = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelStav
        '
        Me.LabelStav.Location = New System.Drawing.Point(20, 20)
        Me.LabelStav.Name = "LabelStav"
        Me.LabelStav.Size = New System.Drawing.Size(250, 20)
        '
        'FormStavZpracovaniCD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(290, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelStav)
        Me.Name = "FormStavZpracovaniCD"
        Me.Text = "Vytvářím zvukový soubor lekce"
        Me.ResumeLayout(False)
    End Sub

End Class
