' Opens euroword.hlp from ZkouseniPomalu.appPath in winhlp32.exe, at topic 120 or 80 depending on
' ZkouseniPomalu.zkousetNeznal.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Diagnostics
Partial Public Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim idkontext As Integer
        Dim idkontextNeznal As Integer
        ' Only the topic number differs between the branches; the argument string is otherwise
        ' built identically.
        If ZkouseniPomalu.zkousetNeznal Then
            idkontextNeznal = 120
            ' The quotes keep an appPath containing spaces as one argument, e.g. C:\My App gives
            ' -i  120 "C:\My App\euroword.hlp".
            Dim param1 As String = " -i  " & idkontextNeznal & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Process.Start("winhlp32.exe", param1)
        Else
            idkontext = 80
            Dim param As String = " -i  " & idkontext & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Process.Start("winhlp32.exe", param)
        End If
    End Sub
End Class
