Option Explicit On 

Imports System.Windows.Forms

Partial Public Class FormTisk
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
