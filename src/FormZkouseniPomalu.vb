' Holds the state, native sound and recording entry points, and control fields of a Windows Forms
' form, split across partial class files. The constructor builds the controls with
' InitializeComponent and then sizes the form from ZkouseniPomalu.Me_Width and Me_Height. Sound
' comes through three native routes: PlaySoundA in winmm.dll, functions in mp3player.dll, and MCI
' command strings through mciSendStringA. The other fields keep the current place in a randomized
' sequence of records, along with answer strings and OleDb adapters.
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

    'promenne soucasneho stavu formulare (nahravani, prehravani ...)
    Dim stisklNevim As Boolean
    ''' <summary>
    ''' With indexKolekce starting at 1, this count and the index follow the 1-based numbering of
    ''' the VB Collection below.
    ''' </summary>
    Dim pocetZaznamu As Integer = 0  'maximalni index kolekce
    Dim aktualniZaznam As Integer   'index kolekce
    ''' <summary>
    ''' A VB Collection is 1-based, so valid positions run from 1 to its Count, which is why
    ''' indexKolekce does not start at 0.
    ''' </summary>
    Dim nahodnaRadaZaznamu As New Collection
    Dim indexKolekce As Integer = 1
    ''' <summary>
    ''' A single Dim declares all four as String, and each starts as Nothing until something assigns
    ''' it.
    ''' </summary>
    Dim odpoved, odpovedkom, odpovedZvuk, opakovatOtazku As String

    'dataset na ulozeni aktualniho indexu kolekce
    Dim SetZkouseni As New DataSetSlovicka


    Dim adresar, opakovanePrehrani As String
    Dim intervalCasu As Double
    ''' <summary>
    ''' Defaults to False, so the form starts out with no user recording in progress.
    ''' </summary>
    Dim nahravaUzivatel As Boolean

    'promenne s texty zopakujte otazku, nacitam uz tri sekundy ...
    Dim typ As System.Type
    Dim komDBNullAng As String
    Dim komDBNullCes As String

    'promesne potrebne pro prehravani zvuku
    Private Declare Function PlayWav% Lib "winmm.dll" Alias "PlaySoundA" _
(ByVal lpszName As String, ByVal hModule As IntPtr, ByVal dwFlags%)
    ''' <summary>
    ''' No Ansi or Unicode keyword is given, so VB marshals the string arguments of these
    ''' mp3player.dll declarations as ANSI.
    ''' </summary>
    Private Declare Function IsPlaying Lib "mp3player.dll" () As Integer
    Private Declare Function Play Lib "mp3player.dll" Alias _
                        "PlayMP3" (ByVal src As String) As Integer
    ''' <summary>
    ''' Exposed under the name StopMP because the DLL's export is StopMP3.
    ''' </summary>
    Private Declare Function StopMP Lib "mp3player.dll" _
                       Alias "StopMP3" () As Integer

    'promenne potrebne na nahravani
    ' lpstrReturnString as LPStr: the callers pass Nothing, which Mono cannot marshal as a VB ByVal String.
    Private Declare Function mciSendString% Lib "winmm.dll" Alias _
                           "mciSendStringA" (ByVal lpstrCommand As String, _
                           <MarshalAs(UnmanagedType.LPStr)> ByVal lpstrReturnString As String, _
                           ByVal uReturnLength%, ByVal hwndCallback As IntPtr)

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach to these controls'
    ''' events through Handles clauses.
    ''' </summary>
    Friend WithEvents TimerDialog As System.Windows.Forms.Timer
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPredchoziMenu As System.Windows.Forms.ImageList

    ''' <summary>
    ''' The size is set after InitializeComponent, so it replaces whatever size the designer code
    ''' gives the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Width = ZkouseniPomalu.Me_Width
        Me.Height = ZkouseniPomalu.Me_Height
    End Sub

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The components container is released only when disposing is True, meaning an explicit
    ''' Dispose call rather than finalization, and the base form is always disposed afterwards.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer added no container-owned components, so
            ' it is checked before disposal.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Friend WithEvents Timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Like the other WithEvents fields, these OleDb objects can raise events to handlers declared
    ''' with Handles elsewhere in the class.
    ''' </summary>
    Friend WithEvents AdapterZkouseni As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' This is a separate timer from Timer and TimerDialog, so each has its own interval and Tick
    ''' handling.
    ''' </summary>
    Friend WithEvents TimerMeziDvojici As System.Windows.Forms.Timer
    Friend WithEvents AdapterSave As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AdapterSaveNeznal As System.Data.OleDb.OleDbDataAdapter

End Class
