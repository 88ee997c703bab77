Option Strict Off
Option Explicit On 

Partial Public Class FormMenu
    Inherits System.Windows.Forms.Form

#Region " Connection and Adapter "
#End Region

End Class
