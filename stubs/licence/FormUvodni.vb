' Stand-in for licence.dll's registration form FormUvodni: a name and a key sent to the licence
' server, which always refuses.
Imports System.Windows.Forms

''' <summary>
''' Builds a fixed registration dialog whose button only shows a refusal naming licence.url; the
''' typed name and key are never read.
''' </summary>
Public Class FormUvodni
    Inherits Form

    Private ReadOnly licence As Licence
    Private ReadOnly TextJmeno As New TextBox
    Private ReadOnly TextKlic As New TextBox
    Private WithEvents ButtonRegistrovat As New Button

    Public Sub New(ByVal licence As Licence)
        Me.licence = licence
        Me.Text = "Registrace"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Drawing.Size(300, 110)
        Me.Controls.Add(New Label With {.Text = "Jméno:", .Location = New Drawing.Point(10, 13), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Klíč:", .Location = New Drawing.Point(10, 43), .AutoSize = True})
        TextJmeno.SetBounds(90, 10, 200, 20)
        TextKlic.SetBounds(90, 40, 200, 20)
        ButtonRegistrovat.Text = "Registrovat"
        ButtonRegistrovat.SetBounds(190, 75, 100, 25)
        Me.Controls.AddRange(New Control() {TextJmeno, TextKlic, ButtonRegistrovat})
    End Sub

    Private Sub ButtonRegistrovat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRegistrovat.Click
        MessageBox.Show("Registrace byla odmítnuta licenčním serverem " & licence.url & ".", "Registrace", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
