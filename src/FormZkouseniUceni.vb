' Holds the state of a partial Windows Forms form, declares its native sound entry points, and
' sizes and disposes the form. The constructor runs InitializeComponent first and only then copies
' the width and height from ZkouseniPomalu, so those values replace the designer size. Dispose
' releases the components container only on an explicit dispose and always hands over to the base
' form. The fields keep shared state: a typed dataset, a record count, a Collection with a
' position, and flags for question or answer phase, sound and display.
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.ComponentModel
Imports System.Threading
Imports ChilkatZip2Lib
Imports System.Security.AccessControl

Partial Public Class FormZkouseniUceni
	Inherits System.Windows.Forms.Form

#Region "ATRIBUTY"

	'něco s připojením:
	Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
	Friend WithEvents AdapterZkouseni As System.Data.OleDb.OleDbDataAdapter
	''' <summary>
	''' Created together with the form instance, before the constructor body runs.
	''' </summary>
	Dim SetZkouseni As New DataSetSlovicka

	Dim pocetZaznamu As Integer

	''' <summary>
	''' A Visual Basic Collection, whose items are indexed from 1.
	''' </summary>
	Dim nahodnaRadaZaznamu As New Collection

	''' <summary>
	''' Starts at 0, while the items of nahodnaRadaZaznamu are numbered from 1.
	''' </summary>
	Dim aktualniZaznam As Integer = 0

	'zda je teď otázka nebo odpověd:
	Dim otazka As Boolean
	'zda se má přehrát i v otazkaPorad původní:
	Dim otazkaPorad As Boolean

	'zda zkoušení běží či nikoliv:
	Dim bezi As Boolean

	'adresáře souborů:
	Dim adresar As String

	'velikost souborů:
	Dim velikostSouboruOtazka As Double
	Dim velikostSouboruOdpoved As Double

	'kolik již bylo přehráno otázek a odpovědí:
	Dim kolikOtazku As Integer = 1
	''' <summary>
	''' Both counters start at 1, not 0.
	''' </summary>
	Dim kolikOdpoved As Integer = 1

	'jak často se mají přehrávat:
	Dim reklOtazku As Integer
	Dim reklOdpoved As Integer

	'id zvuku::
	Dim idZvuku As String
	Dim idZvukuCes As String

	'či se má vypnout: 
	Dim vypnoutOtazku As Boolean
	Dim vypnoutOdpoved As Boolean

	'displayy:
	Dim zobrazTextOtazky As Boolean
	Dim zobrazTextOdpoved As Boolean
	Dim zobrazZvukOtazky As Boolean
	Dim zobrazZvukOdpoved As Boolean

	'zda je tu tlačítko rec:
	Dim nahravaZvukUzivatel As Boolean

	'budou zaznamy:
	Dim typ As System.Type
	''' <summary>
	''' Both names on this line are declared As String.
	''' </summary>
	Dim komDBNullAng, komDBNullCes As String

	Private components As System.ComponentModel.IContainer

	Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
	Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
	Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
	Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
	Friend WithEvents AdapterSaveUceni As System.Data.OleDb.OleDbDataAdapter
	Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand

	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents LabelPocet As System.Windows.Forms.Label
	Friend WithEvents LabelKonec As System.Windows.Forms.Label
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents LabelKomen As System.Windows.Forms.Label
	Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
	Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
	Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
	Friend WithEvents ImageListPredchoziMenu As System.Windows.Forms.ImageList


#End Region

	''' <summary>
	''' PlaySoundA is the ANSI form, so lpszName is marshalled as an ANSI string. dwFlags takes the
	''' SND_ flag bits of the Windows API.
	''' </summary>
	Private Declare Function PlayWav Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As IntPtr, ByVal dwFlags As Integer) As Integer
	' lpstrReturnString as LPStr: the callers pass Nothing, which Mono cannot marshal as a VB ByVal String.
	Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
	''' <summary>
	''' Like any Declare, both mp3player.dll entry points are resolved on first call. A missing DLL
	''' surfaces then as DllNotFoundException, not when the form loads.
	''' </summary>
	Private Declare Function Play Lib "mp3player.dll" Alias "PlayMP3" (ByVal src As String) As Integer
	Private Declare Function StopMP Lib "mp3player.dll" Alias "StopMP3" () As Integer

	Public Sub New()
		InitializeComponent()
		' Set after InitializeComponent, so the designer's size is overwritten.
		Me.Width = ZkouseniPomalu.Me_Width
		Me.Height = ZkouseniPomalu.Me_Height
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Managed components are released only on an explicit Dispose. On the finalizer path they
		' may already be finalized, so they are left alone.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Runs in both cases so the base form frees its window handle and controls.
		MyBase.Dispose(disposing)
	End Sub

End Class
