' Partial declaration of a Windows Forms form holding the data objects and controls it works with:
' two OleDb adapters, each with select, insert, update and delete commands; two DataSets; a
' DataGrid with a table style; radio buttons in group boxes; picture-box buttons; and image lists.
' The constructor builds the controls, then sizes the form from ZkouseniPomalu. Dispose releases
' the designer's component container before the base form cleans up.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class FormTisk
    Inherits System.Windows.Forms.Form
    Dim tsVse As New System.Windows.Forms.DataGridTableStyle ' pro custome datagrid
    Dim dt As DataTable ' pro sort a filtr 
    ''' <summary>
    ''' Both DataSets are created with the form, so code that uses them never finds them Nothing,
    ''' even before anything fills them.
    ''' </summary>
    Dim DSLekce As New DataSet
    Dim DSSlovicka As New DataSet
    ''' <summary>
    ''' These start as Nothing, and VB string concatenation treats Nothing as an empty string until
    ''' a value is assigned.
    ''' </summary>
    Dim radek1 As String
    Dim radek2 As String
    Dim radek3 As String
    ''' <summary>
    ''' A Microsoft.VisualBasic Collection, whose items are indexed from 1, not 0.
    ''' </summary>
    Dim lekce As New Collection
    Dim pocetSloupcu As Integer = 1                 ' POCET SLOUPCU
    Friend WithEvents RTF8 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF7 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF6 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF5 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Kept apart from pocetSloupcu, though both start at 1.
    ''' </summary>
    Dim pocetSloupcuTestu As Integer = 1
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Dim nahodne As Boolean = False ' promenna pro zvolení testu v náhodném pořadí
#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' This runs after InitializeComponent, so the ZkouseniPomalu.Me_Width and Me_Height values
        ' replace any size the designer code sets; done the other way round, the designer size
        ' would win.
        Width = ZkouseniPomalu.Me_Width
        Height = ZkouseniPomalu.Me_Height
    End Sub 'New
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Managed components are released only on an explicit dispose (disposing True); a finalizer
    ''' call skips them.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The check avoids a NullReferenceException when components was never assigned.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called in both branches so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these objects' events, and assigning a new instance
    ''' to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents AdapterSlovicka As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents AdapterLekce As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' This is Public while the other controls are Friend, so code outside this assembly can reach
    ''' the grid.
    ''' </summary>
    Public WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonTisk As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxVzhled As System.Windows.Forms.GroupBox
    Friend WithEvents RadioTiskK As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTiskA As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxKomen As System.Windows.Forms.GroupBox
    Friend WithEvents RadioNe As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAno As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxTisk As System.Windows.Forms.GroupBox
    Friend WithEvents RadioNeznal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioVse As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTipti As System.Windows.Forms.ToolTip
    Friend WithEvents ImageListSpust As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMinimalizovat As System.Windows.Forms.ImageList
    Friend WithEvents RadioButtonTest As System.Windows.Forms.RadioButton
    Friend WithEvents RBRozhodit As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBPocet As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonCA As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAc As System.Windows.Forms.RadioButton
    Friend WithEvents GBTest As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This is a PictureBox, as is CBZkPoc below.
    ''' </summary>
    Friend WithEvents ComboBoxPocet As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListRepeatS As System.Windows.Forms.ImageList
    Friend WithEvents CBZkPoc As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListOpakovat As System.Windows.Forms.ImageList
    ''' <summary>
    ''' RTF1 to RTF8 are all radio buttons, and RTF5 to RTF8 are declared at the top of the class.
    ''' </summary>
    Friend WithEvents RTF4 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF3 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF2 As System.Windows.Forms.RadioButton
    Friend WithEvents RTF1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxAudioCD As System.Windows.Forms.GroupBox
#End Region

End Class
