' Defines a Windows Forms form whose fields hold the state of one pass over a set of records: a
' record count, the current record, a Collection walked by a one-based index, answer and sound
' strings, two file-size values and flags recording which answer button was pressed. The
' constructor runs the designer setup and then copies its width and height from ZkouseniPomalu.
' Two native entry points in mp3player.dll are declared for starting and stopping playback. The
' designer region declares the OLE DB connection, four data adapters with their commands, three
' timers and the picture-box buttons, labels, check boxes, track bars, image lists and layout
' panels.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Media.SystemSounds
Imports System.Media
Imports System.Management

Partial Public Class FormSkouseniStres

    Inherits System.Windows.Forms.Form

    Private stisklNevim As Boolean
    ''' <summary>
    ''' Starts at zero before any records have been counted.
    ''' </summary>
    Private pocetZaznamu As Integer = 0
    Private aktualniZaznam As Integer
    ''' <summary>
    ''' Created together with the form, so it always exists but holds no items until some are added.
    ''' </summary>
    Private nahodnaRadaZaznamu As New Collection
    ''' <summary>
    ''' Starts at 1 because a Visual Basic Collection is indexed from 1, so an index of 0 would
    ''' point before the first item of nahodnaRadaZaznamu.
    ''' </summary>
    Private indexKolekce As Integer = 1
    Private odpoved As String
    Private odpovedkom As String
    Private odpovedZvuk As String
    Private otazkaZvuk As String
    ''' <summary>
    ''' Each form instance builds its own DataSetSlovicka at construction, so data filled into it is
    ''' not shared with other instances of this form.
    ''' </summary>
    Private SetZkouseni As New DataSetSlovicka
    ''' <summary>
    ''' Set to False explicitly; stisklNevim gets the Boolean default, which is also False, so both
    ''' flags start cleared.
    ''' </summary>
    Private stisklOdpoved As Boolean = False
    Private adresar As String
    Private velikostSouboruOtazka As Double
    Private velikostSouboruOdpoved As Double

    Private typ As System.Type

    Private komDBNullAng As String

    ''' <summary>
    ''' Declared Ansi, so the path passed in src is marshaled as a single-byte string in the current
    ''' code page, and characters outside that code page cannot reach the DLL unchanged. The alias
    ''' binds the name Play to the exported PlayMP3, and its Integer result is handed back to the
    ''' caller as is.
    ''' </summary>
    Private Declare Ansi Function Play Lib "mp3player.dll" Alias "PlayMP3" (ByVal src As String) As Integer
    ''' <summary>
    ''' Takes no arguments; the alias binds StopMP to the exported StopMP3.
    ''' </summary>
    Private Declare Ansi Function StopMP Lib "mp3player.dll" Alias "StopMP3" () As Integer

#Region " Windows form designer generated code "

    ''' <summary>
    ''' The size is assigned after InitializeComponent, so these assignments are the last to touch
    ''' the form's size during construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.Width = ZkouseniPomalu.Me_Width
        ' Width and Height are copied separately from ZkouseniPomalu, so the form opens with
        ' whatever values Me_Width and Me_Height hold when it is constructed.
        Me.Height = ZkouseniPomalu.Me_Height

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; during finalization other managed
        ' objects must not be touched, so components is disposed only in that case, and only if it
        ' was created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called whether or not disposing is True, so the base Form always gets to release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class subscribe to these objects' events through Handles
    ''' clauses, and assigning a new object to a field moves the subscription to that object.
    ''' </summary>
    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents AdapterZkouseni As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Three separate Timer fields exist, so each can run with its own interval and be started or
    ''' stopped independently of the other two.
    ''' </summary>
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents TimerMeziSlovicky As System.Windows.Forms.Timer
    Friend WithEvents TimerMeziDvojici As System.Windows.Forms.Timer
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AdapterSaveStres As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents Adapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AdapterSaveStresNeznal As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHlavniMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonNevim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPredchoziNeznal As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPauze As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxZkrytKomAng As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytTextCes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytTextAng As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPocet As System.Windows.Forms.Label
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents LabelMeziSlovicky As System.Windows.Forms.Label
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarMeziSlovicky As System.Windows.Forms.TrackBar
    Friend WithEvents ToolTipAu As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label
    Friend WithEvents LabelKomen As System.Windows.Forms.Label
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents ImageListStop As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPredchozi As System.Windows.Forms.ImageList
    Friend WithEvents ImageListNeznal As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVim As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMinimalizovat As System.Windows.Forms.ImageList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBZvuk As System.Windows.Forms.CheckBox
    Friend WithEvents TimerDialog As System.Windows.Forms.Timer
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPredchoziMenu As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Shares its naming pattern with komDBNullAng, and like any String field it is Nothing until
    ''' something assigns it.
    ''' </summary>
    Private komDBNullCes As String


#End Region

End Class
