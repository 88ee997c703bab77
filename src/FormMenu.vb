' Declares the fields of a Windows Forms window: table layout panels, labels and a check box, and
' many picture boxes declared WithEvents so that Handles clauses can treat them as clickable
' controls. It also declares image lists, file dialogs, two OleDb connections and three data
' adapters with numbered select, insert, update and delete commands. Both constructors run
' InitializeComponent before anything else. Plain fields hold data sets, collections, a path, a
' registry path string, flags and a licence object that the form's event handlers share.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Management
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports System.IO.IsolatedStorage
Imports System.Drawing
Imports licence


Partial Public Class FormMenu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Sets Width and Height only after InitializeComponent, so the given size replaces whatever
    ''' size that setup assigns. Reversing the order would let the setup overwrite the caller's
    ''' size.
    ''' </summary>
    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Width = width
        Me.Height = height
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' directly. On the finalizer path, other managed objects may already be gone.
        If disposing Then
            ' The components container can still be Nothing when no designer component needed it,
            ' so it is checked before Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths so its window handle and controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' These are PictureBox controls, not Button controls. Any click behaviour comes from event
    ''' handlers bound through WithEvents.
    ''' </summary>
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents Registrace As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' The fields below are per-instance state that several handlers on this form read and write,
    ''' so every change to them is visible across those handlers.
    ''' </summary>
    Private nazevImportu As String
    Private zvukyExistuji As New Collection()
    ''' <summary>
    ''' These two untyped DataSets are created with the form. The typed DSSlovicka and DSLekce
    ''' fields start as Nothing until assigned, so code must assign them before use.
    ''' </summary>
    Private myDSetLekce As New DataSet
    Private myDSetSlovicka As New DataSet
    Private DSSlovicka As DataSetSlovicka
    Private DSLekce As DataSetLekce
    Private fOtevrena As Boolean
    Private path As String
    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection, so its items are indexed from 1, not 0.
    ''' </summary>
    Private adresareLekci As New Microsoft.VisualBasic.Collection()
    Private cestaRegistry As String
    ''' <summary>
    ''' nacetl starts False, and chystaneSlovo and fOtevrena start at their defaults of 0 and False.
    ''' </summary>
    Private nacetl As Boolean = False
    Private chystaneSlovo As Integer
    ''' <summary>
    ''' The field has the same name as the imported licence namespace, so its type is written fully
    ''' qualified as licence.Licence.
    ''' </summary>
    Private licence As licence.Licence
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Connection and OleDbConnection1 are separate connections. The adapters each use the
    ''' connection set on their own commands.
    ''' </summary>
    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents AdapterSlovicka As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The suffixes 1, 2 and 3 group the commands into three sets of four, matching the three data
    ''' adapters declared here.
    ''' </summary>
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AdapterLekce As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents CheckNapoveda As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonEditace As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonStres As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonStresNeznal As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonTisk As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonObednat As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonCD As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonObnovit As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonZalohovat As System.Windows.Forms.PictureBox
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonZavrit As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMinimalizace As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListImport As System.Windows.Forms.ImageList
    Friend WithEvents ImageListObnova As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZaloha As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZkouseni As System.Windows.Forms.ImageList
    Friend WithEvents ImageListNeznal As System.Windows.Forms.ImageList
    Friend WithEvents ImageListCD As System.Windows.Forms.ImageList
    Friend WithEvents ImageListTisk As System.Windows.Forms.ImageList
    Friend WithEvents ImageListEditace As System.Windows.Forms.ImageList
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Friend WithEvents ImageListTutorial As System.Windows.Forms.ImageList
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents ImageListRegistrace As System.Windows.Forms.ImageList
End Class
