Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Diagnostics
Partial Public Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Dim t As Integer
        Dim t1 As Integer
        ' Practising the words the learner did not know opens a different help topic; only the
        ' number passed to the help viewer differs.
        If ZkouseniPomalu.zkousetNeznal Then
            t1 = 120
            ' The help file must sit in the application folder.
            Dim param1 As String = " -i  " & t1 & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Dim proces1 As Process = New Process()
            Process.Start("winhlp32.exe", param1)
        Else
            t = 80
            Dim param As String = " -i  " & t & " """ & ZkouseniPomalu.appPath & "\euroword.hlp"""
            Dim proces As Process = New Process()
            Process.Start("winhlp32.exe", param)
        End If
    End Sub
End Class
