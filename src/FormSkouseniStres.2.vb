Imports licence.nastaveni
Imports licence.kontext

Partial Public Class FormSkouseniStres
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


End Class
