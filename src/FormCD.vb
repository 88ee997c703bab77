' Holds the state and designer members of a Windows Forms form that works with lesson and word
' tables over OLE DB. It keeps DataSets for lessons and words, a DataTable, collections for chosen
' lessons and a random record order, gap and repeat settings, a cancel flag, and a
' FileStream/StreamWriter pair with print-header state. Two native routines in mp3player.dll take
' a source and a destination path and return an Integer. The constructor runs InitializeComponent
' and then sizes the form from ZkouseniPomalu, and Dispose frees the designer container before the
' base form.
Imports System.Data.Oledb
Imports ChilkatZip2Lib
Imports System.IO
Imports System.Math
''' <summary>
''' Sada funkcí pro vypalování CD ue studijních materiáů
''' </summary>
Partial Public Class FormCD
    Inherits System.Windows.Forms.Form

    Dim dt As DataTable 'pro výběr souborů z archivů
    Dim DSLekce As DataSet
    Dim DSSlovicka As DataSet
    Dim DSSlovickaVypal As DataSet
    Dim kapitolyProVypal As New ArrayList
    Dim tsVse As New DataGridTableStyle
    Dim lekce As New Collection 'pro radu vyraných lekcí
    Dim mezeraMeziSlovicky As Double
    Dim mezeraDvojiciSlovicek As Double
    ''' <summary>
    ''' Both repeat counts start at 1 rather than the Integer default of 0.
    ''' </summary>
    Dim opakovatAnglicky As Integer = 1
    Dim opakovatCesky As Integer = 1
    'proměnné pro výkon náhodné řady            
    Dim adrKdeChceUloz As String 'Adresa kam uložit
    Dim nahodnaRadaZaznamu As New Collection
    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Dim prerusitTvorbuCD As Boolean
    ''' <summary>
    ''' Field initializers run right after MyBase.New and before InitializeComponent, so this dialog
    ''' and okkon exist from construction, one instance each per form.
    ''' </summary>
    Dim okzob As New FormStavZpracovaniCD
    Dim okkon As New FormUkoncitZpracovani
    Dim tisknoutSlovicka As Boolean = False
    ''' <summary>
    ''' Fs and Sw start as Nothing until assigned.
    ''' </summary>
    Dim Fs As FileStream
    Dim Sw As StreamWriter
    Dim tisklaHlavicka As Boolean = False
    Dim cisloTiskuAktualniLekce As Integer
    Dim nazevlekceTisk As String

    ''' <summary>
    ''' Ansi makes both path strings marshal as single-byte ANSI text, and the Integer result comes
    ''' straight back to the caller.
    ''' </summary>
    Private Declare Ansi Function Convert Lib "mp3player.dll" Alias "ConvertMP3ToWAV" (ByVal src As String, ByVal dsc As String) As Integer
    Private Declare Ansi Function Concatenate Lib "mp3player.dll" Alias "ConcatenateWAVFiles" (ByVal src As String, ByVal dsc As String) As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Set after InitializeComponent, so these values override the designer's size.
        Me.Width = ZkouseniPomalu.Me_Width
        Me.Height = ZkouseniPomalu.Me_Height
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only when disposing is True, that is, from Dispose() rather
        ' than from the finalizer, while the base Dispose runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Same type as okzob, but a separate field, declared WithEvents so its events can be handled
    ''' here.
    ''' </summary>
    Private WithEvents formSituace As FormStavZpracovaniCD
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Mp3 As System.Windows.Forms.RadioButton
    Friend WithEvents Wav As System.Windows.Forms.RadioButton
    Friend WithEvents ImageListOpakovat As System.Windows.Forms.ImageList
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList

    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents AdapterLekce As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarMeziSLovicky As System.Windows.Forms.TrackBar
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox

#End Region

    ''' <summary>
    ''' Public, unlike the Friend designer fields, so this adapter can be reached from outside the
    ''' assembly.
    ''' </summary>
    Public WithEvents AdapterSlovicka As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand4 As System.Data.OleDb.OleDbCommand

End Class
